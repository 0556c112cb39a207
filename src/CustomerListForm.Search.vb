' Builds and runs the customer search on this form. InitializeForm fills the search-condition
' combo boxes, including a blank first entry in the print-type and member-user lists. It then
' enables or disables buttons from the start mode, the user's tracking-import flag and
' SyukaSakiUser, clears the conditions and runs an initial search. btnSearch_Click and RefreshData
' share the trash-mode switch driven by gomiFlg and chkGomi, build conditions through SetCondition
' and bind service.GetKokyakuData's result to frgGrid. InitializeGrid sets read-only key columns
' and code-to-name DataMaps, while the toggle methods store and restore grpDetail's expanded state
' under FORM_ID.
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Entity
Imports jp.pelrora.LabelPrintClient.Z01I01V01.TypeDef
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports Byd.Connection

Partial Public Class CustomerListForm
    Inherits jp.pelrora.LabelPrintClient.Z01I01V01.Forms.BaseForm

    ''' <summary>
    ''' フォームを初期化します(Form Loadイベントで処理されます)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub InitializeForm()
        MyBase.InitializeForm()

        '----------------------------------------------------------------------
        '送り状区分コンボボックスの項目設定
        '----------------------------------------------------------------------
        Dim okurijyoItems As DropDownItems = New DropDownItems
        Dim okurijyoDT As DataTable
        Dim okurijyoDR As DataRow

        'ドロップダウンにブランクを追加
        okurijyoItems.Add(Nothing, String.Empty)

        '送り状区分項目の取得/追加
        okurijyoDT = T070PrtLblCnfMst.SelectPrintNoDropDownItems()


        ' Each row adds comprint_no as the key and report_type_nm as the display text. They follow
        ' the blank entry added earlier, so the blank choice stays first in the list.
        For Each okurijyoDR In okurijyoDT.Rows
            Dim key As String = okurijyoDR.Item("comprint_no").ToString
            Dim val As String = okurijyoDR.Item("report_type_nm").ToString
            okurijyoItems.Add(key, val)
        Next

        '項目の設定
        Me.cmbOkurijyoKbn.SetItems(okurijyoItems)

        '   DataTableを破棄
        okurijyoDT.Dispose()

        '
        '----------------------------------------------------------------------
        'Pコスト O：
        'OBJECTからITEMS(名称:KEY2コード:123)へ変更
        '都道府県区分
        '決済区分
        '郵便種別
        '集荷時間帯区分
        '配達時間帯区分
        '代引き種別（区分
        '----------------------------------------------------------------------
        Me.cmbTodofuken.SetItems(True)
        Me.cmbPayKbn.SetItems(True)
        Me.cmbYubinKbn.SetItems(True)
        Me.cmbDeliveryTimeZone.SetItems(True)
        Me.cmbSyukaTimeZone.SetItems(True)
        Me.cmbDaibikiKbn.SetItems(True)

        'メンバーユーザー区分を設定+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Me.cmbMemberUser.ValueMember = "VALUE_MEMBER"
        Me.cmbMemberUser.DisplayMember = "DISPLAY_MEMBER"
        'ユーザーデータ読み込み
        Dim objDt As DataTable = T070MemberHndlngPlcLnkageDic.GetMemberUserList
        'ブランクレコードの追加
        Dim objDr As DataRow
        ' The blank row is made from the loaded table's own schema and inserted at index 0 before
        ' binding. This makes an empty value/display pair the combo's first choice.
        objDr = objDt.NewRow
        objDr("VALUE_MEMBER") = String.Empty
        objDr("DISPLAY_MEMBER") = String.Empty
        objDt.Rows.InsertAt(objDr, 0)
        Me.cmbMemberUser.DataSource = objDt

        '新規/一覧ボタンを制御する

        SetButtonEnable("修正", False)
        SetButtonEnable("ゴミ箱へ", False)

        ' Defaults to "0", so when no user row is found the ゆうパック new button is enabled unless a
        ' later check turns it off.
        Dim strTrackingFlg As String = "0"
        Dim dr As DataRow = T070UsrLinMst.FindByPrimaryKey()
        If (Not dr Is Nothing) Then
            strTrackingFlg = DBHelper.GetString(dr("tsuiseki_no_torikomi_flg"))
        End If

        '起動メニュー選択で分岐
        If (m_startMode <> 0) Then
            ' Any nonzero m_startMode disables the 郵便商品 new button; only mode 0 enables it.
            SetButtonEnable("郵便商品@1新規", False)
        Else
            SetButtonEnable("郵便商品@1新規", True)
        End If

        '追跡（トラッキング）取込フラグが１の場合、指定のボタンを押下不可に設定
        If (strTrackingFlg.Equals("1")) Then
            '新規
            SetButtonEnable("ゆうパック@1新規", False)
        Else
            SetButtonEnable("ゆうパック@1新規", True)
        End If

        ' This check runs after the start-mode and tracking checks, so for a 利用者 it disables both
        ' new buttons whatever those checks set. Moving it earlier would let them be re-enabled.
        If SyukaSakiUser = True Then
            '利用者の場合
            SetButtonEnable("お届け先グループ一覧", False)
            SetButtonEnable("ゆうパック@1新規", False)
            SetButtonEnable("郵便商品@1新規", False)
            SetButtonEnable("お届け先グループ設定", False)
        End If
        '件数取得のため、全選択チェックボックスにデフォルト設定
        frgGrid.AllCheckBox = chkAll

        '初期表示条件のクリア
        ClearControlsValue()
        '選択状態の設定
        Me.rdoNothing.Checked = True

        '全選択時の背景色処理のため、背景色を指定する
        Me.frgGrid.Styles.Highlight.BackColor = System.Drawing.Color.FromArgb(10, 36, 106)

        '初期表示時フォーカスセット
        txtKokyakuNM.SetFocus()

        ' Runs the first search with e as Nothing, which the zero-result check in btnSearch_Click
        ' treats as a non-user call, so an empty initial result shows no message box.
        btnSearch_Click(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' グリッド初期表示設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeGrid()

        '
        '----------------------------------------------------------------------
        'Pコスト O：
        '都道府県区分
        '送り状選択区分
        '郵便種別
        'ゴミ箱
        '----------------------------------------------------------------------

        'ソート
        frgGrid.SortByTable(FormID, Me.frgGrid.Name)

        '編集不可
        Me.frgGrid.Cols("com_member_id").AllowEditing = False
        ' Key and ID columns are locked while other columns keep their editing setting.
        Me.frgGrid.Cols("com_pc_id").AllowEditing = False
        Me.frgGrid.Cols("login_group_id").AllowEditing = False
        Me.frgGrid.Cols("login_user_id").AllowEditing = False
        Me.frgGrid.Cols("kokyaku_long_seq").AllowEditing = False

        'ワークフォルダーからキャッシュファイルを読み込み、DataMapに設定
        Me.frgGrid.Cols("kokyaku_goirai_sbt").DataMap = _functions.GetComboHash("顧客ご依頼主種別")
        ' Each DataMap turns the stored code in a column into its display name, using the combo
        ' definition named by the string.
        Me.frgGrid.Cols("kokyaku_otodoke_sbt").DataMap = _functions.GetComboHash("顧客お届け先種別")
        Me.frgGrid.Cols("kokyaku_syuka_sbt").DataMap = _functions.GetComboHash("顧客集荷先種別")
        Me.frgGrid.Cols("kokyaku_jis").DataMap = _functions.GetComboHash("都道府県区分")
        Me.frgGrid.Cols("keisho_kbn").DataMap = _functions.GetComboHash("敬称区分")
        Me.frgGrid.Cols("yubin_sbt").DataMap = _functions.GetComboHash("郵便種別")

        Me.frgGrid.Cols("horei_sbt").DataMap = _functions.GetComboHash("保冷種別")
        Me.frgGrid.Cols("motochaku_sbt").DataMap = _functions.GetComboHash("元／着払い種別")
        Me.frgGrid.Cols("daibiki_sbt").DataMap = _functions.GetComboHash("代引種別")

        '取得方法が特殊なプルダウンは別途取得する
        Me.frgGrid.Cols("print_no").DataMap = service.SelectPrintNoDropDownItemsForGrid(m_startMode)

        Me.frgGrid.Cols("mail1_sbt").DataMap = _functions.GetComboHash("メール１種別")
        Me.frgGrid.Cols("mail2_sbt").DataMap = _functions.GetComboHash("メール２種別")
        Me.frgGrid.Cols("todokehagaki_kbn").DataMap = _functions.GetComboHash("お届け通知はがき使用区分")
        Me.frgGrid.Cols("todokemail_kbn").DataMap = _functions.GetComboHash("お届け完了メール利用区分")
        Me.frgGrid.Cols("haitatsumail_kbn").DataMap = _functions.GetComboHash("お届け予定メール利用区分")
        Me.frgGrid.Cols("saihaitatsumail_kbn").DataMap = _functions.GetComboHash("ご不在連絡メール利用区分")
        Me.frgGrid.Cols("niokurishiji_kbn").DataMap = _functions.GetComboHash("荷送人指図区分")

        ' This column's map draws on two combo definitions, 配達時間帯区分 and 配達時間帯区分（郵便）, unlike the
        ' single-name columns around it.
        Me.frgGrid.Cols("haitatsujikan_kbn").DataMap = _functions.GetComboHashAllFirstThenCode("配達時間帯区分", "配達時間帯区分（郵便）")

        Me.frgGrid.Cols("syukajikan_kbn").DataMap = _functions.GetComboHash("集荷時間帯区分")
        Me.frgGrid.Cols("haitatsudome_kbn").DataMap = _functions.GetComboHash("配達店止め区分")
        Me.frgGrid.Cols("kyokudome_kbn").DataMap = _functions.GetComboHash("局留め区分")

        Me.frgGrid.Cols("kiji1").ComboList = "..."
        Me.frgGrid.Cols("kiji2").ComboList = "..."
    End Sub

    ''' <summary>
    ''' クリアボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clears only controls in the kokyaku group and resets the radio choice to rdoNothing. The
        ' current grid contents are left as they are.
        ClearControlsValue(jp.pelrora.LabelPrintClient.Z01I01V01.Controls.GroupKey.kokyaku)
        Me.rdoNothing.Checked = True
    End Sub

    ''' <summary>
    ''' 検索ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' gomiFlg is handled once and reset to False below, so the mode switch runs only after the
        ' flag is set again.
        If gomiFlg = True Then
            ' And binds tighter than Or, so this is true when the checkbox and the grid's current
            ' colour disagree. Example: chkGomi checked while the alternate colour is still
            ' NormalColor switches the buttons to trash mode and sets gomiSerchFlg to True.
            If Me.chkGomi.Checked = True And Me.frgGrid.Styles.Alternate.BackColor = System.Drawing.Color.FromName(SystemContext.SysInfo.NormalColor) Or Me.chkGomi.Checked = False And Me.frgGrid.Styles.Alternate.BackColor <> System.Drawing.Color.FromName(SystemContext.SysInfo.NormalColor) Then
                ChangeGomiButton(Me.chkGomi.Checked)
                'ゴミ箱ボタンで検索されたときはTrue
                gomiSerchFlg = Me.chkGomi.Checked
            End If
            If Me.chkGomi.Checked = True Then
                ' The alternate row colour doubles as the mode marker read by the condition above,
                ' so it must be updated together with the read-only state.
                Me.frgGrid.Styles.Alternate.BackColor = System.Drawing.Color.FromName(SystemContext.SysInfo.GomiColor)
                Me.frgGrid.SetGridReadOnly()
            Else
                Me.frgGrid.Styles.Alternate.BackColor = System.Drawing.Color.FromName(SystemContext.SysInfo.NormalColor)
                Me.frgGrid.UnSetGridReadOnly()
            End If
            ' Empties the grid before the new result is bound, so rows from the previous mode are
            ' not shown.
            Me.frgGrid.DataSource = New DataTable
            gomiFlg = False
        End If

        Dim dt As DataTable = SetCondition()
        ' Turning off column generation limits the grid to its predefined columns, even if the
        ' result table has extra fields.
        Me.frgGrid.AutoGenerateColumns = False
        Dim resultData As DataTable = service.GetKokyakuData(dt)
        ' The "#,##0" format adds thousands separators, so 1234 rows shows as "表示件数：1,234".
        Me.lblRowCnt.Text = String.Format("表示件数：{0}", resultData.Rows.Count.ToString("#,##0"))
        ' The information message appears only for an empty result from a real button event. With
        ' e as Nothing, as in the initial load, the empty table is bound silently.
        If resultData.Rows.Count = 0 AndAlso Not e Is Nothing Then
            MessageBox.Show(MessageManger.GetMessage("I0742010202"), "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.frgGrid.DataSource = resultData
        Else
            Me.frgGrid.DataSource = resultData
            ' Passing -1 for every coordinate leaves no cell selected after rebinding.
            Me.frgGrid.Select(-1, -1, -1, -1)
        End If

    End Sub

    ''' <summary>
    ''' データ再取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshData()

        ' Repeats btnSearch_Click's trash-mode switch, but this path never shows a no-result
        ' message and always clears the selection.
        If gomiFlg = True Then
            If Me.chkGomi.Checked = True And Me.frgGrid.Styles.Alternate.BackColor = System.Drawing.Color.FromName(SystemContext.SysInfo.NormalColor) Or Me.chkGomi.Checked = False And Me.frgGrid.Styles.Alternate.BackColor <> System.Drawing.Color.FromName(SystemContext.SysInfo.NormalColor) Then
                ChangeGomiButton(Me.chkGomi.Checked)
                'ゴミ箱ボタンで検索されたときはTrue
                gomiSerchFlg = Me.chkGomi.Checked
            End If
            If Me.chkGomi.Checked = True Then
                Me.frgGrid.Styles.Alternate.BackColor = System.Drawing.Color.FromName(SystemContext.SysInfo.GomiColor)
                Me.frgGrid.SetGridReadOnly()
            Else
                Me.frgGrid.Styles.Alternate.BackColor = System.Drawing.Color.FromName(SystemContext.SysInfo.NormalColor)
                Me.frgGrid.UnSetGridReadOnly()
            End If
            Me.frgGrid.DataSource = New DataTable
            gomiFlg = False
        End If


        ' The current condition controls are read again, so the refresh repeats the last search
        ' only if the user has not changed them.
        Dim dt As DataTable = SetCondition()
        Dim result As DataTable = service.GetKokyakuData(dt)
        Me.lblRowCnt.Text = String.Format("表示件数：{0}", result.Rows.Count.ToString("#,##0"))
        Me.frgGrid.DataSource = result
        Me.frgGrid.Select(-1, -1, -1, -1)

    End Sub
    ''' <summary>
    ''' トグルスイッチの初期化を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SetToggleStatus()
        '検索条件
        If T070WrkToggleState.GetToggleState(FORM_ID, "grpDetail") = True Then
            ' A stored True means the condition group was last left expanded.
            Me.grpDetail.Maxmize()
        Else
            Me.grpDetail.Minimize()
        End If

    End Sub


    ''' <summary>
    ''' 現在のトグルスイッチの状態を保存します。（終了時に呼ばれます）
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SaveToggleStatus()
        ' IsPlus True means the box shows its expand sign, so the group is collapsed and False is
        ' saved. This mirrors SetToggleStatus, where True restores the expanded state.
        If grpDetail.collapseBox.IsPlus = True Then
            T070WrkToggleState.SaveToggleState(FORM_ID, "grpDetail", False)
        Else
            T070WrkToggleState.SaveToggleState(FORM_ID, "grpDetail", True)
        End If

    End Sub

End Class
