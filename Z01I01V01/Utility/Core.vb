Namespace Utility
    Public NotInheritable Class Core
        ''' <summary>The value as text, or defaultValue where it is Nothing or DBNull.</summary>
        Public Shared Function ReplaceNullValueAsString(ByVal value As Object, ByVal defaultValue As String) As String
            If value Is Nothing OrElse IsDBNull(value) Then
                Return defaultValue
            End If
            Return value.ToString()
        End Function

        ''' <summary>The value as a number, or defaultValue where it is Nothing or DBNull.</summary>
        Public Shared Function ReplaceNullValueAsLong(ByVal value As Object, ByVal defaultValue As Long) As Long
            If value Is Nothing OrElse IsDBNull(value) Then
                Return defaultValue
            End If
            Return CLng(value)
        End Function
    End Class
End Namespace
