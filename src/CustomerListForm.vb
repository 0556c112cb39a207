Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CustomerListForm
    Inherits Z01I01V01.Forms.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class dispose itself even if disposing the components
        ' throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization.
            ' The field stays Nothing when the designer added no non-visual components, so the
            ' check is required.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#Region "画面ID、画面名、変数"
#Region "画面ID/画面名"
    ''' <summary>画面ID</summary>
    Public Const FORM_ID As String = "420107M03P01V01"
    ''' <summary>画面名</summary>
    Public Const FORM_NM As String = "顧客データ一覧"
#End Region

#Region "変数"

#End Region
#End Region

#Region "検索条件"
    ''' <summary>
    ''' 画面の検索条件を GetKokyakuData の条件行にします。条件のない項目は "" です。
    ''' </summary>
    Private Function SetCondition() As DataTable
        ' Builds the search condition as a one-row DataTable; every column is added as a string
        ' column, and an empty string means that item is not filtered.
        Dim dt As New DataTable
        For Each name As String In New String() {"kokyaku_goirai_sbt", "kokyaku_otodoke_sbt", "kokyaku_syuka_sbt", "kokyaku1_nm",
                "kokyakukana1_kn", "kokyaku_zip", "kokyaku_jis", "kokyaku_adr1", "kokyaku_tel", "kokyaku_key_cd", "kokyaku_biko01",
                "mail1_adr", "kokyaku_intel", "kokyaku_fax", "yubin_sbt", "motochaku_sbt", "daibiki_sbt", "print_no",
                "haitatsujikan_kbn", "syukajikan_kbn", "horei_sbt", "saki_com_member_id", "saki_com_pc_id", "saki_login_user_id", "del_kbn"}
            dt.Columns.Add(name)
        Next
        Dim row As DataRow = dt.NewRow()
        ' Unchecked boxes give "" rather than "0", so clearing a type box drops that filter
        ' instead of searching for the type being off.
        row("kokyaku_goirai_sbt") = If(chklIraiKbn.Checked, "1", "")
        row("kokyaku_otodoke_sbt") = If(chkTodokeKbn.Checked, "1", "")
        row("kokyaku_syuka_sbt") = If(chkSyukasakiKbn.Checked, "1", "")
        row("kokyaku1_nm") = txtKokyakuNM.Value
        row("kokyakukana1_kn") = txtFurikanaNM.Value
        ' 未入力のマスクは条件にしません。
        row("kokyaku_zip") = If(txtYubinBango.MaskCompleted, txtYubinBango.Value, "")
        ' 都道府県は名称で住所を検索します。
        row("kokyaku_jis") = If(cmbTodofuken.Value = "", "", cmbTodofuken.Text)
        row("kokyaku_adr1") = txtJyusyo.Value
        row("kokyaku_tel") = txtTel.Value
        row("kokyaku_key_cd") = txtSearchKey.Value
        row("kokyaku_biko01") = txtBiko.Value
        row("mail1_adr") = txtMail.Value
        row("kokyaku_intel") = txtInlineNo.Value
        row("kokyaku_fax") = txtFaxNo.Value
        row("yubin_sbt") = cmbYubinKbn.Value
        row("motochaku_sbt") = cmbPayKbn.Value
        row("daibiki_sbt") = cmbDaibikiKbn.Value
        row("print_no") = cmbOkurijyoKbn.Value
        row("haitatsujikan_kbn") = cmbDeliveryTimeZone.Value
        row("syukajikan_kbn") = cmbSyukaTimeZone.Value
        ' 保冷種別は選ばれた名称のコードです。「なし」は条件にしません。
        row("horei_sbt") = ""
        ' If a radio button is checked, its code is the key whose display value equals the
        ' button's text; First throws if no entry has that text. If none is checked, the "" set
        ' above stays.
        For Each rdo As RadioButtonEx In New RadioButtonEx() {rdoNoColdStorage, rdoChilled, rdoColdStorage}
            If rdo.Checked Then
                row("horei_sbt") = _functions.GetComboHash("保冷種別").First(Function(code) code.Value = rdo.Text).Key
            End If
        Next
        ' 出荷先発行指示会員／ユーザーの値は "会員,PC,ユーザー" です。
        Dim saki As String() = (cmbMemberUser.Value & ",,").Split(","c)
        row("saki_com_member_id") = saki(0)
        row("saki_com_pc_id") = saki(1)
        row("saki_login_user_id") = saki(2)
        ' Unlike the other flags this is always "1" or "0", so an unchecked box still filters, to
        ' non-trashed rows.
        row("del_kbn") = If(chkGomi.Checked, "1", "0")
        dt.Rows.Add(row)
        Return dt
    End Function
#End Region

#Region "グリッド"
    ''' <summary>チェックされた行の顧客連番（グリッドの順）</summary>
    Private Function GetCheckedKokyaku() As List(Of String)
        Dim list As New List(Of String)
        ' Item is addressed with row numbers one above DataGridView's RowIndex, as the + 1 in
        ' CellValueChanged shows, so the loop starts at 1. The result keeps grid order, which
        ' NewLabel relies on for numbering.
        For i As Integer = 1 To frgGrid.Rows.Count - 1
            If CBool(frgGrid.Item(i, "選択")) Then
                list.Add(frgGrid.Item(i, "kokyaku_long_seq").ToString())
            End If
        Next
        Return list
    End Function

    ''' <summary>再表示のたびに、修正とゴミ箱へは起動時と同じく押下不可です。</summary>
    Private Sub frgGrid_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles frgGrid.DataSourceChanged
        ' New data carries no checks or edits, so the buttons and count are reset to match.
        SetButtonEnable("修正", False)
        SetButtonEnable("ゴミ箱へ", False)
        lblSelectedCnt.Text = "選択件数：0"
    End Sub

    ''' <summary>チェックで選択件数とボタンを、編集で更新区分と修正ボタンを設定します。</summary>
    Private Sub frgGrid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles frgGrid.CellValueChanged
        ' A negative RowIndex means the header, not a data cell, so it is ignored.
        If e.RowIndex < 0 Then
            Return
        End If
        Dim name As String = frgGrid.Columns(e.ColumnIndex).Name
        If name = "選択" Then
            Dim count As Integer = GetCheckedKokyaku().Count
            lblSelectedCnt.Text = String.Format("選択件数：{0}", count.ToString("#,##0"))
            SetButtonEnable("ゴミ箱へ", count > 0)
            ' In trash view 修正 acts as 完全削除 on the checked rows, so it follows the count. In
            ' normal view it is enabled only by edits.
            If gomiSerchFlg Then
                SetButtonEnable("修正", count > 0)
            End If
        ElseIf name <> "update_kbn" Then
            frgGrid.Item(e.RowIndex + 1, "update_kbn") = "1"
            SetButtonEnable("修正", True)
        End If
    End Sub

    Private Sub chkGomi_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkGomi.CheckedChanged
        ' The flag is set on both checking and unchecking.
        gomiFlg = True
    End Sub

    ''' <summary>ゴミ箱表示では修正が完全削除に、ゴミ箱へが元に戻すになります。</summary>
    Private Sub ChangeGomiButton(ByVal isGomi As Boolean)
        ' Only the caption changes; the dictionary keys stay "修正" and "ゴミ箱へ", so SetButtonEnable
        ' calls keep working in either mode.
        m_FncButtons("修正").Text = If(isGomi, "完全削除", "修正")
        m_FncButtons("ゴミ箱へ").Text = If(isGomi, "元に戻す", "ゴミ箱へ")
    End Sub
#End Region

#Region "ファンクションボタン"
    ''' <summary>ひとつのトランザクションで処理します。失敗はロールバックして表示します。</summary>
    Private Function RunInTransaction(ByVal work As Action(Of Byd.Connection.DataAccess)) As Boolean
        ' All work in one call shares this one DataAccess and its transaction.
        Dim da As Byd.Connection.DataAccess = Byd.Connection.DataAccess.GetInstance()
        Try
            da.BeginTransaction()
            work(da)
            da.Commit()
            Return True
        Catch ex As Exception
            ' Any exception from BeginTransaction, the work or Commit rolls back everything done
            ' in this call. The False result lets callers skip the refresh.
            da.Rollback()
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>チェックされた顧客ごとに処理し、成功すれば再表示します。</summary>
    Private Sub RunForChecked(ByVal work As Action(Of String, Byd.Connection.DataAccess))
        ' The checked list is taken before the transaction starts. With no checks nothing is
        ' written, and the commit still succeeds and the grid is refreshed.
        Dim list As List(Of String) = GetCheckedKokyaku()
        If RunInTransaction(Sub(da) list.ForEach(Sub(seq) work(seq, da))) Then
            RefreshData()
        End If
    End Sub

    ''' <summary>郵便商品新規／ゆうパック新規：チェックされた顧客を送り状入力へ渡します。</summary>
    Private Function NewLabel() As Boolean
        Dim list As List(Of String) = GetCheckedKokyaku()
        ' Clearing and refilling happen in one transaction, so a failure leaves the previous work
        ' table intact.
        Return RunInTransaction(Sub(da)
                                    service.DeleteWorkTable(da)
                                    For i As Integer = 0 To list.Count - 1
                                        ' Order numbers start at 1 in grid order. For example,
                                        ' checked customers A and C are stored as (A, 1) and (C,
                                        ' 2).
                                        service.InsertWorkTable(list(i), i + 1, da)
                                    Next
                                End Sub)
    End Function

    ''' <summary>修正：編集した行を保存します。ゴミ箱表示では完全削除です。</summary>
    Private Sub UpdateKokyaku()
        ' In trash view the button reads 完全削除, so this permanently deletes the checked customers.
        If gomiSerchFlg Then
            RunForChecked(AddressOf service.PhysicalDelete)
            Return
        End If
        Dim rows As New List(Of Integer)
        For i As Integer = 1 To frgGrid.Rows.Count - 1
            ' Only rows marked by CellValueChanged are saved; unedited rows are never rewritten.
            If frgGrid.Item(i, "update_kbn").ToString() = "1" Then
                Dim keyCd As String = Z01I01V01.Utility.Core.ReplaceNullValueAsString(frgGrid.Item(i, "kokyaku_key_cd"), String.Empty)
                ' A non-blank key code must pass the service check for the row's three type flags
                ' and its own sequence. A blank key code skips the check.
                If keyCd.Trim() <> String.Empty AndAlso Not service.ChkKokyaku_key_cd(frgGrid.Item(i, "kokyaku_goirai_sbt").ToString(),
                        frgGrid.Item(i, "kokyaku_otodoke_sbt").ToString(), frgGrid.Item(i, "kokyaku_syuka_sbt").ToString(),
                        keyCd, frgGrid.Item(i, "kokyaku_long_seq").ToString()) Then
                    MessageBox.Show(Z01I01V01.Utility.MessageManger.GetMessage("E0742019002", keyCd), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Stopping at the first failing key code happens before any write, so no row
                    ' of the batch is saved.
                    Return
                End If
                rows.Add(i)
            End If
        Next
        ' All collected rows are updated in a single transaction, so they are either saved
        ' together or not at all.
        If RunInTransaction(Sub(da) rows.ForEach(Sub(i) service.UpdateData(da, _functions.GetGridData(i), frgGrid.Item(i, "kokyaku_long_seq").ToString()))) Then
            RefreshData()
        End If
    End Sub

    ''' <summary>ゴミ箱へ：チェックされた顧客をゴミ箱へ移します。ゴミ箱表示では元に戻します。</summary>
    Private Sub MoveGomi()
        If gomiSerchFlg Then
            ' The same button reads 元に戻す in trash view, so checked customers are recovered there
            ' and logically deleted otherwise.
            RunForChecked(AddressOf service.Recover)
        Else
            RunForChecked(AddressOf service.LogicDelete)
        End If
    End Sub

    ''' <summary>お届け先グループ設定：チェックされた顧客をお届け先グループに登録します。</summary>
    Private Sub SetTodokeGroup()
        ' The checked sequences are passed as a new ArrayList. Using disposes the dialog once the
        ' modal call returns.
        Using dialog As New Frm420107M03P01V01_1(New ArrayList(GetCheckedKokyaku()))
            dialog.ShowDialog(Me)
        End Using
    End Sub
#End Region

End Class
