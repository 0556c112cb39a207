Imports jp.pelrora.LabelPrintClient.Z01I01V01.Configuration
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Entity
    ''' <summary>
    ''' 会員取扱場所連携: links a login (member, PC, user) to the destination users it issues
    ''' labels for. VALUE_MEMBER is "member,pc,user" of the destination.
    ''' </summary>
    Public NotInheritable Class T070MemberHndlngPlcLnkageDic
        ''' <summary>The destination users linked to the login.</summary>
        Public Shared Function GetMemberUserList() As DataTable
            Return DBHelper.Fill("SELECT saki_com_member_id + ',' + saki_com_pc_id + ',' + saki_login_user_id AS VALUE_MEMBER" _
                & ", saki_com_member_id + '／' + saki_login_user_id AS DISPLAY_MEMBER FROM T070MemberHndlngPlcLnkageDic" _
                & " WHERE com_member_id = @p0 AND com_pc_id = @p1 AND login_user_id = @p2 ORDER BY VALUE_MEMBER",
                SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID)
        End Function

        ''' <summary>Every destination user in the linkage.</summary>
        Public Shared Function GetSakiMemberUserList() As DataTable
            Return DBHelper.Fill("SELECT DISTINCT saki_com_member_id + ',' + saki_com_pc_id + ',' + saki_login_user_id AS VALUE_MEMBER" _
                & " FROM T070MemberHndlngPlcLnkageDic")
        End Function
    End Class
End Namespace
