Imports jp.pelrora.LabelPrintClient.Z01I01V01.Controls

Namespace Forms
    ''' <summary>A dialog of the suite. On Load: Initialize, InitializeForm.</summary>
    Public Class BaseSubForm
        Inherits Form

        ''' <summary>The dialog's input controls, checked in this order by CheckGroup.</summary>
        Protected m_Controls As New List(Of IControlEx)

        ''' <summary>Ties the dialog's controls to its data.</summary>
        Protected Overridable Sub Initialize()
        End Sub

        ''' <summary>Sets the dialog up for use.</summary>
        Protected Overridable Sub InitializeForm()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Initialize()
            InitializeForm()
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>Checks one control's input; True where it passes.</summary>
        Protected Overridable Function CheckItem(ByVal argControl As IControlEx) As Boolean
            Return True
        End Function

        ''' <summary>Checks m_Controls in order; False at the first that fails.</summary>
        Protected Function CheckGroup() As Boolean
            For Each control As IControlEx In m_Controls
                If Not CheckItem(control) Then
                    Return False
                End If
            Next
            Return True
        End Function
    End Class
End Namespace
