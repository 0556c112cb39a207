Imports System.ComponentModel

Namespace Controls
    ''' <summary>A text box; its value is its text.</summary>
    Public Class EditText
        Inherits TextBox
        Implements IControlEx, ISupportInitialize

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        ''' <summary>
        ''' Value is the text; the setter goes through Convert.ToString, so Nothing clears the box
        ''' and numbers take the current culture's format.
        ''' </summary>
        Public Property Value As Object Implements IControlEx.Value
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property
        ''' <summary>
        ''' These properties only store their values; nothing in this class reads them.
        ''' </summary>
        Public Property AllowSpace As Boolean
        Public Property BgColor As Color
        Public Property CanCustomilze As Boolean
        Public Property FocusColor As Color
        Public Property Format As String
        Public Property GuideText As String
        Public Property HighLightText As Boolean
        Public Property IsRequired As Boolean
        Public Property LinkLabelControl As Control

        ''' <summary>
        ''' BeginInit and EndInit do nothing here; they exist so the designer can bracket setup with
        ''' ISupportInitialize.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub SetFocus()
            ' Control.Select makes the box the active control of its container rather than calling
            ' Focus.
            MyBase.Select()
        End Sub
    End Class

    ''' <summary>A masked text box; its value is its text, prompt and literals included.</summary>
    Public Class MaskedEditText
        Inherits MaskedTextBox
        Implements IControlEx

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        ''' <summary>
        ''' What Text returns follows the box's TextMaskFormat; writing Nothing through
        ''' Convert.ToString clears it.
        ''' </summary>
        Public Property Value As Object Implements IControlEx.Value
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property
        Public Property BgColor As Color
        Public Property CanCustomilze As Boolean
        Public Property FocusColor As Color
        Public Property GuideText As String
        Public Property HighLightText As Boolean
        Public Property IsRequired As Boolean
    End Class

    ''' <summary>A label; its value is its text.</summary>
    Public Class LabelEx
        Inherits Label
        Implements IControlEx, ISupportInitialize

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        Public Property Value As Object Implements IControlEx.Value
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                ' Nothing clears the label, because Convert.ToString gives "".
                Text = Convert.ToString(value)
            End Set
        End Property
        Public Property GuideText As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
