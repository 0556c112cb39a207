''' <summary>Job 1: the start; job 12: the 詳細条件 panel kept across starts.</summary>
Public Class StartTests
    Public Sub New()
        Db.Reset()
    End Sub

    <Fact>
    Public Sub StartListsTheLoginsLiveCustomersInKanaOrderWithFilledDropdowns()
        ' The rows with del_kbn '1' and with another login_user_id have kana アア, which would sort
        ' first, so their absence shows both start filters.
        Db.AddCustomer("kokyaku1_nm", "山田", "kokyakukana1_kn", "ヤマダ", "kokyaku_jis", "13", "yubin_sbt", "2")
        Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "アベ")
        Db.AddCustomer("kokyaku1_nm", "削除", "kokyakukana1_kn", "アア", "del_kbn", "1")
        Db.AddCustomer("kokyaku1_nm", "他人", "kokyakukana1_kn", "アア", "login_user_id", "user02")
        Using screen As New Screen()
            ' 阿部 precedes 山田 because the list is sorted by kokyakukana1_kn, アベ before ヤマダ.
            Assert.Equal({"阿部", "山田"}, screen.Column("kokyaku1_nm"))
            Assert.Equal("表示件数：2", screen.Form.lblRowCnt.Text)
            ' Row 1 is 山田, whose codes 13 and 2 are shown as the labels 東京都 and ゆうメール.
            Assert.Equal("東京都", screen.Grid.Rows(1).Cells("kokyaku_jis").FormattedValue)
            Assert.Equal("ゆうメール", screen.Grid.Rows(1).Cells("yubin_sbt").FormattedValue)
            Assert.Equal(48, screen.Form.cmbTodofuken.Items.Count)
            Assert.Equal({"", "ゆうメール", "ゆうパック（元払）", "ゆうパック（着払）"},
                         screen.Form.cmbOkurijyoKbn.Items.Cast(Of DropDownItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal(4, screen.Form.cmbYubinKbn.Items.Count)
            ' With nothing checked or edited, 修正 and ゴミ箱へ start disabled.
            Assert.False(screen.Button("修正").Enabled)
            Assert.False(screen.Button("ゴミ箱へ").Enabled)
            Assert.True(screen.Button("郵便商品@1新規").Enabled)
            Assert.True(screen.Button("ゆうパック@1新規").Enabled)
            Assert.Empty(screen.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StartModeTrackingFlagAndDestinationUserDisableTheirButtons()
        ' Start mode '2' turns off 郵便商品 新規 but leaves ゆうパック 新規 on.
        Using screen As New Screen("2")
            Assert.False(screen.Button("郵便商品@1新規").Enabled)
            Assert.True(screen.Button("ゆうパック@1新規").Enabled)
        End Using
        ' tsuiseki_no_torikomi_flg '1' on the login's user row turns off the other button instead.
        Db.Run("INSERT INTO T070UsrLinMst (com_member_id, com_pc_id, login_user_id, tsuiseki_no_torikomi_flg) VALUES (@p0, @p1, @p2, '1')",
               SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID)
        Using screen As New Screen()
            Assert.True(screen.Button("郵便商品@1新規").Enabled)
            Assert.False(screen.Button("ゆうパック@1新規").Enabled)
        End Using
        ' The login fills the last three columns of a link row here, which turns off both new
        ' buttons and both group buttons while 閉じる stays usable.
        Db.Run("INSERT INTO T070MemberHndlngPlcLnkageDic VALUES ('M9', 'PC9', 'u9', @p0, @p1, @p2)",
               SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID)
        Using screen As New Screen()
            For Each caption As String In {"郵便商品@1新規", "ゆうパック@1新規", "お届け先グループ設定", "お届け先グループ一覧"}
                Assert.False(screen.Button(caption).Enabled, caption)
            Next
            Assert.True(screen.Button("閉じる").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DetailPanelOpensAsLastLeft()
        Dim top As Integer
        Using screen As New Screen()
            ' The panel opens expanded; collapsing it raises the grid panel, and the state carries
            ' over to the next start.
            Assert.False(screen.Form.grpDetail.collapseBox.IsPlus)
            top = screen.Form.pnlGrid.Top
            screen.Form.grpDetail.collapseBox.PerformClick()
        End Using
        Using screen As New Screen()
            Assert.True(screen.Form.grpDetail.collapseBox.IsPlus)
            ' A smaller Top shows the grid moved up into the space the panel gave up.
            Assert.True(screen.Form.pnlGrid.Top < top)
            screen.Form.grpDetail.collapseBox.PerformClick()
        End Using
        Using screen As New Screen()
            Assert.False(screen.Form.grpDetail.collapseBox.IsPlus)
            ' Expanding is remembered too and puts the grid back where it started.
            Assert.Equal(top, screen.Form.pnlGrid.Top)
        End Using
    End Sub
End Class
