Namespace Utility
    Public NotInheritable Class MessageManger
        ''' <summary>The text of the message, its {0}, {1}, … filled from args; the code where none is kept.</summary>
        Public Shared Function GetMessage(ByVal code As String, ByVal ParamArray args() As String) As String
            Dim table As DataTable = DBHelper.Fill("SELECT msg_txt FROM T070MsgMst WHERE msg_cd = @p0", code)
            If table.Rows.Count = 0 Then
                Return code
            End If
            Return String.Format(table.Rows(0)("msg_txt").ToString(), CType(args, Object()))
        End Function
    End Class
End Namespace
