''' <summary>Jobs 4–8, 10 and 11: checking rows, the function buttons and the trash view.</summary>
Public Class GridTests
    ''' <summary>
    ''' Each test starts from an emptied database, so grid rows are just the customers it adds, in
    ''' kana order.
    ''' </summary>
    Public Sub New()
        Db.Reset()
    End Sub

    <Fact>
    Public Sub CheckedRowsAreCountedOneByOneOrAll()
        Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "ア")
        Db.AddCustomer("kokyaku1_nm", "伊藤", "kokyakukana1_kn", "イ")
        Db.AddCustomer("kokyaku1_nm", "上田", "kokyakukana1_kn", "ウ")
        Using screen As New Screen()
            Assert.Equal("選択件数：0", screen.Form.lblSelectedCnt.Text)
            ' Check numbers grid rows from 1, so rows 1 and 3 are 阿部 and 上田; the label counts
            ' checked rows, and a checked row enables ゴミ箱へ.
            screen.Check(1, 3)
            Assert.Equal("選択件数：2", screen.Form.lblSelectedCnt.Text)
            Assert.True(screen.Button("ゴミ箱へ").Enabled)
            ' Ticking chkAll checks all three rows, the unchecked 伊藤 too; unticking clears every
            ' 選択 cell and leaves ゴミ箱へ disabled.
            screen.Form.chkAll.Checked = True
            Assert.Equal("選択件数：3", screen.Form.lblSelectedCnt.Text)
            screen.Form.chkAll.Checked = False
            Assert.Equal({"False", "False", "False"}, screen.Column("選択"))
            Assert.False(screen.Button("ゴミ箱へ").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditedRowsAreSavedUnlessTheirKeyCodeIsUsed()
        Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "ア", "kokyaku_key_cd", "K1", "kokyaku_goirai_sbt", "1")
        Dim seq As String = Db.AddCustomer("kokyaku1_nm", "伊藤", "kokyakukana1_kn", "イ", "kokyaku_key_cd", "K2", "kokyaku_goirai_sbt", "1")
        Using screen As New Screen()
            screen.Edit(2, "kokyaku1_nm", "伊藤一郎")
            Assert.True(screen.Button("修正").Enabled)
            screen.Edit(2, "kokyaku_key_cd", "K1")
            ' K1 already belongs to 阿部, so saving shows one error and writes nothing: even the
            ' name edited in the same row stays 伊藤 in the table.
            screen.Button("修正").PerformClick()
            Assert.Equal({"エラー|顧客コード「K1」は既に使用されています。"}, screen.Messages)
            Assert.Equal("伊藤", Db.Scalar("SELECT kokyaku1_nm FROM T070CliMst WHERE kokyaku_long_seq = @p0", seq))
            screen.Edit(2, "kokyaku_key_cd", "K3")
            ' horei_sbt is entered as the label 冷凍, and the save stores its code '2'.
            screen.Edit(2, "horei_sbt", "冷凍")
            screen.Button("修正").PerformClick()
            Dim row As DataRow = Db.Query("SELECT * FROM T070CliMst WHERE kokyaku_long_seq = @p0", seq).Rows(0)
            ' With K3 the save succeeds: the earlier name edit, the key code and the stored code
            ' '2' all reach the table, and 修正 turns off.
            Assert.Equal({"伊藤一郎", "K3", "2"}, {row("kokyaku1_nm"), row("kokyaku_key_cd"), row("horei_sbt")})
            Assert.Equal("伊藤一郎", screen.Column("kokyaku1_nm")(1))
            Assert.False(screen.Button("修正").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TrashViewRestoresAndDeletesForGood()
        Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "ア")
        Db.AddCustomer("kokyaku1_nm", "伊藤", "kokyakukana1_kn", "イ")
        Db.AddCustomer("kokyaku1_nm", "上田", "kokyakukana1_kn", "ウ")
        Using screen As New Screen()
            screen.Check(1, 2)
            screen.Button("ゴミ箱へ").PerformClick()
            Assert.Equal({"上田"}, screen.Column("kokyaku1_nm"))
            ' Searching with chkGomi ticked lists the trash, coloured with SysInfo.GomiColor, with
            ' data columns read-only but 選択 editable.
            screen.Form.chkGomi.Checked = True
            screen.Form.btnSearch.PerformClick()
            Assert.Equal({"阿部", "伊藤"}, screen.Column("kokyaku1_nm"))
            Assert.Equal(Drawing.Color.FromName(SystemContext.SysInfo.GomiColor), screen.Grid.AlternatingRowsDefaultCellStyle.BackColor)
            Assert.True(screen.Grid.Columns("kokyaku1_nm").ReadOnly)
            Assert.False(screen.Grid.Columns("選択").ReadOnly)
            screen.Check(1)
            Assert.True(screen.Button("元に戻す").Enabled)
            ' 元に戻す restores 阿部, the checked row 1, so the trash holds only 伊藤.
            screen.Button("元に戻す").PerformClick()
            Assert.Equal({"伊藤"}, screen.Column("kokyaku1_nm"))
            screen.Check(1)
            ' 完全削除 removes 伊藤 from T070CliMst itself, not just from the view.
            screen.Button("完全削除").PerformClick()
            Assert.Empty(screen.Column("kokyaku1_nm"))
            Assert.Equal({"阿部", "上田"}, Db.Query("SELECT kokyaku1_nm FROM T070CliMst ORDER BY kokyakukana1_kn").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
            ' In the live view data columns are editable again but kokyaku_long_seq is not;
            ' nothing is checked or edited, so both buttons are off.
            screen.Form.chkGomi.Checked = False
            screen.Form.btnSearch.PerformClick()
            Assert.Equal({"阿部", "上田"}, screen.Column("kokyaku1_nm"))
            Assert.False(screen.Grid.Columns("kokyaku1_nm").ReadOnly)
            Assert.True(screen.Grid.Columns("kokyaku_long_seq").ReadOnly)
            Assert.False(screen.Button("修正").Enabled)
            Assert.False(screen.Button("ゴミ箱へ").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FailedMoveIsRolledBackAndShown()
        Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "ア")
        Dim seq As String = Db.AddCustomer("kokyaku1_nm", "伊藤", "kokyakukana1_kn", "イ")
        ' The trigger aborts any update of 伊藤's row, so moving both rows to the trash fails part
        ' way.
        Db.Run("CREATE TRIGGER fail BEFORE UPDATE ON T070CliMst WHEN OLD.kokyaku_long_seq = " & seq & " BEGIN SELECT RAISE(ABORT, 'locked'); END")
        Using screen As New Screen()
            screen.Form.chkAll.Checked = True
            screen.Button("ゴミ箱へ").PerformClick()
            ' One error box is shown, max(del_kbn) stays '0' so 阿部's update was rolled back as
            ' well, and both rows remain checked.
            Assert.Single(screen.Messages)
            Assert.StartsWith("エラー|", screen.Messages(0))
            Assert.Equal("0", Db.Scalar("SELECT max(del_kbn) FROM T070CliMst"))
            Assert.Equal("選択件数：2", screen.Form.lblSelectedCnt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewLabelHandsTheCheckedCustomersOnThroughTheWorkTable()
        Dim first As String = Db.AddCustomer("kokyaku1_nm", "阿部", "kokyakukana1_kn", "ア")
        Db.AddCustomer("kokyaku1_nm", "伊藤", "kokyakukana1_kn", "イ")
        Dim third As String = Db.AddCustomer("kokyaku1_nm", "上田", "kokyakukana1_kn", "ウ")
        ' A stale row for this machine and process, sort_seq 9, is gone afterwards, so the button
        ' replaces the machine's rows.
        Db.Run("INSERT INTO T070WrkTblFwdDat VALUES (@p0, '420107M11P01V01', 9, 'old')", SystemContext.MachineId)
        Using screen As New Screen()
            ' Though checked as 3 then 1, the customers are written in grid order: sort_seq 1
            ' holds 阿部's seq and 2 holds 上田's.
            screen.Check(3, 1)
            screen.Button("郵便商品@1新規").PerformClick()
            Dim work As DataTable = Db.Query("SELECT sort_seq, value01 FROM T070WrkTblFwdDat WHERE machine_id = @p0 AND process_id = '420107M11P01V01' ORDER BY sort_seq", SystemContext.MachineId)
            Assert.Equal({"1", first, "2", third}, work.Rows.Cast(Of DataRow)().SelectMany(Function(r) {r(0).ToString(), r(1).ToString()}))
            ' The rows are written although the label module cannot be found, which shows as one
            ' error box.
            Assert.Equal({"エラー|モジュール「jp.pelrora.LabelPrintClient.M11P01V01」が見つかりません。"}, screen.Messages)
            screen.Button("お届け先グループ一覧").PerformClick()
            Assert.Equal("エラー|モジュール「jp.pelrora.LabelPrintClient.H02P01V01」が見つかりません。", screen.Messages.Last())
            screen.Button("閉じる").PerformClick()
            Assert.False(screen.Form.Visible)
        End Using
    End Sub
End Class
