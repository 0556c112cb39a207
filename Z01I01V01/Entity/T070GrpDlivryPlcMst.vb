Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.TypeDef
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>お届け先グループマスタ: a row a customer in a delivery group.</summary>
    Public Class T070GrpDlivryPlcMst
        ''' <summary>The name of the login's live group with the code, or "".</summary>
        Public Function GetTodokeGroupNameByCode(ByVal todoke_group_cd As String) As String
            ' Only live rows (del_kbn '0') of the login's member and PC match, with the exact
            ' group code.
            Dim sql As String = "SELECT todoke_group_nm FROM T070GrpDlivryPlcMst WHERE del_kbn = '0'" _
                & " AND com_member_id = @p0 AND com_pc_id = @p1 AND login_group_id = @p2 AND todoke_group_cd = @p3"
            Dim table As DataTable
            ' For a common-customer login, rows are keyed by user with a single space as group,
            ' the same Space(1) that SystemContext.Initialize gives a login without a group;
            ' otherwise they are keyed by the login's group for any user.
            If SystemContext.CommonCust = CommonCustomer.Common Then
                table = DBHelper.Fill(sql & " AND login_user_id = @p4", SystemContext.ComMemberID, SystemContext.ComPcID, Space(1), todoke_group_cd, SystemContext.LoginUserID)
            Else
                table = DBHelper.Fill(sql, SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginGroupID, todoke_group_cd)
            End If
            ' No row gives ""; with several rows the first returned wins, since the query has no
            ' ORDER BY.
            Return If(table.Rows.Count = 0, String.Empty, table.Rows(0)("todoke_group_nm").ToString())
        End Function

        ''' <summary>Inserts the first count rows of dt as live rows, stamped as registered now by the login.</summary>
        Public Sub InsertDetailData(ByVal dAccess As DataAccess, ByVal dt As DataTable, ByVal count As Integer)
            ' count must not exceed dt.Rows.Count, or dt.Rows(i) throws; a count of 0 inserts
            ' nothing.
            For i As Integer = 0 To count - 1
                Dim row As DataRow = dt.Rows(i)
                ' Each row runs as its own INSERT. Keys and names come from the row, del_kbn is
                ' always '0', and the registration stamp is the SystemContext login plus the
                ' database's CURRENT_TIMESTAMP.
                DBHelper.Execute(dAccess, "INSERT INTO T070GrpDlivryPlcMst (com_member_id, com_pc_id, login_group_id, login_user_id" _
                    & ", todoke_group_cd, todoke_group_nm, kokyaku_long_cd, del_kbn, toroku_login_group_id, toroku_login_user_id, toroku_ymd)" _
                    & " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, '0', @p7, @p8, CURRENT_TIMESTAMP)",
                    row("com_member_id"), row("com_pc_id"), row("login_group_id"), row("login_user_id"),
                    row("todoke_group_cd"), row("todoke_group_nm"), row("kokyaku_long_cd"), SystemContext.LoginGroupID, SystemContext.LoginUserID)
            Next
        End Sub
    End Class
End Namespace
