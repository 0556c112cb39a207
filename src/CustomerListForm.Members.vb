Partial Class CustomerListForm
    Inherits jp.pelrora.LabelPrintClient.Z01I01V01.Forms.BaseForm

    ''' <summary>
    ''' These controls are declared WithEvents so that Handles clauses in the form's other part,
    ''' such as btnSearch.Click and btnClear.Click, can attach to them.
    ''' </summary>
    Friend WithEvents pnlHead As Z01I01V01.Controls.CollapsePanel
    Friend WithEvents grpHead As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' EditText2 to EditText4, LabelEx2, LabelEx5, LabelEx6, CheckBoxEx1 and CheckBoxEx2 are not
    ''' registered in m_Controls by Initialize, unlike the named condition controls.
    ''' </summary>
    Friend WithEvents EditText4 As Z01I01V01.Controls.EditText
    Friend WithEvents LabelEx6 As Z01I01V01.Controls.LabelEx
    Friend WithEvents EditText3 As Z01I01V01.Controls.EditText
    Friend WithEvents LabelEx5 As Z01I01V01.Controls.LabelEx
    Friend WithEvents EditText2 As Z01I01V01.Controls.EditText
    Friend WithEvents LabelEx2 As Z01I01V01.Controls.LabelEx
    Friend WithEvents CheckBoxEx2 As Z01I01V01.Controls.CheckBoxEx
    Friend WithEvents CheckBoxEx1 As Z01I01V01.Controls.CheckBoxEx
    ''' <summary>
    ''' Together with gomiFlg, its Checked state decides in btnSearch_Click and RefreshData whether
    ''' the grid turns to the read-only trash view or back.
    ''' </summary>
    Friend WithEvents chkGomi As Z01I01V01.Controls.CheckBoxEx 'ゴミ除外
    Friend WithEvents chklIraiKbn As Z01I01V01.Controls.CheckBoxEx '依頼主
    Friend WithEvents txtTel As Z01I01V01.Controls.EditText '電話
    Friend WithEvents lblTel As Z01I01V01.Controls.LabelEx '電話
    Friend WithEvents txtJyusyo As Z01I01V01.Controls.EditText '住所
    Friend WithEvents lblJyusyo As Z01I01V01.Controls.LabelEx '住所
    Friend WithEvents lblYubinBango As Z01I01V01.Controls.LabelEx '郵便番号
    Friend WithEvents txtBiko As Z01I01V01.Controls.EditText '備考
    Friend WithEvents lblBiko As Z01I01V01.Controls.LabelEx '備考
    Friend WithEvents txtKokyakuNM As Z01I01V01.Controls.EditText 'お客様名
    Friend WithEvents lblKokyaku As Z01I01V01.Controls.LabelEx 'お客様名
    Friend WithEvents btnClear As Z01I01V01.Controls.FunctionButton 'クリア
    Friend WithEvents btnSearch As Z01I01V01.Controls.FunctionButton '検索
    Friend WithEvents pnlGrid As Z01I01V01.Controls.CollapsePanel '結果表示パネル
    Friend WithEvents grpDetail As Z01I01V01.Controls.CollapseGroupBox
    Friend WithEvents txtFurikanaNM As Z01I01V01.Controls.EditText '振り仮名
    Friend WithEvents lblFurikana As Z01I01V01.Controls.LabelEx '振り仮名
    Friend WithEvents chkSyukasakiKbn As Z01I01V01.Controls.CheckBoxEx '集荷先
    Friend WithEvents chkTodokeKbn As Z01I01V01.Controls.CheckBoxEx '届け先
    Friend WithEvents lblTodofuken As Z01I01V01.Controls.LabelEx '都道府県
    Friend WithEvents cmbTodofuken As Z01I01V01.Controls.DropDown '都道府県
    Friend WithEvents txtSearchKey As Z01I01V01.Controls.EditText '検索キー
    Friend WithEvents lblSearchKey As Z01I01V01.Controls.LabelEx '検索キー
    Friend WithEvents txtInlineNo As Z01I01V01.Controls.EditText 'インラインNO
    Friend WithEvents lblInlineNo As Z01I01V01.Controls.LabelEx 'インラインNO
    Friend WithEvents txtMail As Z01I01V01.Controls.EditText 'Mail
    Friend WithEvents lblMail As Z01I01V01.Controls.LabelEx 'Mail
    Friend WithEvents lblDaibikiKbn As Z01I01V01.Controls.LabelEx '代引区分
    Friend WithEvents cmbDaibikiKbn As Z01I01V01.Controls.DropDown '代引区分
    Friend WithEvents lblPayKbn As Z01I01V01.Controls.LabelEx '支払区分
    Friend WithEvents cmbPayKbn As Z01I01V01.Controls.DropDown '支払区分
    Friend WithEvents lblYubinKbn As Z01I01V01.Controls.LabelEx '郵便区分
    Friend WithEvents cmbYubinKbn As Z01I01V01.Controls.DropDown '郵便区分
    Friend WithEvents txtFaxNo As Z01I01V01.Controls.EditText 'FAX
    Friend WithEvents lblFaxNo As Z01I01V01.Controls.LabelEx 'FAX
    Friend WithEvents rdoColdStorage As Z01I01V01.Controls.RadioButtonEx
    Friend WithEvents rdoChilled As Z01I01V01.Controls.RadioButtonEx 'チルド
    Friend WithEvents rdoNoColdStorage As Z01I01V01.Controls.RadioButtonEx
    Friend WithEvents lblColdKbn As Z01I01V01.Controls.LabelEx 'クール区分
    Friend WithEvents lblSyukaTimeZone As Z01I01V01.Controls.LabelEx '発送時間帯
    Friend WithEvents cmbSyukaTimeZone As Z01I01V01.Controls.DropDown '発送時間帯
    Friend WithEvents lblDeliveryTimeZone As Z01I01V01.Controls.LabelEx '配達時間帯
    Friend WithEvents cmbDeliveryTimeZone As Z01I01V01.Controls.DropDown '配達時間帯
    Friend WithEvents lblOkurijyoKbn As Z01I01V01.Controls.LabelEx 'おくり状種別
    Friend WithEvents cmbOkurijyoKbn As Z01I01V01.Controls.DropDown 'おくり状種別
    Friend WithEvents lblMemberUser As Z01I01V01.Controls.LabelEx '会員・利用者
    ''' <summary>
    ''' InitializeGrid reaches its columns by name through Cols, for example com_member_id and
    ''' print_no, so renaming a grid column breaks those lookups.
    ''' </summary>
    Friend WithEvents frgGrid As Z01I01V01.Controls.FlexGridEx
    ''' <summary>
    ''' InitializeForm assigns this to frgGrid.AllCheckBox before the first search runs.
    ''' </summary>
    Friend WithEvents chkAll As Z01I01V01.Controls.CheckBoxEx '全選択
    Friend WithEvents cmbMemberUser As Z01I01V01.Controls.DropDown '会員・利用者
    Friend WithEvents txtYubinBango As Z01I01V01.Controls.MaskedEditText '郵便番号
    Friend WithEvents rdoNothing As Z01I01V01.Controls.RadioButtonEx 'なし
    Friend WithEvents lblRowCnt As Z01I01V01.Controls.LabelEx '総件数
    Friend WithEvents lblSelectedCnt As Z01I01V01.Controls.LabelEx '選択件数

    '------------------------------------------------------------------------------
    ' メンバー変数宣言
    '------------------------------------------------------------------------------
    '　ゴミ箱チェック用フラグ
    Private gomiFlg As Boolean = False
    '　ゴミ箱検索処理用フラグ
    Private gomiSerchFlg As Boolean = False
    '　ロジック層インスタンス
    Private service As CustomerListService = Nothing
    '　ファンクション層インスタンス
    Private _functions As DeliveryFormFunctions = Nothing
    'ModeNo
    Private m_startMode As Integer = 0
    'ていれー選択の場合　true
    Private SyukaSakiUser As Boolean = False

    ''' <summary>
    ''' Leaves m_startMode at 0 and SyukaSakiUser False without reading the member list, so the
    ''' SyukaSakiUser button restrictions never apply to a form built this way.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Return only ends the constructor: the form is still created, with its controls built but
        ' the start mode left at 0.
        If Not Z01I01V01.Configuration.SystemContext.Initialize() Then
            Return
        End If
    End Sub

    Public Sub New(ByVal argStartMode As String)
        InitializeComponent()
        If Not Z01I01V01.Configuration.SystemContext.Initialize() Then
            Return
        End If
        ' Set only after SystemContext.Initialize succeeds. A non-numeric argument makes CInt
        ' throw an InvalidCastException, and Program passes "0" when no argument is given.
        m_startMode = CInt(argStartMode)
        Dim dt As DataTable
        Dim row As DataRow
        Dim value As String
        ' Only start mode 0 checks the list, so in any other mode SyukaSakiUser stays False.
        Select Case m_startMode
            Case 0
                dt = Z01I01V01.Entity.T070MemberHndlngPlcLnkageDic.GetSakiMemberUserList()
                For Each row In dt.Rows
                    value = Z01I01V01.Utility.Core.ReplaceNullValueAsString(row("VALUE_MEMBER"), String.Empty)
                    ' VALUE_MEMBER holds comma-separated parts, compared in order with the member
                    ' ID, PC ID and login user ID. Only the login user ID is trimmed, so
                    ' "M1,P1,u1" matches a login ID of "u1 ", but "M1, P1,u1" fails on the leading
                    ' space of its second part.
                    If value.Split(New Char() {","c})(0).Equals(Z01I01V01.Configuration.SystemContext.ComMemberID) Then
                        If value.Split(New Char() {","c})(1).Equals(Z01I01V01.Configuration.SystemContext.ComPcID) Then
                            If value.Split(New Char() {","c})(2).Equals(Z01I01V01.Configuration.SystemContext.LoginUserID.Trim()) Then
                                SyukaSakiUser = True
                                ' Stops at the first matching row. InitializeForm later reads the
                                ' flag to disable the delivery-group and new-entry buttons after
                                ' its other button checks.
                                Return
                            End If
                        End If
                    End If
                Next
        End Select
    End Sub

    Protected Overrides Sub Initialize()
        ' The base form initializes first. _functions and service are then built before
        ' InitializeGrid, which calls _functions.GetComboHash and
        ' service.SelectPrintNoDropDownItemsForGrid and would meet Nothing if it ran earlier.
        MyBase.Initialize()
        _functions = New DeliveryFormFunctions(Me)
        service = New CustomerListService()
        ' Registers the condition controls, the trash checkbox and the grid in the base form's
        ' m_Controls, in this order.
        m_Controls.Add(chklIraiKbn)
        m_Controls.Add(chkTodokeKbn)
        m_Controls.Add(chkSyukasakiKbn)
        m_Controls.Add(txtKokyakuNM)
        m_Controls.Add(txtYubinBango)
        m_Controls.Add(cmbTodofuken)
        m_Controls.Add(txtJyusyo)
        m_Controls.Add(txtTel)
        m_Controls.Add(txtSearchKey)
        m_Controls.Add(txtBiko)
        m_Controls.Add(chkGomi)
        m_Controls.Add(txtFurikanaNM)
        m_Controls.Add(txtMail)
        m_Controls.Add(txtInlineNo)
        m_Controls.Add(txtFaxNo)
        m_Controls.Add(cmbYubinKbn)
        m_Controls.Add(rdoNothing)
        m_Controls.Add(rdoNoColdStorage)
        m_Controls.Add(rdoChilled)
        m_Controls.Add(rdoColdStorage)
        m_Controls.Add(cmbPayKbn)
        m_Controls.Add(cmbDaibikiKbn)
        m_Controls.Add(cmbOkurijyoKbn)
        m_Controls.Add(cmbDeliveryTimeZone)
        m_Controls.Add(cmbSyukaTimeZone)
        m_Controls.Add(cmbMemberUser)
        m_Controls.Add(frgGrid)
        ProgramName = FORM_NM
        Me.Text = FORM_NM
        ' FormID must be set before InitializeGrid, whose first step passes it to
        ' frgGrid.SortByTable.
        FormID = FORM_ID
        InitializeGrid()
    End Sub
End Class
