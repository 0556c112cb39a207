' Stand-in for the Byd.Connection data-access library and for the SQL Server database behind it.
' It runs the program's SQL on one SQLite file through Mono.Data.Sqlite, reading outside string
' literals the SQL Server forms that SQLite writes otherwise: string + and left(x, n).
Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' The one connection to the database file named by the DbFile setting. A missing file is made
''' from the scripts that the DbScripts setting lists.
''' </summary>
Public Class DataAccess
    Private Shared _instance As DataAccess
    Private ReadOnly _connection As SqliteConnection
    Private _transaction As SqliteTransaction

    Private Sub New()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim file As String = Path.Combine(folder, ConfigurationManager.AppSettings("DbFile"))
        Dim isNew As Boolean = Not IO.File.Exists(file)
        _connection = New SqliteConnection("Data Source=" & file)
        _connection.Open()
        If isNew Then
            For Each script As String In ConfigurationManager.AppSettings("DbScripts").Split(";"c)
                Using command As New SqliteCommand(IO.File.ReadAllText(Path.Combine(folder, script)), _connection)
                    command.ExecuteNonQuery()
                End Using
            Next
        End If
    End Sub

    Public Shared Function GetInstance() As DataAccess
        If _instance Is Nothing Then
            _instance = New DataAccess()
        End If
        Return _instance
    End Function

    Public Function CreatePreparedQuery(ByVal sql As String) As PreparedQuery
        Return New PreparedQuery(New SqliteCommand(ToSqlite(sql), _connection, _transaction))
    End Function

    Public Sub BeginTransaction()
        _transaction = _connection.BeginTransaction()
    End Sub

    Public Sub Commit()
        _transaction.Commit()
        _transaction = Nothing
    End Sub

    Public Sub Rollback()
        If _transaction IsNot Nothing Then
            _transaction.Rollback()
            _transaction = Nothing
        End If
    End Sub

    Private Shared Function ToSqlite(ByVal sql As String) As String
        ' The even pieces lie outside string literals; a doubled quote leaves an empty piece.
        Dim pieces As String() = sql.Split("'"c)
        For i As Integer = 0 To pieces.Length - 1 Step 2
            pieces(i) = Regex.Replace(pieces(i).Replace("+", "||"), "\bleft\s*\(([^,()]+),", "substr($1, 1,", RegexOptions.IgnoreCase)
        Next
        Return String.Join("'", pieces)
    End Function
End Class

''' <summary>
''' One statement. New SQL passes its values with AddParameter, as @name in the text.
''' </summary>
Public Class PreparedQuery
    Implements IDisposable
    Private ReadOnly _command As SqliteCommand

    Friend Sub New(ByVal command As SqliteCommand)
        _command = command
    End Sub

    Public Sub AddParameter(ByVal name As String, ByVal value As Object)
        _command.Parameters.AddWithValue(name, If(value, DBNull.Value))
    End Sub

    Public Function Fill(ByVal table As DataTable) As Integer
        Return New SqliteDataAdapter(_command).Fill(table)
    End Function

    Public Function ExecuteNoQuery() As Integer
        Return _command.ExecuteNonQuery()
    End Function

    Public Function GetFirstRow() As DataRow
        Dim table As New DataTable
        If Fill(table) = 0 Then
            Return Nothing
        End If
        Return table.Rows(0)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _command.Dispose()
    End Sub
End Class
