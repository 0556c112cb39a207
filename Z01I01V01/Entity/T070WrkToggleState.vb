Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>The open or closed state of a form's toggles, per login.</summary>
    Public NotInheritable Class T070WrkToggleState
        Private Const KEY As String = " WHERE com_member_id = @p0 AND com_pc_id = @p1 AND login_user_id = @p2 AND form_id = @p3 AND control_id = @p4"

        ''' <summary>True where the toggle was left open, or has never been saved.</summary>
        Public Shared Function GetToggleState(ByVal formId As String, ByVal controlId As String) As Boolean
            Dim table As DataTable = DBHelper.Fill("SELECT toggle_state FROM T070WrkToggleState" & KEY,
                SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID, formId, controlId)
            ' With no row the result is True, so a toggle starts open; any toggle_state other than
            ' "1" reads as closed.
            Return table.Rows.Count = 0 OrElse table.Rows(0)("toggle_state").ToString() = "1"
        End Function

        Public Shared Sub SaveToggleState(ByVal formId As String, ByVal controlId As String, ByVal isOpen As Boolean)
            Dim dAccess As DataAccess = DataAccess.GetInstance()
            ' Deleting before inserting leaves a single row for the key, however many were there
            ' before.
            DBHelper.Execute(dAccess, "DELETE FROM T070WrkToggleState" & KEY,
                SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID, formId, controlId)
            ' isOpen is stored as "1" or "0", the values GetToggleState compares against.
            DBHelper.Execute(dAccess, "INSERT INTO T070WrkToggleState (com_member_id, com_pc_id, login_user_id, form_id, control_id, toggle_state) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID, formId, controlId, If(isOpen, "1", "0"))
        End Sub
    End Class
End Namespace
