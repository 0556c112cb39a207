Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 顧客データ一覧 as the program starts it, driven as a user drives it. Each message box is read
''' and answered as it opens; a dialog that opens is handed to OnDialog.
''' </summary>
Friend Class Screen
    Implements IDisposable
    Public ReadOnly Form As CustomerListForm
    ''' <summary>The message boxes shown, as "caption|text".</summary>
    Public ReadOnly Messages As New List(Of String)
    Public OnDialog As Action(Of Form)
    Private WithEvents _timer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal startMode As String = "0")
        _timer.Start()
        Form = New CustomerListForm(startMode)
        Form.Show()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(open.Text & "|" & CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                open.Close()
            ElseIf open IsNot Form AndAlso open.Visible AndAlso OnDialog IsNot Nothing Then
                Dim handle As Action(Of Form) = OnDialog
                OnDialog = Nothing
                open.BeginInvoke(handle, open)
            End If
        Next
    End Sub

    ''' <summary>The function button with the caption as stored (@1 a line break).</summary>
    Public Function Button(ByVal caption As String) As Button
        Return Form.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).OfType(Of FunctionButton)() _
            .Single(Function(b) b.Text = caption.Replace("@1", vbCrLf))
    End Function

    Public ReadOnly Property Grid As DataGridView
        Get
            Return Form.frgGrid
        End Get
    End Property

    ''' <summary>A column of the rows on screen.</summary>
    Public Function Column(ByVal name As String) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(name).Value)).ToArray()
    End Function

    Public Sub Check(ByVal ParamArray rows() As Integer)
        For Each row As Integer In rows
            Form.frgGrid.Item(row, "選択") = "1"
        Next
    End Sub

    ''' <summary>Types text into a cell, as a user edits it.</summary>
    Public Sub Edit(ByVal row As Integer, ByVal column As String, ByVal text As String)
        Grid.CurrentCell = Grid.Rows(row - 1).Cells(column)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = text
        Grid.EndEdit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        Form.Close()
        Form.Dispose()
    End Sub
End Class

''' <summary>The tests' database: emptied of the login's data, then filled with customers of the test's own.</summary>
Friend Module Db
    Public Sub Reset()
        SystemContext.Initialize()
        For Each sql As String In {"DELETE FROM T070CliMst", "DELETE FROM T070GrpDlivryPlcMst", "DELETE FROM T070WrkTblFwdDat",
                "DELETE FROM T070WrkToggleState", "DELETE FROM T070MemberHndlngPlcLnkageDic", "DELETE FROM T070UsrLinMst",
                "DELETE FROM T070CodMst WHERE code_kbn LIKE 'テスト%'", "DROP TRIGGER IF EXISTS fail"}
            Run(sql)
        Next
    End Sub

    Public Function Run(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return DBHelper.Execute(DataAccess.GetInstance(), sql, values)
    End Function

    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return DBHelper.Fill(sql, values)
    End Function

    ''' <summary>Adds a customer of the login from column, value pairs, and gives its kokyaku_long_seq.</summary>
    Public Function AddCustomer(ByVal ParamArray pairs() As String) As String
        Dim names As New List(Of String) From {"com_member_id", "com_pc_id", "login_group_id", "login_user_id"}
        Dim values As New List(Of Object) From {SystemContext.ComMemberID, SystemContext.ComPcID, " ", SystemContext.LoginUserID}
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim at As Integer = names.IndexOf(pairs(i))
            If at < 0 Then
                names.Add(pairs(i))
                values.Add(pairs(i + 1))
            Else
                values(at) = pairs(i + 1)
            End If
        Next
        Run("INSERT INTO T070CliMst (" & String.Join(", ", names) & ") VALUES (" &
            String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ")", values.ToArray())
        Return Query("SELECT max(kokyaku_long_seq) FROM T070CliMst").Rows(0)(0).ToString()
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Return Convert.ToString(Query(sql, values).Rows(0)(0))
    End Function
End Module
