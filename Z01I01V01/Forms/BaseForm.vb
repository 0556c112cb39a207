Imports System.IO
Imports System.Reflection
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Entity
Imports jp.pelrora.LabelPrintClient.Z01I01V01.Utility

Namespace Forms
    ''' <summary>
    ''' A screen of the suite: its name and its row of function buttons, read from T070FncBtnMst
    ''' for FormID, above the form's own controls.
    ''' On Load: Initialize, SetToggleStatus, InitializeForm; on closing: SaveToggleStatus.
    ''' </summary>
    Public Class BaseForm
        Inherits Form

        ''' <summary>The form's input controls, for ClearControlsValue.</summary>
        Protected m_Controls As New List(Of IControlEx)
        ''' <summary>The function buttons, by their caption as stored.</summary>
        Protected m_FncButtons As New Dictionary(Of String, FunctionButton)
        Private ReadOnly lblProgramName As New Label With {.Location = New Point(8, 8), .AutoSize = True, .Font = New Font(Control.DefaultFont.FontFamily, 16, FontStyle.Bold)}
        Private ReadOnly pnlFunction As New FlowLayoutPanel With {.Location = New Point(4, 50), .Size = New Size(1006, 70)}

        Public Sub New()
            Controls.Add(lblProgramName)
            Controls.Add(pnlFunction)
        End Sub

        Public Property FormID As String
        ''' <summary>How many function buttons the form shows at most.</summary>
        Public Property FncCount As Integer

        Public Property ProgramName As String
            Get
                Return lblProgramName.Text
            End Get
            Set(ByVal value As String)
                lblProgramName.Text = value
            End Set
        End Property

        ''' <summary>Ties the form's controls to its data (m_Controls, FormID …).</summary>
        Protected Overridable Sub Initialize()
        End Sub

        ''' <summary>Sets the form up for use; here, its function buttons.</summary>
        Protected Overridable Sub InitializeForm()
            For Each row As DataRow In T070FncBtnMst.GetFunctionButtons(FormID).Rows
                If m_FncButtons.Count = FncCount Then
                    Exit For
                End If
                Dim caption As String = row("caption").ToString()
                Dim button As New FunctionButton With {.Name = "btnFnc" & m_FncButtons.Count, .Size = New Size(110, 60),
                    .Text = caption.Replace("@1", vbCrLf), .Method = DBHelper.GetString(row("method")),
                    .Assembly = DBHelper.GetString(row("assembly")), .Parameter = DBHelper.GetString(row("parameter"))}
                AddHandler button.Click, AddressOf FunctionButton_Click
                m_FncButtons.Add(caption, button)
                pnlFunction.Controls.Add(button)
            Next
        End Sub

        ''' <summary>Restores the toggles as the login left them.</summary>
        Public Overridable Sub SetToggleStatus()
        End Sub

        ''' <summary>Saves the toggles' state; called on closing.</summary>
        Public Overridable Sub SaveToggleStatus()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Initialize()
            SetToggleStatus()
            InitializeForm()
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            SaveToggleStatus()
            MyBase.OnFormClosing(e)
        End Sub

        ''' <summary>Enables the function button with the caption as stored.</summary>
        Public Sub SetButtonEnable(ByVal caption As String, ByVal enabled As Boolean)
            m_FncButtons(caption).Enabled = enabled
        End Sub

        Public Sub ClearControlsValue()
            ClearControlsValue(GroupKey.None)
        End Sub

        ''' <summary>Clears the values of m_Controls, of the group only where one is named.</summary>
        Public Sub ClearControlsValue(ByVal group As GroupKey)
            For Each control As IControlEx In m_Controls
                If group = GroupKey.None OrElse control.Group = group Then
                    control.Value = Nothing
                End If
            Next
        End Sub

        ''' <summary>
        ''' Calls the button's method on the form, then, unless the method returned False, starts
        ''' the button's module from the program's folder; a module not there is reported.
        ''' </summary>
        Private Sub FunctionButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As FunctionButton = DirectCast(sender, FunctionButton)
            If button.Method <> String.Empty Then
                Dim result As Object = Me.GetType().InvokeMember(button.Method,
                    BindingFlags.InvokeMethod Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Me, Nothing)
                If False.Equals(result) Then
                    Return
                End If
            End If
            If button.Assembly <> String.Empty Then
                Dim file As String = Path.Combine(Application.StartupPath, button.Assembly & ".exe")
                If Not IO.File.Exists(file) Then
                    MessageBox.Show(MessageManger.GetMessage("E0000000001", button.Assembly), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
                Process.Start(New ProcessStartInfo(file, button.Parameter) With {.UseShellExecute = False})
            End If
        End Sub
    End Class
End Namespace
