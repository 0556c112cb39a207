' Reads and updates delivery-place group master rows, always limited to the current member, PC and
' login scope. In that scope, common-customer mode matches a single-space login group plus the
' current login user, and otherwise it matches the current login group. GetTodokeGroupList opens
' its query through the shared DataAccess instance. IsGroupExist and UpdateGroup run on the
' DataAccess the caller passes, so both can share one caller-held connection. UpdateGroup uses the
' same row filter as IsGroupExist but changes only the update-audit columns.
Imports System.Text
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Entity
Imports jp.pelrora.LabelPrintClient.Z01I01V01.DS
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Dao
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Const
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Business
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Win
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls
Imports jp.pelrora.LabelPrintClient.Z01I01V01
Imports jp.pelrora.LabelPrintClient.M11P01V01
Imports jp.pelrora.LabelPrintClient.H02P01V01
Imports jp.pelrora.LabelPrintClient.Z01T01V02.Entity
Imports Byd.Connection

Public Class TodokeGroupDataAccess
    Inherits T070GrpDlivryPlcMst
    ''' <summary>
    ''' Returns the distinct code and name pairs of non-deleted groups visible in the current scope.
    ''' DISTINCT is needed because one group appears once per customer row.
    ''' </summary>
    Public Function GetTodokeGroupList() As DataTable

        Dim dtReturn As DataTable = New DataTable
        '配達顧客配達場所グループマスタ
        Dim preQuery As PreparedQuery = Nothing
        Dim sbSqlDg As StringBuilder = New StringBuilder()
        sbSqlDg.Append(" SELECT  DISTINCT                                                ")
        sbSqlDg.Append(" T070GrpDlivryPlcMst.todoke_group_cd as [todoke_group_cd]        ")
        sbSqlDg.Append(",T070GrpDlivryPlcMst.todoke_group_nm as [todoke_group_nm]        ")
        sbSqlDg.Append(" FROM T070GrpDlivryPlcMst                                        ")
        ' WHERE 1=1 lets every later condition begin with AND, whichever branch below adds it.
        sbSqlDg.Append(" WHERE 1=1                                                       ")
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.del_kbn = '0'                           ")
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.com_member_id = " & SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.com_pc_id = " & SqlHelper.GetSqlCharForString(SystemContext.ComPcID))
        ' Scope choice: a common-customer context filters by a blank group plus its own user id,
        ' so each user sees only their own common groups. Any other context sees every row of its
        ' login group regardless of user.
        If SystemContext.CommonCust = CommonCustomer.Common Then
            ' String.Empty.PadRight(1) is " ", one space, which is the same value that UpdateGroup
            ' writes through Space(1).
            sbSqlDg.AppendLine(" AND T070GrpDlivryPlcMst.login_group_id = " & SqlHelper.GetSqlCharForString(String.Empty.PadRight(1)))
            sbSqlDg.AppendLine(" AND T070GrpDlivryPlcMst.login_user_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            sbSqlDg.AppendLine(" AND T070GrpDlivryPlcMst.login_group_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If
        Try
            preQuery = DataAccess.GetInstance().CreatePreparedQuery(sbSqlDg.ToString())
            preQuery.Fill(dtReturn)
        Catch ex As Exception
            Throw ex
        Finally
            ' The query is disposed in Finally whether Fill succeeds or throws, and any exception
            ' still reaches the caller.
            If preQuery IsNot Nothing Then
                preQuery.Dispose()
            End If
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Counts non-deleted rows in the current scope that match all three of group code, group name
    ''' and long customer code.
    ''' </summary>
    Public Function IsGroupExist(ByVal dAccess As DataAccess, ByVal todoke_group_cd As String, ByVal todoke_group_nm As String, kokyaku_long_cd As String) As Boolean

        Dim row As DataRow = Nothing

        Dim preQuery As PreparedQuery = Nothing
        Dim sbSqlDg As StringBuilder = New StringBuilder()
        sbSqlDg.Append(" SELECT  COUNT(1) as [cnt]                                       ")
        sbSqlDg.Append(" FROM T070GrpDlivryPlcMst                                        ")
        sbSqlDg.Append(" WHERE 1=1                                                       ")
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.del_kbn = '0'                           ")
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.com_member_id = " & SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.com_pc_id = " & SqlHelper.GetSqlCharForString(SystemContext.ComPcID))
        If SystemContext.CommonCust = CommonCustomer.Common Then
            sbSqlDg.Append(" AND T070GrpDlivryPlcMst.login_group_id = " & SqlHelper.GetSqlCharForString(String.Empty.PadRight(1)))
            sbSqlDg.Append(" AND T070GrpDlivryPlcMst.login_user_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        Else
            sbSqlDg.Append(" AND T070GrpDlivryPlcMst.login_group_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        End If

        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.todoke_group_cd = " & SqlHelper.GetSqlCharForString(todoke_group_cd))
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.todoke_group_nm = " & SqlHelper.GetSqlCharForString(todoke_group_nm))
        ' All three values must match exactly, so a row with the same group code but a different
        ' name counts as absent.
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.kokyaku_long_cd = " & SqlHelper.GetSqlCharForString(kokyaku_long_cd))

        Try
            preQuery = dAccess.CreatePreparedQuery(sbSqlDg.ToString())
            row = preQuery.GetFirstRow()
            ' Returns False for no row or a zero count. Any count of one or more gives True, so
            ' two matching rows still give True.
            If (row Is Nothing OrElse DBHelper.GetInt(row("cnt")) = 0) Then
                Return False
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If preQuery IsNot Nothing Then
                preQuery.Dispose()
            End If
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Stamps the updating login group, user and SqlHelper.ConvertSqlDate value onto the rows that
    ''' IsGroupExist would count for the same arguments. No other column is changed.
    ''' </summary>
    Public Sub UpdateGroup(ByVal dAccess As DataAccess, ByVal todoke_group_cd As String, ByVal todoke_group_nm As String, kokyaku_long_cd As String)
        Dim preQuery As PreparedQuery = Nothing
        Dim sbSqlDg As StringBuilder = New StringBuilder()
        sbSqlDg.Append(" UPDATE  T070GrpDlivryPlcMst                                     ")
        sbSqlDg.Append(" SET                                                             ")
        ' The stamp always uses LoginGroupID, even in common-customer mode, where the filter below
        ' matches a single space instead.
        sbSqlDg.Append(" koshin_login_group_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginGroupID))
        sbSqlDg.Append(",koshin_login_user_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        sbSqlDg.Append(",koshin_ymd = " & SqlHelper.ConvertSqlDate())
        sbSqlDg.Append(" WHERE 1=1                                                       ")
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.del_kbn = '0'                           ")
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.com_member_id = " & SqlHelper.GetSqlCharForString(SystemContext.ComMemberID))
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.com_pc_id = " & SqlHelper.GetSqlCharForString(SystemContext.ComPcID))
        ' The same scope as the two queries above.
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.login_group_id = " & SqlHelper.GetSqlCharForString(If(SystemContext.CommonCust = CommonCustomer.Common, Space(1), SystemContext.LoginGroupID)))
        ' Only common-customer mode narrows the update to the current user. Otherwise, matching
        ' rows of every user in the login group are stamped.
        If SystemContext.CommonCust = CommonCustomer.Common Then
            sbSqlDg.Append(" AND T070GrpDlivryPlcMst.login_user_id = " & SqlHelper.GetSqlCharForString(SystemContext.LoginUserID))
        End If

        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.todoke_group_cd = " & SqlHelper.GetSqlCharForString(todoke_group_cd))
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.todoke_group_nm = " & SqlHelper.GetSqlCharForString(todoke_group_nm))
        sbSqlDg.Append(" AND T070GrpDlivryPlcMst.kokyaku_long_cd = " & SqlHelper.GetSqlCharForString(kokyaku_long_cd))

        Try
            preQuery = dAccess.CreatePreparedQuery(sbSqlDg.ToString())
            ' The affected-row count is not read, so an update that matches nothing finishes
            ' without error.
            preQuery.ExecuteNoQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If preQuery IsNot Nothing Then
                preQuery.Dispose()
            End If
        End Try

    End Sub
End Class
