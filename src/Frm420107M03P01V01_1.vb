#Region " Option Explicit "
Option Explicit On
#End Region

#Region " Option Strict implementation "
Option Strict On
#End Region

#Region " Imports "
Imports Byd.Connection
Imports System.Data.OleDb
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration

#End Region

''' <summary>
''' お届け先グループ設定。
''' </summary>
''' <remarks></remarks>
''' <histry>
''' 2013/4/25
''' </histry>
Public Class Frm420107M03P01V01_1
    Inherits Z01I01V01.Forms.BaseSubForm

#Region " Constructor Logic "
    ''' <summary>
    ''' Holds the customer codes passed in by the caller. Each code gets its own group row when the
    ''' register button is clicked, so an empty list commits a transaction that writes nothing.
    ''' </summary>
    Private kokyakuList As New ArrayList
    Private entity As TodokeGroupDataAccess = Nothing
    ''' <summary>
    ''' The caller's list object itself is kept here and replaces the empty list made by the field
    ''' initializer.
    ''' </summary>
    Public Sub New(ByVal argList As ArrayList)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        kokyakuList = argList
    End Sub
#End Region

#Region " Override Method "
    ''' <summary>
    ''' Form要素のオブジェクトをデータ項目に関連づけてください
    ''' </summary>
    ''' <remarks>
    ''' Form要素にてデータを操作する必要がない場合、オーバーライドする必要はありません
    ''' </remarks>
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        '入力欄コントロールをコレクションに追加する
        Me.m_Controls.Add(Me.txtGroupCD)
        ' CheckItem switches on the Id values "txtGroupCD" and "cmbGroupNM", so these two cases
        ' are the only ones it checks.
        Me.m_Controls.Add(Me.cmbGroupNM)

        '表示する会員ID、グループ、ユーザーを設定する。
        Me.lblMemberID.Text = "会員ID：" & SystemContext.ComMemberID
        Me.lblGroup.Text = "グループ：" & SystemContext.LoginGroupID
        Me.lblUserNM.Text = "ユーザー：" & SystemContext.LoginUserID

        ' The data access object used by InitializeForm, CheckItem and the register button is
        ' created only here, so those methods depend on this having run first.
        entity = New TodokeGroupDataAccess
    End Sub

    ''' <summary>
    ''' Form要素の初期化処理を実装します。
    ''' </summary>
    ''' <remarks>
    ''' オーバーライドする必要がない場合、空実装は不要です。
    ''' </remarks>
    Protected Overrides Sub InitializeForm()
        MyBase.InitializeForm()
        'グループ名称の初期化
        Me.cmbGroupNM.ValueMember = "todoke_group_cd"
        Me.cmbGroupNM.DisplayMember = "todoke_group_nm"
        Dim groupNMList As DataTable = entity.GetTodokeGroupList()
        Me.cmbGroupNM.DataSource = groupNMList
        ' Binding a non-empty table selects its first row. Index -1 leaves the combo blank
        ' instead.
        Me.cmbGroupNM.SelectedIndex = -1

        ' Cleared after the binding because selecting the first row can raise
        ' SelectedIndexChanged. The handler then copies that row's code into the still-empty code
        ' box, and setting the index to -1 does not undo that.
        Me.txtGroupCD.Text = String.Empty
    End Sub


    ''' <summary>
    ''' <para>説明：項目の入力チェックを行います。　</para>
    ''' <para>備考：　</para>
    ''' </summary>
    ''' <param name="argControl">必須入力のコントロール</param>
    ''' <returns>True:チェック成功;False:チェック失敗</returns>
    ''' <remarks></remarks>
    Protected Overrides Function CheckItem(ByVal argControl As Z01I01V01.Controls.IControlEx) As Boolean
        '初期処理
        Dim blnRet As Boolean = False
        Dim strMsgCD As String
        Dim strMsg As String

        'チェック処理  
        Select Case argControl.Id
            Case "txtGroupCD"
                ' A code that is typed but not found still passes. The combo keeps whatever name
                ' it holds, and that code and name pair is saved as entered.
                If Me.txtGroupCD.Text.Equals(String.Empty) Then
                    '必須入力チェック
                    strMsgCD = "E0742019001"
                    MessageBox.Show(MessageManger.GetMessage(strMsgCD, New String() {"お届け先グループコード"}), _
                                    "エラー", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    'エラーメッセージを表示する
                    '処理を終了する
                    Return False
                Else
                    'Check “お届け先コード”の存在チェック 
                    strMsg = entity.GetTodokeGroupNameByCode(Me.txtGroupCD.Text)
                    '取得できた場合、対応する“お届け先グループ名”を表示する。
                    If strMsg <> String.Empty Then
                        ' Setting the combo text can move its selection, but SelectedIndexChanged
                        ' only writes a code when the code box is empty, and here it is not.
                        Me.cmbGroupNM.Text = strMsg
                    End If

                End If
            Case "cmbGroupNM"
                If Me.cmbGroupNM.Text.Equals(String.Empty) Then
                    '必須入力チェック
                    strMsgCD = "E0742019001"
                    MessageBox.Show(MessageManger.GetMessage(strMsgCD, New String() {"お届け先グループ名称"}), _
                                    "エラー", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    'エラーメッセージを表示する
                    '処理を終了する
                    Return False

                Else
                    'グループコード空の場合
                    If Me.txtGroupCD.Text.Equals(String.Empty) Then
                        ' SelectedValue is Nothing when the name was typed rather than picked, for
                        ' example a new group name. The code box then stays empty for its own
                        ' required check to catch.
                        If Me.cmbGroupNM.SelectedValue IsNot Nothing Then
                            Me.txtGroupCD.Text = Me.cmbGroupNM.SelectedValue.ToString
                        End If
                    End If

                End If
        End Select

        '終了処理
        '戻り値の設定
        blnRet = True
        Return blnRet
    End Function
#End Region

#Region "eventMethod"
    '登録ボタンクリック処理
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'データベース操作オブジェクトを取得(インスタンス生成)

        Dim da As DataAccess = DataAccess.GetInstance()
        ' The group check runs before the transaction starts, so a failing check leaves nothing to
        ' roll back.
        If (Not CheckGroup()) Then
            Return
        End If
        Try
            'トランザクション開始
            da.BeginTransaction()
            Dim kokyakuCD As String
            Dim row As DataRow
            Dim dt As DataTable

            ' Every customer code is written inside the one transaction, so a failure on any code
            ' also undoes the rows written for the codes before it.
            For Each kokyakuCD In kokyakuList
                'お届け先グループ情報更新処理
                If entity.IsGroupExist(da, Me.txtGroupCD.Text, Me.cmbGroupNM.Text, kokyakuCD) Then
                    entity.UpdateGroup(da, Me.txtGroupCD.Text, Me.cmbGroupNM.Text, kokyakuCD)
                Else
                    'お届け先グループ情報追加処理
                    dt = InitDataTable()
                    row = dt.NewRow()
                    row("com_member_id") = SystemContext.ComMemberID
                    row("com_pc_id") = SystemContext.ComPcID
                    ' For a common customer a single space is stored as the login group instead of
                    ' the logged-in group ID.
                    row("login_group_id") = If(SystemContext.CommonCust = CommonCustomer.Common, Space(1), SystemContext.LoginGroupID)
                    row("login_user_id") = SystemContext.LoginUserID
                    row("todoke_group_cd") = Me.txtGroupCD.Text
                    row("todoke_group_nm") = Me.cmbGroupNM.Text
                    row("kokyaku_long_cd") = kokyakuCD
                    dt.Rows.Add(row)
                    entity.InsertDetailData(da, dt, 1)
                End If
            Next
            'トランザクション完了
            da.Commit()
            '更新成功のメッセージ
            MessageBox.Show(MessageManger.GetMessage("I0742010013", New String() {"お届けグループ"}), _
                            "情報", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
            ' The form closes only after the commit and the success message.
            Me.Close()
        Catch ex As Exception
            ' Rolls back every update and insert made in the loop. The form stays open with its
            ' input unchanged, so the user can try again.
            da.Rollback()
            MessageBox.Show(MessageManger.GetMessage("E0742019013", New String() {"お届けグループ"}), _
                            "エラー", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            Return
        End Try

    End Sub
    ''' <summary>
    ''' 初期化データテーブル
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InitDataTable() As DataTable
        ' Columns are added without a type, so each holds String. The names must match the keys
        ' set on the row in btnUpdate_Click, or the assignment there throws.
        Dim dt As New DataTable
        'Set data table column name
        dt.Columns.Add("com_member_id")
        dt.Columns.Add("com_pc_id")
        dt.Columns.Add("login_group_id")
        dt.Columns.Add("login_user_id")
        dt.Columns.Add("todoke_group_cd")
        dt.Columns.Add("todoke_group_nm")
        dt.Columns.Add("kokyaku_long_cd")
        Return dt
    End Function
    'キャンセルボタンクリック処理
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picking a name fills the code only while the code box is empty, so a code typed first is
    ''' never overwritten. For example, picking group A and then group B leaves A's code in the box.
    ''' </summary>
    Private Sub cmbGroupNM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroupNM.SelectedIndexChanged
        'お届け先グループコードのテキストボックスが空の場合
        If Me.txtGroupCD.Text.Equals(String.Empty) Then
            If Me.cmbGroupNM.SelectedValue IsNot Nothing Then
                Me.txtGroupCD.Text = Me.cmbGroupNM.SelectedValue.ToString
            End If
        End If
    End Sub
#End Region

End Class
