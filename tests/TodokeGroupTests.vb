''' <summary>Job 9: お届け先グループ設定, opened by its function button for the checked customers.</summary>
Public Class TodokeGroupTests
    ''' <summary>
    ''' Seqs of the two customers; 阿部 is already in group G1 before each test and 伊藤 is in none.
    ''' </summary>
    Private ReadOnly abe As String
    Private ReadOnly ito As String

    Public Sub New()
        Db.Reset()
        abe = Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "ア")
        ito = Db.AddCustomer("kokyaku1_nm", "伊藤", "kokyakukana1_kn", "イ")
        ' The row keeps login_group_id as a single space, the key the last test expects even when
        ' the login has a group.
        Db.Run("INSERT INTO T070GrpDlivryPlcMst (com_member_id, com_pc_id, login_group_id, login_user_id, todoke_group_cd, todoke_group_nm, kokyaku_long_cd)" &
               " VALUES (@p0, @p1, ' ', @p2, 'G1', '東京の取引先', @p3)", SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID, abe)
    End Sub

    ''' <summary>
    ''' One string per row, ordered by customer; the last field is 1 where koshin_ymd is set, which
    ''' tells an updated row from a newly added one.
    ''' </summary>
    Private Function Rows() As String()
        Return Db.Query("SELECT todoke_group_cd, todoke_group_nm, kokyaku_long_cd, koshin_ymd IS NOT NULL FROM T070GrpDlivryPlcMst ORDER BY kokyaku_long_cd").Rows _
            .Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub RegistersTheCheckedCustomersInTheGroup()
        Dim shown As New List(Of String)
        Dim wasOpen As Boolean = True
        Using screen As New Screen()
            ' Screen runs this once, when the dialog appears; it records what the dialog shows,
            ' then fills and saves it.
            screen.OnDialog = Sub(form)
                                  Dim dialog As Frm420107M03P01V01_1 = DirectCast(form, Frm420107M03P01V01_1)
                                  shown.AddRange({dialog.lblMemberID.Text, dialog.lblUserNM.Text, dialog.txtGroupCD.Text, dialog.cmbGroupNM.Text})
                                  shown.AddRange(dialog.cmbGroupNM.Items.Cast(Of DataRowView)().Select(Function(r) r("todoke_group_nm").ToString()))
                                  ' G1 exists, so its name stays 東京の取引先 and the typed 別の名前 is not
                                  ' saved.
                                  dialog.txtGroupCD.Text = "G1"
                                  dialog.cmbGroupNM.Text = "別の名前"
                                  dialog.btnUpdate.PerformClick()
                                  wasOpen = dialog.Visible
                              End Sub
            screen.Check(1, 2)
            screen.Button("お届け先グループ設定").PerformClick()
            ' The dialog shows the login's member and user ids, an empty code and name, and the
            ' existing group names as choices.
            Assert.Equal({"会員ID：" & SystemContext.ComMemberID, "ユーザー：" & SystemContext.LoginUserID, "", "", "東京の取引先"}, shown)
            Assert.Equal({"情報|お届けグループを登録しました。"}, screen.Messages)
            Assert.False(wasOpen)
        End Using
        ' 阿部's row is updated and gets koshin_ymd, while 伊藤 joins G1 as a new row.
        Assert.Equal({"G1,東京の取引先," & abe & ",1", "G1,東京の取引先," & ito & ",0"}, Rows())
    End Sub

    <Fact>
    Public Sub ChecksTheFieldsRollsBackAFailureAndCancels()
        ' The trigger rejects any insert for 伊藤, so saving a new group for both customers fails.
        Db.Run("CREATE TRIGGER fail BEFORE INSERT ON T070GrpDlivryPlcMst WHEN NEW.kokyaku_long_cd = '" & ito & "' BEGIN SELECT RAISE(ABORT, 'full'); END")
        Dim codes As New List(Of String)
        Dim before As String() = Rows()
        Using screen As New Screen()
            screen.OnDialog = Sub(form)
                                  Dim dialog As Frm420107M03P01V01_1 = DirectCast(form, Frm420107M03P01V01_1)
                                  ' A blank save gives the code error, and code G2 with no name
                                  ' gives the name error.
                                  dialog.btnUpdate.PerformClick()
                                  dialog.txtGroupCD.Text = "G2"
                                  dialog.btnUpdate.PerformClick()
                                  dialog.txtGroupCD.Text = ""
                                  ' Choosing the first group name fills its code, G1.
                                  dialog.cmbGroupNM.SelectedIndex = 0
                                  codes.Add(dialog.txtGroupCD.Text)
                                  dialog.txtGroupCD.Text = "G2"
                                  dialog.cmbGroupNM.Text = "新しいグループ"
                                  ' The new group G2 meets the trigger: the failure shows, the
                                  ' dialog stays open, and the rows equal those before, so nothing
                                  ' of the failed save remains.
                                  dialog.btnUpdate.PerformClick()
                                  codes.Add(dialog.Visible.ToString())
                                  dialog.btnClose.PerformClick()
                              End Sub
            screen.Check(1, 2)
            screen.Button("お届け先グループ設定").PerformClick()
            Assert.Equal({"エラー|お届け先グループコードを入力してください。", "エラー|お届け先グループ名称を入力してください。",
                          "エラー|お届けグループの登録に失敗しました。"}, screen.Messages)
        End Using
        Assert.Equal({"G1", "True"}, codes)
        Assert.Equal(before, Rows())
    End Sub

    <Fact>
    Public Sub KeepsACommonBooksGroupsUnderTheOneSpaceKeyForALoginWithAGroup()
        Using screen As New Screen()
            ' The login now has a group, yet the saved rows still use the single space for
            ' login_group_id, as the count below checks.
            SystemContext.LoginGroupID = "GRP1"
            screen.OnDialog = Sub(form)
                                  Dim dialog As Frm420107M03P01V01_1 = DirectCast(form, Frm420107M03P01V01_1)
                                  dialog.txtGroupCD.Text = "G1"
                                  dialog.cmbGroupNM.Text = "東京の取引先"
                                  dialog.btnUpdate.PerformClick()
                              End Sub
            screen.Check(1, 2)
            screen.Button("お届け先グループ設定").PerformClick()
            Assert.Equal({"情報|お届けグループを登録しました。"}, screen.Messages)
        End Using
        Assert.Equal({"G1,東京の取引先," & abe & ",1", "G1,東京の取引先," & ito & ",0"}, Rows())
        Assert.Equal(0L, Db.Query("SELECT COUNT(*) FROM T070GrpDlivryPlcMst WHERE login_group_id <> ' '").Rows(0)(0))
    End Sub
End Class
