Namespace Utility
    ''' <summary>Pieces of SQL Server SQL.</summary>
    Public NotInheritable Class SqlHelper
        ''' <summary>The value as a string literal, or NULL where it is Nothing or DBNull.</summary>
        Public Shared Function GetSqlCharForString(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then
                ' The keyword goes in unquoted, so a null value never becomes the text 'NULL'.
                Return "NULL"
            End If
            Return "'" & ConvertSingleQuot(value.ToString()) & "'"
        End Function

        Public Shared Function ConvertSingleQuot(ByVal value As String) As String
            ' Doubling each quote keeps the literal closed: it's becomes it''s, which
            ' GetSqlCharForString then wraps as 'it''s'.
            Return value.Replace("'", "''")
        End Function

        Public Shared Function NvlFunction(ByVal expression As String, ByVal replacement As String) As String
            ' Both arguments are pasted in as SQL text, so a string replacement must already be
            ' quoted, e.g. NvlFunction("nm", "''") gives COALESCE(nm, '').
            Return "COALESCE(" & expression & ", " & replacement & ")"
        End Function

        Public Shared Function ConvertSqlDate() As String
            Return "CURRENT_TIMESTAMP"
        End Function

        Public Shared Function ConvertSqlBetween(ByVal lower As String, ByVal upper As String) As String
            ' The spaces around it let it be joined straight onto a column: ConvertSqlBetween("1",
            ' "5") gives " BETWEEN 1 AND 5 ".
            Return " BETWEEN " & lower & " AND " & upper & " "
        End Function
    End Class
End Namespace
