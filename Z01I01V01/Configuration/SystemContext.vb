Imports System.Configuration

Namespace Configuration
    ''' <summary>
    ''' The login and the system settings. The suite's sign-in is not part of this program: the
    ''' login is read from the program's settings.
    ''' </summary>
    Public NotInheritable Class SystemContext
        Public Shared Property ComMemberID As String
        Public Shared Property ComPcID As String
        Public Shared Property LoginGroupID As String
        Public Shared Property LoginUserID As String
        Public Shared Property CommonCust As Integer
        Public Shared ReadOnly Property MachineId As String = Environment.MachineName
        Public Shared ReadOnly Property SysInfo As New SystemInfo

        ''' <summary>Reads the login; False when the settings name no user.</summary>
        Public Shared Function Initialize() As Boolean
            Dim settings As Specialized.NameValueCollection = ConfigurationManager.AppSettings
            ComMemberID = settings("ComMemberID")
            ComPcID = settings("ComPcID")
            ' A login without a group has a single space as its group.
            LoginGroupID = If(String.IsNullOrEmpty(settings("LoginGroupID")), Space(1), settings("LoginGroupID"))
            LoginUserID = settings("LoginUserID")
            CommonCust = CInt(settings("CommonCust"))
            Return Not String.IsNullOrEmpty(LoginUserID)
        End Function
    End Class

    ''' <summary>The grid's row colours (colour names) and the SQL dialect.</summary>
    Public Class SystemInfo
        Public ReadOnly Property NormalColor As String = ConfigurationManager.AppSettings("NormalColor")
        Public ReadOnly Property GomiColor As String = ConfigurationManager.AppSettings("GomiColor")
        Public ReadOnly Property SQLType As Integer = CInt(ConfigurationManager.AppSettings("SQLType"))
    End Class
End Namespace
