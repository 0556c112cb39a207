Imports System.ComponentModel

Namespace Controls
    ''' <summary>
    ''' A button of the form's function row: it calls Method on the form and starts the module
    ''' Assembly of the suite with Parameter, as BaseForm reads them from the button's row.
    ''' </summary>
    Public Class FunctionButton
        Inherits Button
        Implements IControlEx, ISupportInitialize

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        Public Property Value As Object Implements IControlEx.Value
        Public Property Assembly As String
        Public Property Method As String
        Public Property Parameter As String
        Public Property CanCustomilze As Boolean
        Public Property GuideText As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
