Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>ユーザーマスタ: a row a login user.</summary>
    Public NotInheritable Class T070UsrLinMst
        ''' <summary>The login's row, or Nothing.</summary>
        Public Shared Function FindByPrimaryKey() As DataRow
            ' The key is the login held in SystemContext, so this needs SystemContext.Initialize
            ' to have run.
            Dim table As DataTable = DBHelper.Fill("SELECT * FROM T070UsrLinMst WHERE com_member_id = @p0 AND com_pc_id = @p1 AND login_user_id = @p2",
                SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID)
            ' Nothing when no row matches, else the first row.
            Return If(table.Rows.Count = 0, Nothing, table.Rows(0))
        End Function
    End Class
End Namespace
