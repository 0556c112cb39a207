Namespace Utility
    Public NotInheritable Class DBHelper
        Public Shared Function GetString(ByVal value As Object) As String
            Return Core.ReplaceNullValueAsString(value, String.Empty)
        End Function

        ''' <summary>
        ''' Goes through ReplaceNullValueAsLong, so Nothing or DBNull gives 0, and a value outside
        ''' the Integer range throws an OverflowException at CInt.
        ''' </summary>
        Public Shared Function GetInt(ByVal value As Object) As Integer
            Return CInt(Core.ReplaceNullValueAsLong(value, 0))
        End Function

        ''' <summary>Runs a query whose values stand in it as @p0, @p1, ….</summary>
        Public Shared Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' Fill always uses the shared instance from DataAccess.GetInstance, while Execute runs
            ' on whatever DataAccess the caller passes in.
            Using query As PreparedQuery = Prepare(DataAccess.GetInstance(), sql, values)
                query.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>Runs a statement whose values stand in it as @p0, @p1, ….</summary>
        Public Shared Function Execute(ByVal dAccess As DataAccess, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            ' Returning inside Using still disposes the query once ExecuteNoQuery has given its
            ' count.
            Using query As PreparedQuery = Prepare(dAccess, sql, values)
                Return query.ExecuteNoQuery()
            End Using
        End Function

        Private Shared Function Prepare(ByVal dAccess As DataAccess, ByVal sql As String, ByVal values() As Object) As PreparedQuery
            Dim query As PreparedQuery = dAccess.CreatePreparedQuery(sql)
            ' Names follow position: Fill(sql, "A", 5) binds @p0 to "A" and @p1 to 5. With no
            ' values the array is empty and the loop adds nothing.
            For i As Integer = 0 To values.Length - 1
                query.AddParameter("@p" & i, values(i))
            Next
            Return query
        End Function
    End Class
End Namespace
