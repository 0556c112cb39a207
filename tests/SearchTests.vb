''' <summary>Jobs 2 and 3: search by the conditions on screen, and clear them.</summary>
Public Class SearchTests
    Public Sub New()
        Db.Reset()
    End Sub

    <Fact>
    Public Sub EachConditionNarrowsTheList()
        ' 山田 alone has the name, Tokyo address, zip 100-0001, horei_sbt '1', a key code holding a
        ' quote and the saki_ ids; 田中 alone is in Osaka with horei_sbt '2' and kokyaku_goirai_sbt
        ' '1'.
        Db.AddCustomer("kokyaku1_nm", "山田", "kokyaku2_nm", "太郎", "kokyaku_adr1", "東京都千代田区", "kokyaku_zip", "100-0001",
                       "horei_sbt", "1", "kokyaku_key_cd", "K'01", "saki_com_member_id", "M2", "saki_com_pc_id", "P2", "saki_login_user_id", "u2")
        Db.AddCustomer("kokyaku1_nm", "田中", "kokyaku_adr1", "大阪府大阪市", "kokyaku_zip", "530-0001", "horei_sbt", "2", "kokyaku_goirai_sbt", "1")
        ' The link row joins the login to M2, P2, u2, the value cmbMemberUser is given below.
        Db.Run("INSERT INTO T070MemberHndlngPlcLnkageDic VALUES (@p0, @p1, @p2, 'M2', 'P2', 'u2')",
               SystemContext.ComMemberID, SystemContext.ComPcID, SystemContext.LoginUserID)
        Using screen As New Screen()
            Dim form As CustomerListForm = screen.Form
            ' search clicks btnSearch, reads the names and clears, so each condition below is
            ' tried alone.
            Dim search As Func(Of String()) = Function()
                                                  form.btnSearch.PerformClick()
                                                  Dim names As String() = screen.Column("kokyaku1_nm")
                                                  form.btnClear.PerformClick()
                                                  Return names
                                              End Function
            ' '田太' is not in either name part but is in 山田太郎, so the name condition looks at both
            ' parts joined.
            form.txtKokyakuNM.Value = "田太"
            Assert.Equal({"山田"}, search())
            form.cmbTodofuken.Text = "大阪府"
            Assert.Equal({"田中"}, search())
            form.txtYubinBango.Value = "100-0001"
            Assert.Equal({"山田"}, search())
            form.rdoColdStorage.Checked = True
            Assert.Equal({"田中"}, search())
            form.chklIraiKbn.Checked = True
            Assert.Equal({"田中"}, search())
            ' The quote in 'K'0' reaches the search intact and matches part of 山田's key code K'01.
            form.txtSearchKey.Value = "K'0"
            Assert.Equal({"山田"}, search())
            form.cmbMemberUser.Value = "M2,P2,u2"
            Assert.Equal({"山田"}, search())
            ' An unfinished zip such as '100-00' is not applied, so both customers come back.
            form.txtYubinBango.Value = "100-00"
            Assert.Equal({"山田", "田中"}, search())
            Assert.Empty(screen.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CountHasThousandsSeparatorsAndAnEmptyClickedSearchSaysSo()
        ' The list loaded at start gives no message; a clicked search that finds nothing shows the
        ' 情報 box.
        Using screen As New Screen()
            Assert.Empty(screen.Messages)
            Assert.Equal("表示件数：0", screen.Form.lblRowCnt.Text)
            screen.Form.btnSearch.PerformClick()
            Assert.Equal({"情報|該当するデータがありません。"}, screen.Messages)
            Assert.Empty(screen.Column("kokyaku1_nm"))
        End Using
        Dim da As DataAccess = DataAccess.GetInstance()
        ' The 1234 customers are committed in one transaction, and the next start shows the count
        ' as 1,234.
        da.BeginTransaction()
        For i As Integer = 1 To 1234
            Db.AddCustomer("kokyaku1_nm", "顧客" & i)
        Next
        da.Commit()
        Using screen As New Screen()
            Assert.Equal("表示件数：1,234", screen.Form.lblRowCnt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesEveryConditionAndTheNextSearchListsAll()
        Db.AddCustomer("kokyaku1_nm", "山田", "horei_sbt", "1")
        Db.AddCustomer("kokyaku1_nm", "田中")
        Using screen As New Screen()
            Dim form As CustomerListForm = screen.Form
            ' Every kind of condition gets a value, including combos and the chilled radio, before
            ' one btnClear.
            form.txtKokyakuNM.Value = "山田"
            form.txtFurikanaNM.Value = "ヤ"
            form.txtYubinBango.Value = "100-0001"
            form.cmbTodofuken.Text = "東京都"
            form.cmbYubinKbn.Text = "ゆうパック"
            form.rdoChilled.Checked = True
            form.chkTodokeKbn.Checked = True
            form.btnClear.PerformClick()
            Assert.Equal("", form.txtKokyakuNM.Value)
            Assert.Equal("", form.txtFurikanaNM.Value)
            ' The zip box counts as cleared when its mask is no longer complete.
            Assert.False(form.txtYubinBango.MaskCompleted)
            Assert.Equal("", form.cmbTodofuken.Value)
            Assert.Equal("", form.cmbYubinKbn.Value)
            Assert.True(form.rdoNothing.Checked)
            Assert.False(form.chkTodokeKbn.Checked)
            form.btnSearch.PerformClick()
            ' With no conditions left, the search lists both customers.
            Assert.Equal(2, screen.Grid.Rows.Count)
        End Using
    End Sub
End Class
