''' <summary>Job 13: the code-label maps of DeliveryFormFunctions, from the code master.</summary>
Public Class DeliveryFormFunctionsTests
    <Fact>
    Public Sub MapsCodesToLabelsWithTheFirstListWinning()
        Db.Reset()
        ' '02 ' has a trailing space and use_kbn '0', and '03' a NULL label: the first two maps
        ' drop the unused row, and '03' comes out with nothing after '='.
        Db.Run("INSERT INTO T070CodMst (code_kbn, code_no, code_ryaku_nm, sort_no, use_kbn) VALUES" &
               " ('テスト1', '01', '一', 1, '1'), ('テスト1', '02 ', '二', 2, '0'), ('テスト2', '02', 'に', 1, '1'), ('テスト2', '03', NULL, 2, '1')")
        Dim functions As New DeliveryFormFunctions(Nothing)
        Assert.Equal({"01=一"}, Pairs(functions.GetComboHash("テスト1")))
        Assert.Equal({"01=一", "02=に", "03="}, Pairs(functions.GetComboHashFromTwoCodes("テスト1", "テスト2")))
        ' Taking テスト1 whole, unused row included, gives the trimmed '02' its '二' ahead of テスト2's
        ' 'に'.
        Assert.Equal({"01=一", "02=二", "03="}, Pairs(functions.GetComboHashAllFirstThenCode("テスト1", "テスト2")))
    End Sub

    Private Shared Function Pairs(ByVal map As Dictionary(Of String, String)) As String()
        Return map.Select(Function(p) p.Key & "=" & p.Value).ToArray()
    End Function
End Class
