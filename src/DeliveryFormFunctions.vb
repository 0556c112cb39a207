' Builds code-to-label dictionaries from code master lists for combo boxes, and copies one row of
' the customer list form's grid into a new single-row DataTable. The three dictionary methods read
' only the code master and never touch the form. GetGridData reads the grid of the form passed to
' the constructor and fills a table shaped by InitDataTable. The column names in InitDataTable
' must match the grid's column keys, because GetGridData copies each cell by that shared name.
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Entity
Imports jp.pelrora.LabelPrintClient.Z01I01V01.DS
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Dao
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Const
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Business
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Win
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls
Imports jp.pelrora.LabelPrintClient.Z01I01V01
Imports jp.pelrora.LabelPrintClient.M11P01V01
Imports jp.pelrora.LabelPrintClient.H02P01V01
Imports jp.pelrora.LabelPrintClient.Z01T01V02.Entity
Imports Byd.Connection

''' <summary>
''' DeliveryFormFunctionsのファンクションクラス
''' </summary>
Public Class DeliveryFormFunctions

    '2020/07/13　機能拡張対応　Start
    Private m_form As CustomerListForm = Nothing
    ''' <summary>
    ''' Returns trimmed code_no as key and code_ryaku_nm as value for every row of the named code
    ''' list, keeping the list's row order as insertion order.
    ''' </summary>
    Public Function GetComboHash(ByVal codeNM As String) As Dictionary(Of String, String)

        ' The code list name is passed through unchanged, so which rows come back depends entirely
        ' on T070CodMst.GetCodeList.
        Dim reDt As DataTable = jp.pelrora.LabelPrintClient.Z01I01V01.Entity.T070CodMst.GetCodeList(codeNM)
        Dim hash As Dictionary(Of String, String) = New Dictionary(Of String, String)

        ' An empty code list gives an empty dictionary rather than Nothing, so callers can bind it
        ' without a null check.
        For intCnt As Integer = 0 To reDt.Rows.Count - 1
            ' Null cells become empty strings before trimming, and the key is trimmed but the
            ' label is not. Two codes that differ only by surrounding spaces, such as "01 " and
            ' "01", collapse to the same key, and the second Add throws ArgumentException.
            hash.Add(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(intCnt).Item("code_no"), String.Empty).Trim, jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(intCnt).Item("code_ryaku_nm"), String.Empty))
        Next

        Return hash

    End Function

    ''' <summary>
    ''' Merges two code lists into one dictionary, where the first list wins on a shared key. For
    ''' example, first {"1":"A"} and second {"1":"B","2":"C"} give {"1":"A","2":"C"}.
    ''' </summary>
    Public Function GetComboHashFromTwoCodes(ByVal codeNM_1 As String, ByVal codeNM_2 As String) As Dictionary(Of String, String)

        Dim hash As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim reDt As DataTable
        Dim i As Integer = 0

        '高機能コード
        reDt = jp.pelrora.LabelPrintClient.Z01I01V01.Entity.T070CodMst.GetCodeList(codeNM_1)
        ' The first list is added without a ContainsKey check, so a duplicate trimmed key inside
        ' it throws.
        For i = 0 To reDt.Rows.Count - 1
            hash.Add(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_no"), String.Empty).Trim, jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_ryaku_nm"), String.Empty))
        Next

        '個装コード（高機能コードにない場合のみ追加）
        ' The first list must be fully loaded before this one, because the ContainsKey test
        ' below decides precedence.
        reDt = jp.pelrora.LabelPrintClient.Z01I01V01.Entity.T070CodMst.GetCodeList(codeNM_2)
        For i = 0 To reDt.Rows.Count - 1
            ' The key is trimmed exactly as it is when stored, so the test matches stored keys.
            ' Because keys added earlier from this same second list also count, a repeated code
            ' inside the second list keeps its first label instead of throwing.
            If Not hash.ContainsKey(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_no"), String.Empty).Trim) Then
                hash.Add(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_no"), String.Empty).Trim, jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_ryaku_nm"), String.Empty))
            End If
        Next

        Return hash

    End Function
    ''' <summary>
    ''' Works like GetComboHashFromTwoCodes, except that the first, higher-priority list comes from
    ''' GetCodeListAll. The second list still comes from GetCodeList, and only keys absent from the
    ''' first list are added.
    ''' </summary>
    Public Function GetComboHashAllFirstThenCode(ByVal codeNM_1 As String, ByVal codeNM_2 As String) As Dictionary(Of String, String)

        Dim hash As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim reDt As DataTable
        Dim i As Integer = 0

        '高機能コード
        reDt = jp.pelrora.LabelPrintClient.Z01I01V01.Entity.T070CodMst.GetCodeListAll(codeNM_1)
        For i = 0 To reDt.Rows.Count - 1
            hash.Add(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_no"), String.Empty).Trim, jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_ryaku_nm"), String.Empty))
        Next

        '個装コード（高機能コードにない場合のみ追加）
        reDt = jp.pelrora.LabelPrintClient.Z01I01V01.Entity.T070CodMst.GetCodeList(codeNM_2)
        ' The same first-wins rule applies, so a key from GetCodeListAll is never overwritten by
        ' the second list.
        For i = 0 To reDt.Rows.Count - 1
            If Not hash.ContainsKey(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_no"), String.Empty).Trim) Then
                hash.Add(jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_no"), String.Empty).Trim, jp.pelrora.LabelPrintClient.Z01I01V01.Utility.Core.ReplaceNullValueAsString(reDt.Rows(i).Item("code_ryaku_nm"), String.Empty))
            End If
        Next

        Return hash

    End Function

    ''' <summary>
    ''' Builds an empty schema that mirrors the grid's column keys. Each column is added by name
    ''' only, so each one is a String column.
    ''' </summary>
    Private Function InitDataTable() As DataTable
        '初期化
        Dim dtReturn As DataTable = New DataTable
        dtReturn.Columns.Add("kokyaku_goirai_sbt")
        dtReturn.Columns.Add("kokyaku_otodoke_sbt")
        dtReturn.Columns.Add("kokyaku_syuka_sbt")
        dtReturn.Columns.Add("kokyaku_long_seq")
        dtReturn.Columns.Add("kokyaku1_nm")
        dtReturn.Columns.Add("kokyaku2_nm")
        dtReturn.Columns.Add("kokyakukana1_kn")
        dtReturn.Columns.Add("kokyakukana2_kn")
        dtReturn.Columns.Add("keisho_kbn")
        dtReturn.Columns.Add("kokyaku_adr1")
        dtReturn.Columns.Add("kokyaku_adr2")
        dtReturn.Columns.Add("kokyaku_adr3")
        dtReturn.Columns.Add("kokyaku_tel")
        dtReturn.Columns.Add("kokyaku_zip")
        dtReturn.Columns.Add("kokyaku_intel")
        dtReturn.Columns.Add("kokyaku_fax")
        dtReturn.Columns.Add("kokyaku_jis")
        dtReturn.Columns.Add("kiji1")
        dtReturn.Columns.Add("kiji2")
        dtReturn.Columns.Add("yubin_sbt")
        dtReturn.Columns.Add("horei_sbt")
        dtReturn.Columns.Add("motochaku_sbt")
        dtReturn.Columns.Add("daibiki_sbt")
        dtReturn.Columns.Add("print_no")
        dtReturn.Columns.Add("mail1_adr")
        dtReturn.Columns.Add("mail1_sbt")
        dtReturn.Columns.Add("mail2_adr")
        dtReturn.Columns.Add("mail2_sbt")
        dtReturn.Columns.Add("kokyaku_key_cd")
        dtReturn.Columns.Add("todokehagaki_kbn")
        dtReturn.Columns.Add("todokemail_kbn")
        dtReturn.Columns.Add("haitatsumail_kbn")
        dtReturn.Columns.Add("saihaitatsumail_kbn")
        dtReturn.Columns.Add("niokurishiji_kbn")
        dtReturn.Columns.Add("haitatsujikan_kbn")
        dtReturn.Columns.Add("syukajikan_kbn")
        dtReturn.Columns.Add("haitatsudome_kbn")
        dtReturn.Columns.Add("kyokudome_kbn")
        dtReturn.Columns.Add("saki_com_member_id")
        dtReturn.Columns.Add("saki_com_pc_id")
        dtReturn.Columns.Add("saki_login_user_id")
        dtReturn.Columns.Add("kokyaku_biko01")
        dtReturn.Columns.Add("kokyaku_biko02")
        dtReturn.Columns.Add("kokyaku_biko03")
        dtReturn.Columns.Add("kokyaku_biko04")
        dtReturn.Columns.Add("kokyaku_biko05")
        dtReturn.Columns.Add("kokyaku_biko06")
        dtReturn.Columns.Add("kokyaku_biko07")
        dtReturn.Columns.Add("kokyaku_biko08")
        dtReturn.Columns.Add("kokyaku_biko09")
        dtReturn.Columns.Add("kokyaku_biko10")
        dtReturn.Columns.Add("del_kbn")
        dtReturn.Columns.Add("toroku_ymd")
        dtReturn.Columns.Add("koshin_login_group_id")
        dtReturn.Columns.Add("koshin_login_user_id")
        dtReturn.Columns.Add("koshin_ymd")

        Return dtReturn
    End Function

    ''' <summary>
    ''' Copies grid row iRow into a one-row table, so callers get a detached snapshot instead of
    ''' reading the grid directly.
    ''' </summary>
    Public Function GetGridData(ByVal iRow As Integer) As DataTable
        '初期化
        Dim dr As DataRow = Nothing
        Dim dtReturn As DataTable
        dtReturn = InitDataTable()

        ' The new row gets the table's schema but only becomes part of the table at Rows.Add
        ' below. Columns without an assignment here (kokyaku_long_seq, del_kbn, toroku_ymd and the
        ' three koshin_ columns) stay DBNull.
        dr = dtReturn.NewRow()
        ' Needs a non-Nothing form from the constructor. Each cell is read by row index and column
        ' name, so every name used here must exist as a grid column.
        With Me.m_form.frgGrid
            dr("kokyaku_goirai_sbt") = .Item(iRow, "kokyaku_goirai_sbt")
            dr("kokyaku_otodoke_sbt") = .Item(iRow, "kokyaku_otodoke_sbt")
            dr("kokyaku_syuka_sbt") = .Item(iRow, "kokyaku_syuka_sbt")
            dr("kokyaku1_nm") = .Item(iRow, "kokyaku1_nm")
            dr("kokyaku2_nm") = .Item(iRow, "kokyaku2_nm")
            dr("kokyakukana1_kn") = .Item(iRow, "kokyakukana1_kn")
            dr("kokyakukana2_kn") = .Item(iRow, "kokyakukana2_kn")
            dr("keisho_kbn") = .Item(iRow, "keisho_kbn")
            dr("kokyaku_adr1") = .Item(iRow, "kokyaku_adr1")
            dr("kokyaku_adr2") = .Item(iRow, "kokyaku_adr2")
            dr("kokyaku_adr3") = .Item(iRow, "kokyaku_adr3")
            dr("kokyaku_tel") = .Item(iRow, "kokyaku_tel")
            dr("kokyaku_zip") = .Item(iRow, "kokyaku_zip")
            dr("kokyaku_intel") = .Item(iRow, "kokyaku_intel")
            dr("kokyaku_fax") = .Item(iRow, "kokyaku_fax")
            dr("kokyaku_jis") = .Item(iRow, "kokyaku_jis")
            dr("kiji1") = .Item(iRow, "kiji1")
            dr("kiji2") = .Item(iRow, "kiji2")
            dr("yubin_sbt") = .Item(iRow, "yubin_sbt")
            dr("horei_sbt") = .Item(iRow, "horei_sbt")
            dr("motochaku_sbt") = .Item(iRow, "motochaku_sbt")
            dr("daibiki_sbt") = .Item(iRow, "daibiki_sbt")
            dr("print_no") = .Item(iRow, "print_no")
            dr("mail1_adr") = .Item(iRow, "mail1_adr")
            dr("mail1_sbt") = .Item(iRow, "mail1_sbt")
            dr("mail2_adr") = .Item(iRow, "mail2_adr")
            dr("mail2_sbt") = .Item(iRow, "mail2_sbt")
            dr("kokyaku_key_cd") = .Item(iRow, "kokyaku_key_cd")
            dr("todokehagaki_kbn") = .Item(iRow, "todokehagaki_kbn")
            dr("todokemail_kbn") = .Item(iRow, "todokemail_kbn")
            dr("haitatsumail_kbn") = .Item(iRow, "haitatsumail_kbn")
            dr("saihaitatsumail_kbn") = .Item(iRow, "saihaitatsumail_kbn")
            dr("niokurishiji_kbn") = .Item(iRow, "niokurishiji_kbn")
            dr("haitatsujikan_kbn") = .Item(iRow, "haitatsujikan_kbn")
            dr("syukajikan_kbn") = .Item(iRow, "syukajikan_kbn")
            dr("haitatsudome_kbn") = .Item(iRow, "haitatsudome_kbn")
            dr("kyokudome_kbn") = .Item(iRow, "kyokudome_kbn")
            dr("saki_com_member_id") = .Item(iRow, "saki_com_member_id")
            dr("saki_com_pc_id") = .Item(iRow, "saki_com_pc_id")
            dr("saki_login_user_id") = .Item(iRow, "saki_login_user_id")
            dr("kokyaku_biko01") = .Item(iRow, "kokyaku_biko01")
            dr("kokyaku_biko02") = .Item(iRow, "kokyaku_biko02")
            dr("kokyaku_biko03") = .Item(iRow, "kokyaku_biko03")
            dr("kokyaku_biko04") = .Item(iRow, "kokyaku_biko04")
            dr("kokyaku_biko05") = .Item(iRow, "kokyaku_biko05")
            dr("kokyaku_biko06") = .Item(iRow, "kokyaku_biko06")
            dr("kokyaku_biko07") = .Item(iRow, "kokyaku_biko07")
            dr("kokyaku_biko08") = .Item(iRow, "kokyaku_biko08")
            dr("kokyaku_biko09") = .Item(iRow, "kokyaku_biko09")
            dr("kokyaku_biko10") = .Item(iRow, "kokyaku_biko10")
        End With
        ' Each call makes a new table with exactly one row, so edits to it never reach the grid.
        dtReturn.Rows.Add(dr)
        Return dtReturn
    End Function

    ''' <summary>
    ''' This is the only place m_form is set. GetGridData depends on it, while the dictionary
    ''' methods work even if argForm is Nothing.
    ''' </summary>
    Public Sub New(ByVal argForm As CustomerListForm)
        Me.m_form = argForm
    End Sub

    '2020/07/13　機能拡張対応　End

End Class
