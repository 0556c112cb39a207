' Reads, writes and validates rows of the T070CliMst customer master, and also reads print-layout
' choices for a grid drop-down. Each statement is built as literal SQL text in a StringBuilder,
' run through a PreparedQuery, and disposed after use, with errors rethrown to the caller. Every
' statement on T070CliMst is limited to the current SystemContext member and PC, and then to
' either the login user or the login group, depending on SystemContext.CommonCust. Reads use the
' shared DataAccess.GetInstance, while the update, delete, recover and work-table methods run on a
' DataAccess passed in by the caller. ChkKokyaku_key_cd is built on GetSearchKey, and
' SelectPrintNoDropDownItemsForGrid is built on SelectPrintItemsForGrid.
Imports System.Text
Imports Byd
Imports Byd.Connection
Imports jp.pelrora.LabelPrintClient.Z01I01V01
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Entity
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls


''' <summary>
''' The class declares no fields, so it keeps no state between calls; each method builds and runs
''' its own statement from its arguments and SystemContext.
''' </summary>
Public Class CustomerListService
    Inherits T070CliMst

#Region "得意先検索"
    ''' <summary>
    ''' 探している得意先を取得します。
    ''' 取得キー：得意先マスタ
    ''' </summary>        
    ''' <param name="condition">検索条件DataTable</param>
    ''' <returns>DataTable</returns>
    ''' <remarks>得意先情報を得意先マスタより取得します。</remarks>
    Public Function GetKokyakuData(ByVal condition As DataTable) As DataTable
        ' Filled by query.Fill and returned as is, so a search with no matches gives an empty
        ' DataTable rather than Nothing.
        Dim Return_Value As New DataTable

        'SQL生成用宣言
        Dim sql As New StringBuilder
        Dim query As PreparedQuery = Nothing
        ' After the branch below, _row is never Nothing: it is either the first condition row or a
        ' fresh blank row of the same table.
        Dim _row As DataRow = Nothing
        ' sKey is the second argument to SqlHelper.NvlFunction in every concatenated name, kana,
        ' address and phone expression below. Several branches reassign it to the same value, so
        ' the branches that do not reassign it still get that value.
        Dim sKey As String = SqlHelper.GetSqlCharForString(String.Empty)

        'SQL生成
        If condition.Rows.Count > 0 Then
            ' Only the first row of condition is read, and any further rows are ignored. The table
            ' must contain every column looked up below, or DataRow.Item throws ArgumentException.
            _row = condition.AsEnumerable.ElementAtOrDefault(0)
        Else
            ' No criteria row: an empty one, so every check below finds no criteria.
            _row = condition.NewRow()
        End If

        ' The column aliases repeat the column names, so the result carries the same names that
        ' the filters below and UpdateData read.
        sql.Append(" SELECT                                                  ")
        ' 選択 is always the literal '0' and is not a stored column.
        sql.Append(" '0' as [選択]                                           ") 'DataSource用
        sql.Append(",T070CliMst.com_member_id as [com_member_id]             ")
        sql.Append(",T070CliMst.com_pc_id as [com_pc_id]                     ")
        sql.Append(",T070CliMst.login_group_id as [login_group_id]           ")
        sql.Append(",T070CliMst.login_user_id as [login_user_id]             ")
        sql.Append(",T070CliMst.kokyaku_goirai_sbt as [kokyaku_goirai_sbt]   ")
        sql.Append(",T070CliMst.kokyaku_otodoke_sbt as [kokyaku_otodoke_sbt] ")
        sql.Append(",T070CliMst.kokyaku_syuka_sbt as [kokyaku_syuka_sbt]     ")
        ' kokyaku_long_seq is the per-record key that LogicDelete, Recover, PhysicalDelete,
        ' UpdateData and GetSearchKey take as their argument.
        sql.Append(",T070CliMst.kokyaku_long_seq as [kokyaku_long_seq]       ")
        sql.Append(",T070CliMst.kokyaku1_nm as [kokyaku1_nm]                 ")
        sql.Append(",T070CliMst.kokyaku2_nm as [kokyaku2_nm]                 ")
        sql.Append(",T070CliMst.kokyakukana1_kn as [kokyakukana1_kn]         ")
        sql.Append(",T070CliMst.kokyakukana2_kn as [kokyakukana2_kn]         ")
        sql.Append(",T070CliMst.keisho_kbn as [keisho_kbn]                   ")
        sql.Append(",T070CliMst.kokyaku_adr1 as [kokyaku_adr1]               ")
        sql.Append(",T070CliMst.kokyaku_adr2 as [kokyaku_adr2]               ")
        sql.Append(",T070CliMst.kokyaku_adr3 as [kokyaku_adr3]               ")
        sql.Append(",T070CliMst.kokyaku_tel			as [kokyaku_tel]        ")
        sql.Append(",T070CliMst.kokyaku_zip            as [kokyaku_zip]      ")
        sql.Append(",T070CliMst.kokyaku_intel          as [kokyaku_intel]    ")
        sql.Append(",T070CliMst.kokyaku_fax            as [kokyaku_fax]      ")
        sql.Append(",T070CliMst.kokyaku_jis            as [kokyaku_jis]      ")
        sql.Append(",T070CliMst.kiji1                  as [kiji1]            ")
        sql.Append(",T070CliMst.kiji2                  as [kiji2]            ")
        sql.Append(",T070CliMst.yubin_sbt              as [yubin_sbt]        ")
        sql.Append(",T070CliMst.horei_sbt              as [horei_sbt]        ")
        sql.Append(",T070CliMst.motochaku_sbt          as [motochaku_sbt]    ")
        sql.Append(",T070CliMst.daibiki_sbt            as [daibiki_sbt]      ")
        ' print_no is right-trimmed here, so padded values come back without trailing spaces.
        sql.Append(",rtrim(T070CliMst.print_no)               as [print_no]         ")
        sql.Append(",T070CliMst.mail1_adr              as [mail1_adr]        ")
        sql.Append(",T070CliMst.mail1_sbt              as [mail1_sbt]        ")
        sql.Append(",T070CliMst.mail2_adr              as [mail2_adr]        ")
        sql.Append(",T070CliMst.mail2_sbt              as [mail2_sbt]        ")
        sql.Append(",T070CliMst.kokyaku_key_cd         as [kokyaku_key_cd]   ")
        sql.Append(",T070CliMst.todokehagaki_kbn       as [todokehagaki_kbn] ")
        sql.Append(",T070CliMst.todokemail_kbn         as [todokemail_kbn]   ")
        sql.Append(",T070CliMst.haitatsumail_kbn       as [haitatsumail_kbn] ")
        sql.Append(",T070CliMst.saihaitatsumail_kbn    as [saihaitatsumail_kbn]   ")
        sql.Append(",T070CliMst.niokurishiji_kbn       as [niokurishiji_kbn]  ")
        sql.Append(",T070CliMst.haitatsujikan_kbn      as [haitatsujikan_kbn] ")
        sql.Append(",T070CliMst.syukajikan_kbn         as [syukajikan_kbn]   ")
        sql.Append(",T070CliMst.haitatsudome_kbn       as [haitatsudome_kbn] ")
        sql.Append(",T070CliMst.kyokudome_kbn          as [kyokudome_kbn]    ")
        sql.Append(",T070CliMst.saki_com_member_id     as [saki_com_member_id]   ")
        sql.Append(",T070CliMst.saki_com_pc_id         as [saki_com_pc_id]   ")
        sql.Append(",T070CliMst.saki_login_user_id     as [saki_login_user_id]   ")
        sql.Append(",T070CliMst.kokyaku_biko01         as [kokyaku_biko01]   ")
        sql.Append(",T070CliMst.kokyaku_biko02         as [kokyaku_biko02]   ")
        sql.Append(",T070CliMst.kokyaku_biko03         as [kokyaku_biko03]   ")
        sql.Append(",T070CliMst.kokyaku_biko04         as [kokyaku_biko04]   ")
        sql.Append(",T070CliMst.kokyaku_biko05         as [kokyaku_biko05]   ")
        sql.Append(",T070CliMst.kokyaku_biko06         as [kokyaku_biko06]   ")
        sql.Append(",T070CliMst.kokyaku_biko07         as [kokyaku_biko07]   ")
        sql.Append(",T070CliMst.kokyaku_biko08         as [kokyaku_biko08]   ")
        sql.Append(",T070CliMst.kokyaku_biko09         as [kokyaku_biko09]   ")
        sql.Append(",T070CliMst.kokyaku_biko10         as [kokyaku_biko10]   ")
        sql.Append(",T070CliMst.del_kbn                as [del_kbn]          ")
        ' Both dates are only returned here; UpdateData later rewrites koshin_ymd and leaves
        ' toroku_ymd alone.
        sql.Append(",T070CliMst.toroku_ymd             as [toroku_ymd]       ")
        sql.Append(",T070CliMst.koshin_ymd             as [koshin_ymd]       ")
        sql.Append(",'0'                               as [update_kbn]       ") ' update_kbn:操作区分 0：新規 1：更新
        sql.Append(" FROM T070CliMst                                         ")
        ' WHERE 1=1 lets each optional condition below start with AND, whichever subset of
        ' criteria is present.
        sql.Append(" WHERE 1=1                                               ")


        '▼▼▼会員情報追加 2013/05/24▼▼▼

        '会員制情報追加　2013/06/02　SQL内容をCommon.SqlHelper呼び出し方法に変更

        sql.AppendLine(" AND com_member_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        ' The member and PC scope is always applied first, so the optional criteria can only
        ' narrow rows within the current member and PC.
        sql.AppendLine(" AND com_pc_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComPcID))

        ' This scope block appears in every statement of this class. When CommonCust is Common, the
        ' book is per user: rows carry a single space as login_group_id and are filtered by
        ' user. Otherwise rows are shared by the whole login group, and login_user_id is not
        ' filtered. Keep every copy identical, or a user could see rows they cannot update or
        ' delete.
        If SystemContext.CommonCust = CommonCustomer.Common Then
            sql.AppendLine(" AND login_group_id = " + SqlHelper.GetSqlCharForString(Space(1)))
            sql.AppendLine(" AND login_user_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            sql.AppendLine(" AND login_group_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If

        '▲▲▲会員情報追加 2013/05/24▲▲▲

        '個客区分
        If Not "" = _row.Item("kokyaku_goirai_sbt").ToString() Then
            ' Each criterion is applied only when its cell's text is non-empty, and a DBNull cell
            ' converts to empty text, so it adds nothing. The three _sbt flags are exact matches
            ' joined by AND, so filling two of them requires a row to match both.
            sql.Append(" AND T070CliMst.kokyaku_goirai_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_goirai_sbt")))
        End If
        If Not "" = _row.Item("kokyaku_otodoke_sbt").ToString() Then
            sql.Append(" AND T070CliMst.kokyaku_otodoke_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_otodoke_sbt")))
        End If
        If Not "" = _row.Item("kokyaku_syuka_sbt").ToString() Then
            sql.Append(" AND T070CliMst.kokyaku_syuka_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_syuka_sbt")))
        End If
        '顧客名１
        If Not "" = _row.Item("kokyaku1_nm").ToString() Then
            sKey = SqlHelper.GetSqlCharForString(String.Empty)
            ' The name search joins kokyaku1_nm and kokyaku2_nm before the LIKE, so a term may
            ' span the two parts. For example, with kokyaku1_nm 'AB' and kokyaku2_nm 'CD', the
            ' term 'BC' matches. The '%' on both sides makes this a substring match.
            sql.Append(" AND " _
                    + SqlHelper.NvlFunction("T070CliMst.kokyaku1_nm", sKey) _
                    + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku2_nm", sKey) _
                    + " Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku1_nm").ToString()) + "%'")
        End If
        '郵便番号
        If Not "" = _row.Item("kokyaku_zip").ToString() Then
            ' The postal code is an exact match, unlike the name and address searches.
            sql.Append(" AND T070CliMst.kokyaku_zip = " + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_zip")))
        End If
        '全国地方公共団体コード
        If Not "" = _row.Item("kokyaku_jis").ToString() Then
            sKey = SqlHelper.GetSqlCharForString(String.Empty)
            ' The kokyaku_jis criterion is matched as a substring of the three joined address
            ' columns, the same expression as the general address search below, and not against
            ' the kokyaku_jis column. When both criteria are filled, both terms must appear in the
            ' joined address.
            sql.Append(" AND " _
                    + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr1", sKey) _
                    + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr2", sKey) _
                    + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr3", sKey) _
                    + " Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_jis").ToString()) + "%'")
        End If
        '一般住所
        If Not "" = _row.Item("kokyaku_adr1").ToString() Then
            sKey = SqlHelper.GetSqlCharForString(String.Empty)
            ' Joining adr1, adr2 and adr3 lets a term cross a field boundary, as in the name
            ' search.
            sql.Append(" AND " _
                    + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr1", sKey) _
                    + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr2", sKey) _
                    + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr3", sKey) _
                    + " Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_adr1").ToString()) + "%'")
        End If
        '電話番号
        If Not "" = _row.Item("kokyaku_tel").ToString() Then
            ' The phone number is a substring match on the single column wrapped by NvlFunction.
            sql.Append(" AND " + SqlHelper.NvlFunction("T070CliMst.kokyaku_tel", sKey) + " LIKE '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_tel").ToString()) + "%'")
        End If
        '得意先キーCD
        If Not "" = _row.Item("kokyaku_key_cd").ToString() Then
            ' The key code is a substring match here, while GetSearchKey checks the same column by
            ' equality.
            sql.Append(" AND T070CliMst.kokyaku_key_cd Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_key_cd").ToString()) + "%'")
        End If
        'Kokyaku_kyokyu_biko_col
        If Not "" = _row.Item("kokyaku_biko01").ToString() Then
            ' One term, read from the kokyaku_biko01 cell, is searched in all ten remark columns.
            ' The OR chain is wrapped in parentheses so that it joins the other criteria as a
            ' single AND condition. Without them, a match in any remark column would bypass every
            ' earlier filter, including the member and user scope.
            sql.Append(" AND ")
            sql.Append("(T070CliMst.kokyaku_biko01 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko02 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko03 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko04 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko05 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko06 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko07 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko08 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko09 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.kokyaku_biko10 Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyaku_biko01").ToString()) + "%')")
        End If

        If Not "" = _row.Item("del_kbn").ToString() Then
            ' LogicDelete marks a row with del_kbn '1', and Recover and UpdateData set it to '0'.
            ' An empty cell here returns rows of both kinds.
            sql.Append(" AND T070CliMst.del_kbn = " + SqlHelper.GetSqlCharForString(_row.Item("del_kbn")))
        End If
        If Not "" = _row.Item("kokyakukana1_kn").ToString() Then
            ' The kana search joins the two kana columns; the same expression is the first sort
            ' key below.
            sql.Append(" AND " _
                    + SqlHelper.NvlFunction("T070CliMst.kokyakukana1_kn", sKey) _
                    + " + " + SqlHelper.NvlFunction("T070CliMst.kokyakukana2_kn", sKey) _
                    + " Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("kokyakukana1_kn").ToString()) + "%'")
        End If

        If Not "" = _row.Item("mail1_adr").ToString() Then
            ' A single term read from mail1_adr is matched against both mail columns, in
            ' parentheses for the same reason as the remark search.
            sql.Append(" AND (T070CliMst.mail1_adr Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("mail1_adr").ToString()) + "%'")
            sql.Append(" OR   T070CliMst.mail2_adr Like '%" + SqlHelper.ConvertSingleQuot(_row.Item("mail1_adr").ToString()) + "%')")
        End If

        If Not "" = _row.Item("kokyaku_intel").ToString() Then
            ' This criterion and the ones that follow are exact matches on one column each.
            sql.Append(" AND T070CliMst.kokyaku_intel = " + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_intel")))
        End If
        If Not "" = _row.Item("kokyaku_fax").ToString() Then
            sql.Append(" AND T070CliMst.kokyaku_fax = " + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_fax")))
        End If
        If Not "" = _row.Item("yubin_sbt").ToString() Then
            sql.Append(" AND T070CliMst.yubin_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("yubin_sbt")))
        End If
        If Not "" = _row.Item("horei_sbt").ToString() Then
            sql.Append(" AND T070CliMst.horei_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("horei_sbt")))
        End If
        If Not "" = _row.Item("motochaku_sbt").ToString() Then
            sql.Append(" AND T070CliMst.motochaku_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("motochaku_sbt")))
        End If
        If Not "" = _row.Item("daibiki_sbt").ToString() Then
            sql.Append(" AND T070CliMst.daibiki_sbt = " + SqlHelper.GetSqlCharForString(_row.Item("daibiki_sbt")))
        End If


        If Not "" = _row.Item("print_no").ToString() Then
            sql.Append(" AND T070CliMst.print_no = " + SqlHelper.GetSqlCharForString(_row.Item("print_no")))
        End If
        If Not "" = _row.Item("haitatsujikan_kbn").ToString() Then
            sql.Append(" AND T070CliMst.haitatsujikan_kbn = " + SqlHelper.GetSqlCharForString(_row.Item("haitatsujikan_kbn")))
        End If
        If Not "" = _row.Item("syukajikan_kbn").ToString() Then
            sql.Append(" AND T070CliMst.syukajikan_kbn = " + SqlHelper.GetSqlCharForString(_row.Item("syukajikan_kbn")))
        End If

        ' The three saki_ criteria are independent of each other, so filling one narrows the rows
        ' to that value whatever the other two hold.
        If Not "" = _row.Item("saki_com_member_id").ToString() Then
            sql.Append(" AND T070CliMst.saki_com_member_id = " + SqlHelper.GetSqlCharForString(_row.Item("saki_com_member_id")))
        End If
        If Not "" = _row.Item("saki_com_pc_id").ToString() Then
            sql.Append(" AND T070CliMst.saki_com_pc_id = " + SqlHelper.GetSqlCharForString(_row.Item("saki_com_pc_id")))
        End If

        If Not "" = _row.Item("saki_login_user_id").ToString() Then
            sql.Append(" AND T070CliMst.saki_login_user_id = " + SqlHelper.GetSqlCharForString(_row.Item("saki_login_user_id")))
        End If


        ' Rows are sorted by the joined kana, then the postal code, then the joined address, then
        ' com_member_id.
        sql.AppendLine(" ORDER BY  " _
                + SqlHelper.NvlFunction("T070CliMst.kokyakukana1_kn", sKey) _
                + " + " + SqlHelper.NvlFunction("T070CliMst.kokyakukana2_kn", sKey) _
                + "  ")

        sql.AppendLine(" , T070CliMst.kokyaku_zip                                         ")
        sql.AppendLine(" , " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr1", sKey) _
                + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr2", sKey) _
                + " + " + SqlHelper.NvlFunction("T070CliMst.kokyaku_adr3", sKey) _
                + "  ")
        sql.AppendLine(" , T070CliMst.com_member_id                                         ")

        Try
            ''実行用クエリの生成
            query = DataAccess.GetInstance.CreatePreparedQuery(sql.ToString())
            ' Fill adds the result columns and rows to Return_Value.
            query.Fill(Return_Value)

        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                ' query is still Nothing when CreatePreparedQuery itself throws, which is why it
                ' is checked before Dispose. The same pattern closes each method that follows,
                ' except the drop-down query, which uses Using.
                query.Dispose()
            End If
        End Try
        Return Return_Value
    End Function
#End Region


#Region "得意先削除"
    ''' <summary>
    ''' 得意先削除サブルーチンです
    ''' </summary>
    ''' <param name="dAccess">DataAccess</param>
    ''' <remarks>選択された得意先データを論理削除します</remarks>
    Public Sub LogicDelete(ByVal kokyaku_long_seq As String, ByVal dAccess As DataAccess)
        ' The logical delete only sets del_kbn to '1'; the row stays, and Recover or UpdateData
        ' can set it back to '0'. The row must match both kokyaku_long_seq and the current member,
        ' PC and user-or-group scope.
        Dim Sql As New StringBuilder
        Dim query As PreparedQuery = Nothing
        Sql.AppendLine(" UPDATE T070CliMst ")
        Sql.AppendLine(" SET del_kbn = '1' ")
        Sql.AppendLine(" WHERE 1=1 ")
        Sql.AppendLine(" AND T070CliMst.com_member_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        Sql.AppendLine(" AND T070CliMst.com_pc_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComPcID))

        If SystemContext.CommonCust = CommonCustomer.Common Then
            Sql.AppendLine(" AND T070CliMst.login_group_id = " + SqlHelper.GetSqlCharForString(Space(1)))
            Sql.AppendLine(" AND T070CliMst.login_user_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            Sql.AppendLine(" AND T070CliMst.login_group_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If

        ' The record key comes last. Without it, the update would mark every customer in the scope
        ' as deleted.
        Sql.AppendLine(" AND T070CliMst.kokyaku_long_seq = " + SqlHelper.GetSqlCharForString(kokyaku_long_seq))

        Try
            '実行用クエリの生成
            query = dAccess.CreatePreparedQuery(Sql.ToString())
            ' The affected-row count is not examined, so a kokyaku_long_seq that is unknown or
            ' outside the scope updates nothing and raises no error.
            query.ExecuteNoQuery()

        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If
        End Try

    End Sub
#End Region

#Region "得意先回復"
    ''' <summary>
    ''' 得意先回復サブルーチンです
    ''' </summary>
    ''' <param name="dAccess">DataAccess</param>
    ''' <remarks>選択された得意先データを回復します</remarks>
    Public Sub Recover(ByVal kokyaku_long_seq As String, ByVal dAccess As DataAccess)
        ' Mirrors LogicDelete with the same WHERE clause, but sets del_kbn back to '0'.
        Dim Sql As New StringBuilder
        Dim query As PreparedQuery = Nothing
        Sql.AppendLine(" UPDATE T070CliMst ")
        Sql.AppendLine(" SET del_kbn = '0' ")
        Sql.AppendLine(" WHERE 1=1 ")
        Sql.AppendLine(" AND T070CliMst.com_member_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        Sql.AppendLine(" AND T070CliMst.com_pc_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComPcID))

        If SystemContext.CommonCust = CommonCustomer.Common Then
            Sql.AppendLine(" AND T070CliMst.login_group_id = " + SqlHelper.GetSqlCharForString(Space(1)))
            Sql.AppendLine(" AND T070CliMst.login_user_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            Sql.AppendLine(" AND T070CliMst.login_group_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If

        ' As in LogicDelete, this key limits the restore to one record.
        Sql.AppendLine(" AND T070CliMst.kokyaku_long_seq = " + SqlHelper.GetSqlCharForString(kokyaku_long_seq))

        Try
            '実行用クエリの生成
            query = dAccess.CreatePreparedQuery(Sql.ToString())
            query.ExecuteNoQuery()

        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "得意先物理削除"
    ''' <summary>
    ''' 得意先物理削除サブルーチンです
    ''' </summary>
    ''' <param name="dAccess">DataAccess</param>
    ''' <remarks></remarks>
    Public Sub PhysicalDelete(ByVal kokyaku_long_seq As String, ByVal dAccess As DataAccess)
        ' Removes the row outright, using the same scope and key as LogicDelete. Afterwards
        ' Recover cannot bring it back, because no row is left to update.
        Dim Sql As New StringBuilder
        Dim query As PreparedQuery = Nothing

        Sql.AppendLine(" DELETE FROM T070CliMst ")
        Sql.AppendLine(" WHERE 1=1 ")
        Sql.AppendLine(" AND T070CliMst.com_member_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        Sql.AppendLine(" AND T070CliMst.com_pc_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComPcID))

        '共通得意先ＯＦＦ時
        If SystemContext.CommonCust = CommonCustomer.Common Then
            Sql.AppendLine(" AND T070CliMst.login_group_id = " + SqlHelper.GetSqlCharForString(Space(1)))
            Sql.AppendLine(" AND T070CliMst.login_user_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            Sql.AppendLine(" AND T070CliMst.login_group_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If

        ' Without this key, the DELETE would remove every customer in the current scope.
        Sql.AppendLine(" AND T070CliMst.kokyaku_long_seq = " + SqlHelper.GetSqlCharForString(kokyaku_long_seq))

        Try
            '実行用クエリの生成
            query = dAccess.CreatePreparedQuery(Sql.ToString())
            query.ExecuteNoQuery()

        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "DeleteWorkTable"
    ''' <summary>
    '''指定データをワークテーブルから削除する
    ''' </summary>
    ''' <param name="dAccess"></param>
    ''' <remarks></remarks>
    Public Sub DeleteWorkTable(ByVal dAccess As DataAccess)
        ' Clears the T070WrkTblFwdDat rows for this machine and the fixed process_id. That is the
        ' same pair that InsertWorkTable writes, so calling this before a series of inserts leaves
        ' only that series in the table.
        Dim Sql As New StringBuilder
        Dim query As PreparedQuery = Nothing

        Try

            Sql.AppendLine(" DELETE FROM T070WrkTblFwdDat ")
            Sql.AppendLine(" WHERE   1=1                  ")

            Sql.AppendLine(" and machine_id =" + SqlHelper.GetSqlCharForString(SystemContext.MachineId))
            ' This process_id literal must match the one in InsertWorkTable exactly, or this
            ' delete would miss the rows inserted there.
            Sql.AppendLine(" and process_id =" + SqlHelper.GetSqlCharForString("420107M11P01V01"))

            '実行用クエリの生成
            query = dAccess.CreatePreparedQuery(Sql.ToString())
            query.ExecuteNoQuery()


        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "InsertWorkTable"

    ''' <summary>
    ''' Adds one work-table row, with long_seq in value01 and seq in sort_seq, under this machine
    ''' and the fixed process_id. No duplicate check is made here, so inserting the same seq twice
    ''' is left to the table to accept or reject.
    ''' </summary>
    Public Sub InsertWorkTable(ByVal long_seq As String, ByVal seq As Integer, ByVal dAccess As DataAccess)
        Dim Sql As New StringBuilder
        Dim query As PreparedQuery = Nothing

        Try
            Sql.AppendLine(" INSERT INTO T070WrkTblFwdDat ")
            Sql.AppendLine(" (                            ")

            Sql.AppendLine(" machine_id                   ")
            Sql.AppendLine(",process_id                   ")
            Sql.AppendLine(",sort_seq                     ")
            Sql.AppendLine(",value01                      ")
            Sql.AppendLine(" ) VALUES (                   ")

            ' The values follow the order of the column list above: machine_id, process_id,
            ' sort_seq and value01.
            Sql.AppendLine(SqlHelper.GetSqlCharForString(SystemContext.MachineId))
            Sql.AppendLine("," + SqlHelper.GetSqlCharForString("420107M11P01V01"))
            Sql.AppendLine("," + SqlHelper.GetSqlCharForString(seq))
            Sql.AppendLine("," + SqlHelper.GetSqlCharForString(long_seq))
            Sql.AppendLine(" )                            ")

            '実行用クエリの生成
            query = dAccess.CreatePreparedQuery(Sql.ToString())
            query.ExecuteNoQuery()


        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "得意先マスタを更新する"
    ''' <summary>
    ''' 得意先マスタを更新する
    ''' </summary>
    ''' <param name="dAccess">データアクセス</param>
    ''' <returns>更新結果FLG</returns>
    ''' <remarks></remarks>
    Public Function UpdateData(ByVal dAccess As DataAccess, ByVal dt As DataTable, ByVal kokyaku_long_seq As String) As Boolean
        ' Only dt.Rows(0) is written. An empty dt throws IndexOutOfRangeException, and dt must
        ' contain every column named below. The function returns True once the statement runs and
        ' otherwise exits by exception, so it does not return False.
        UpdateData = False
        Dim Sql As New StringBuilder
        Dim query As PreparedQuery = Nothing
        Dim _row As DataRow
        _row = dt.Rows(0)
        Sql.AppendLine("UPDATE T070CliMst ")
        Sql.AppendLine("SET ")
        ' Each listed column is overwritten from the row, whether or not its value changed.
        Sql.AppendLine(" kokyaku_goirai_sbt    =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_goirai_sbt")))
        Sql.AppendLine(",kokyaku_otodoke_sbt   =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_otodoke_sbt")))
        Sql.AppendLine(",kokyaku_syuka_sbt     =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_syuka_sbt")))
        Sql.AppendLine(",kokyaku1_nm           =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku1_nm")))
        Sql.AppendLine(",kokyaku2_nm           =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku2_nm")))
        Sql.AppendLine(",kokyakukana1_kn       =" + SqlHelper.GetSqlCharForString(_row.Item("kokyakukana1_kn")))
        Sql.AppendLine(",kokyakukana2_kn       =" + SqlHelper.GetSqlCharForString(_row.Item("kokyakukana2_kn")))
        Sql.AppendLine(",keisho_kbn            =" + SqlHelper.GetSqlCharForString(_row.Item("keisho_kbn")))
        Sql.AppendLine(",kokyaku_adr1          =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_adr1")))
        Sql.AppendLine(",kokyaku_adr2          =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_adr2")))
        Sql.AppendLine(",kokyaku_adr3          =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_adr3")))
        Sql.AppendLine(",kokyaku_tel           =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_tel")))
        Sql.AppendLine(",kokyaku_zip           =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_zip")))
        Sql.AppendLine(",kokyaku_intel         =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_intel")))
        Sql.AppendLine(",kokyaku_fax           =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_fax")))
        Sql.AppendLine(",kokyaku_jis           =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_jis")))
        Sql.AppendLine(",kiji1                 =" + SqlHelper.GetSqlCharForString(_row.Item("kiji1")))
        Sql.AppendLine(",kiji2                 =" + SqlHelper.GetSqlCharForString(_row.Item("kiji2")))
        Sql.AppendLine(",yubin_sbt             =" + SqlHelper.GetSqlCharForString(_row.Item("yubin_sbt")))
        Sql.AppendLine(",horei_sbt             =" + SqlHelper.GetSqlCharForString(_row.Item("horei_sbt")))
        Sql.AppendLine(",motochaku_sbt         =" + SqlHelper.GetSqlCharForString(_row.Item("motochaku_sbt")))
        Sql.AppendLine(",daibiki_sbt           =" + SqlHelper.GetSqlCharForString(_row.Item("daibiki_sbt")))
        Sql.AppendLine(",print_no              =" + SqlHelper.GetSqlCharForString(_row.Item("print_no")))
        Sql.AppendLine(",mail1_adr             =" + SqlHelper.GetSqlCharForString(_row.Item("mail1_adr")))
        Sql.AppendLine(",mail1_sbt             =" + SqlHelper.GetSqlCharForString(_row.Item("mail1_sbt")))
        Sql.AppendLine(",mail2_adr             =" + SqlHelper.GetSqlCharForString(_row.Item("mail2_adr")))
        Sql.AppendLine(",mail2_sbt             =" + SqlHelper.GetSqlCharForString(_row.Item("mail2_sbt")))
        Sql.AppendLine(",kokyaku_key_cd        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_key_cd")))
        Sql.AppendLine(",todokehagaki_kbn      =" + SqlHelper.GetSqlCharForString(_row.Item("todokehagaki_kbn")))
        Sql.AppendLine(",todokemail_kbn        =" + SqlHelper.GetSqlCharForString(_row.Item("todokemail_kbn")))
        Sql.AppendLine(",haitatsumail_kbn      =" + SqlHelper.GetSqlCharForString(_row.Item("haitatsumail_kbn")))
        Sql.AppendLine(",saihaitatsumail_kbn   =" + SqlHelper.GetSqlCharForString(_row.Item("saihaitatsumail_kbn")))
        Sql.AppendLine(",niokurishiji_kbn      =" + SqlHelper.GetSqlCharForString(_row.Item("niokurishiji_kbn")))
        Sql.AppendLine(",haitatsujikan_kbn     =" + SqlHelper.GetSqlCharForString(_row.Item("haitatsujikan_kbn")))
        Sql.AppendLine(",syukajikan_kbn        =" + SqlHelper.GetSqlCharForString(_row.Item("syukajikan_kbn")))
        Sql.AppendLine(",haitatsudome_kbn      =" + SqlHelper.GetSqlCharForString(_row.Item("haitatsudome_kbn")))
        Sql.AppendLine(",kyokudome_kbn         =" + SqlHelper.GetSqlCharForString(_row.Item("kyokudome_kbn")))
        Sql.AppendLine(",saki_com_member_id    =" + SqlHelper.GetSqlCharForString(_row.Item("saki_com_member_id")))
        Sql.AppendLine(",saki_com_pc_id        =" + SqlHelper.GetSqlCharForString(_row.Item("saki_com_pc_id")))
        Sql.AppendLine(",saki_login_user_id    =" + SqlHelper.GetSqlCharForString(_row.Item("saki_login_user_id")))
        Sql.AppendLine(",kokyaku_biko01        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko01")))
        Sql.AppendLine(",kokyaku_biko02        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko02")))
        Sql.AppendLine(",kokyaku_biko03        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko03")))
        Sql.AppendLine(",kokyaku_biko04        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko04")))
        Sql.AppendLine(",kokyaku_biko05        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko05")))
        Sql.AppendLine(",kokyaku_biko06        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko06")))
        Sql.AppendLine(",kokyaku_biko07        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko07")))
        Sql.AppendLine(",kokyaku_biko08        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko08")))
        Sql.AppendLine(",kokyaku_biko09        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko09")))
        Sql.AppendLine(",kokyaku_biko10        =" + SqlHelper.GetSqlCharForString(_row.Item("kokyaku_biko10")))
        ' del_kbn is forced to '0', so saving a logically deleted customer also restores it.
        Sql.AppendLine(",del_kbn               = '0'                 ")
        If SystemContext.CommonCust = CommonCustomer.Common Then
            ' The updater group follows the same rule as the scope: a single space in Common mode
            ' and the login group otherwise. The login user id is recorded in both modes.
            Sql.AppendLine(",koshin_login_group_id =" + SqlHelper.GetSqlCharForString(Space(1)))
            Sql.AppendLine(",koshin_login_user_id  =" + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            Sql.AppendLine(",koshin_login_group_id =" + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
            Sql.AppendLine(",koshin_login_user_id  =" + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        End If
        ' koshin_ymd takes the expression from SqlHelper.ConvertSqlDate. toroku_ymd and the scope
        ' columns are left untouched.
        Sql.AppendLine(",koshin_ymd            = " + SqlHelper.ConvertSqlDate() + " ")
        Sql.AppendLine(" WHERE 1 = 1             ")
        ' This WHERE clause has the same scope as GetKokyakuData, so a row returned there, under
        ' the same SystemContext, is matched here by its kokyaku_long_seq.
        Sql.AppendLine(" AND com_member_id  =" + SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        Sql.AppendLine(" AND com_pc_id      =" + SqlHelper.GetSqlCharForString(SystemContext.ComPcID))

        If SystemContext.CommonCust = CommonCustomer.Common Then
            Sql.AppendLine(" AND login_group_id = " + SqlHelper.GetSqlCharForString(Space(1)))
            Sql.AppendLine(" AND login_user_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            Sql.AppendLine(" AND login_group_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If
        Sql.AppendLine(" AND kokyaku_long_seq  =" + SqlHelper.GetSqlCharForString(kokyaku_long_seq))

        Try
                '実行用クエリの生成
                query = dAccess.CreatePreparedQuery(Sql.ToString())
                query.ExecuteNoQuery()
                ' Returning inside Try still runs Finally, so the query is disposed.
                Return True

        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If

        End Try

    End Function
#End Region


#Region "調査得意先キーCDの登録チェック"
    Public Function ChkKokyaku_key_cd(ByVal kokyaku_goirai_sbt As String _
                                    , ByVal kokyaku_otodoke_sbt As String _
                                    , ByVal kokyaku_syuka_sbt As String _
                                    , ByVal key_cd As String _
                                    , ByVal kokyaku_long_seq As String _
                                    ) As Boolean

        ' key_cd is trimmed before the count, so a key_cd of Nothing throws NullReferenceException
        ' here.
        Dim ret As Long = GetSearchKey(key_cd.Trim, kokyaku_goirai_sbt, kokyaku_otodoke_sbt, kokyaku_syuka_sbt, kokyaku_long_seq)

        ' True means no other record in scope uses this key code for any role flagged '1'. For
        ' example, with goirai '1', otodoke '0' and syuka '0', another record with the same key
        ' code and goirai '1' gives a count of 1, so this returns False.
        If ret = 0 Then
            Return True
        End If

        Return False
    End Function

#End Region

#Region "検索得意先キーCDの取得"
    ''' <summary>
    ''' Counts the other customers in the current scope that have the given key code and share at
    ''' least one role whose flag is '1' here.
    ''' </summary>
    Public Function GetSearchKey(ByVal kokyaku_key_cd As String, ByVal kokyaku_goirai_sbt As String _
                            , ByVal kokyaku_otodoke_sbt As String _
                            , ByVal kokyaku_syuka_sbt As String _
                            , ByVal kokyaku_long_seq As String _
                            ) As Long
        Dim sql As New StringBuilder
        Dim query As PreparedQuery = Nothing
        Dim Return_Value As New DataTable
        Dim RecordCnt As Long = 0

        sql.AppendLine("SELECT COUNT(1) ")
        sql.AppendLine("FROM T070CliMst")
        sql.AppendLine("WHERE 1= 1")
        sql.AppendLine("AND com_member_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        sql.AppendLine("AND com_pc_id = " + SqlHelper.GetSqlCharForString(SystemContext.ComPcID))

        If SystemContext.CommonCust = CommonCustomer.Common Then
            sql.AppendLine(" AND login_group_id = " + SqlHelper.GetSqlCharForString(Space(1)))
            sql.AppendLine(" AND login_user_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            sql.AppendLine(" AND login_group_id = " + SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If

        sql.AppendLine("AND kokyaku_key_cd = " + SqlHelper.GetSqlCharForString(kokyaku_key_cd))
        ' This excludes the record being edited, so keeping its own key code is not a clash. For a
        ' record not yet stored, a seq found in no row leaves every match counted.
        sql.AppendLine("AND kokyaku_long_seq <> " + SqlHelper.GetSqlCharForString(kokyaku_long_seq))
        sql.AppendLine("AND(")
        ' '1<>1' is false, so each flag can add an OR term to it. When no flag is '1', the group
        ' stays false and the count is 0, so three flags of '0' always pass the check.
        sql.AppendLine(" 1<>1 ")
        If kokyaku_goirai_sbt = "1" Then
            sql.AppendLine("OR kokyaku_goirai_sbt = " + SqlHelper.GetSqlCharForString(kokyaku_goirai_sbt))
        End If
        If kokyaku_otodoke_sbt = "1" Then
            sql.AppendLine("OR kokyaku_otodoke_sbt = " + SqlHelper.GetSqlCharForString(kokyaku_otodoke_sbt))
        End If
        If kokyaku_syuka_sbt = "1" Then
            sql.AppendLine("OR kokyaku_syuka_sbt = " + SqlHelper.GetSqlCharForString(kokyaku_syuka_sbt))
        End If
        sql.AppendLine(")")
        Try
            ''実行用クエリの生成
            query = DataAccess.GetInstance.CreatePreparedQuery(sql.ToString())
            query.Fill(Return_Value)
            ' COUNT returns a single row; ReplaceNullValueAsLong turns a NULL cell into 0.
            RecordCnt = Core.ReplaceNullValueAsLong(Return_Value.Rows(0)(0), 0)

        Catch ex As Exception
            Throw ex
        Finally
            'クエリの破棄
            If Not query Is Nothing Then
                query.Dispose()
            End If
        End Try


        ' The raw count is returned, and ChkKokyaku_key_cd only distinguishes zero from nonzero.
        Return RecordCnt

    End Function
#End Region

#Region "帳票ドロップダウン用データ取得"
    ''' <summary>
    ''' 帳票ドロップダウン用データ取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectPrintItemsForGrid(ByVal argStartMode As Integer) As DropDownItems
        ' Builds drop-down items from T070PrtLblCnfMst, left-joined to T070DefLdgShtMst on
        ' comprint_no, so a layout with no report row still appears.
        Dim DropItems As New DropDownItems
        Dim sql As New StringBuilder

        Try
            sql.Append("select ")
            sql.Append("  rtrim(label.comprint_no) as comprint_no")
            sql.Append(", label.comprint_eda_no")
            sql.Append(", left(rep.report_type_nm,1000) as report_type_nm ")
            sql.Append(" from ")
            sql.Append(" T070PrtLblCnfMst label ")
            sql.Append(" left join T070DefLdgShtMst rep on (label.comprint_no = rep.comprint_no)")
            sql.Append(" where ")
            ' Today's date as yyyyMMdd must lie between RcdAplSttYmd and RcdAplTmtYmd. When
            ' SysInfo.SQLType is 1 the BETWEEN text is written directly; otherwise
            ' SqlHelper.ConvertSqlBetween supplies the range expression.
            If SystemContext.SysInfo.SQLType = 1 Then
                sql.AppendLine(SqlHelper.GetSqlCharForString(DateTime.Now.ToString("yyyyMMdd")) & " between label.RcdAplSttYmd and label.RcdAplTmtYmd ")
            Else
                sql.Append(SqlHelper.GetSqlCharForString(DateTime.Now.ToString("yyyyMMdd")) & SqlHelper.ConvertSqlBetween("label.RcdAplSttYmd", "label.RcdAplTmtYmd"))
            End If
            ' argStartMode 2 limits the list to the single layout 'SHITENRENKEI'. Any other mode
            ' lists every layout whose use_kbn is '1'.
            If argStartMode = 2 Then
                sql.Append(" and label.comprint_no = 'SHITENRENKEI'")
            Else
                sql.Append(" and label.use_kbn = '1'")
            End If

            ' GROUP BY on all three selected expressions removes duplicate rows that the join can
            ' produce. The left(...,1000) expression must appear here exactly as in the SELECT, or
            ' the query is rejected.
            sql.Append(" group by ")
            sql.Append("  label.comprint_no")
            sql.Append(", label.comprint_eda_no")
            sql.Append(",  left(rep.report_type_nm,1000) ")
            sql.Append(" order by ")
            sql.Append("label.comprint_no")
            sql.Append(", label.comprint_eda_no")

            Dim resultDt As New DataTable

            ' Using disposes the query even when Fill throws, taking the place of the Finally
            ' block used elsewhere.
            Using query As PreparedQuery = DataAccess.GetInstance.CreatePreparedQuery(sql.ToString)

                ' Fill's row count gates the loop, so with no rows DropItems comes back empty
                ' rather than Nothing.
                If query.Fill(resultDt) > 0 Then
                    For Each dr As DataRow In resultDt.Rows
                        Dim comprint_no As String = dr.Item("comprint_no").ToString
                        ' comprint_no is already right-trimmed in SQL, and report_type_nm is
                        ' trimmed here. A NULL name from the left join becomes empty text.
                        Dim report_type_nm As String = dr.Item("report_type_nm").ToString.Trim
                        DropItems.Add(comprint_no, report_type_nm)
                    Next
                End If
            End Using

        Catch ex As Exception
            Throw ex
        End Try

        Return DropItems
    End Function
    ''' <summary>
    ''' Turns the drop-down items into a dictionary that maps each item's Value to its Text.
    ''' Dictionary.Add throws ArgumentException if two items share a Value. Two rows with the same
    ''' comprint_no but different comprint_eda_no pass the same first argument to DropItems.Add.
    ''' </summary>
    Public Function SelectPrintNoDropDownItemsForGrid(ByVal argStartMode As Integer) As Dictionary(Of String, String)
        Dim resultDic As New Dictionary(Of String, String)
        Dim dropdownItem As DropDownItems = SelectPrintItemsForGrid(argStartMode)

        For Each item As DropDownItem In dropdownItem.GetCollection
            resultDic.Add(item.Value, item.Text)
        Next

        Return resultDic
    End Function

#End Region

End Class
