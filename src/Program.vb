Module Program
    ''' <summary>CustomerList.exe [startMode]: 顧客データ一覧, start mode 0 where none is given.</summary>
    Sub Main(ByVal args As String())
        Application.Run(New CustomerListForm(If(args.Length = 0, "0", args(0))))
    End Sub
End Module
