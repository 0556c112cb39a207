Namespace Controls
    ''' <summary>A check box; its value is whether it is checked.</summary>
    Public Class CheckBoxEx
        Inherits CheckBox
        Implements IControlEx

        ''' <summary>
        ''' Id is the control's Name, so it is unique only as far as the names on the form are.
        ''' </summary>
        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        ''' <summary>
        ''' Value reads as a boxed Boolean; writing goes through CBool, so Nothing (as
        ''' BaseForm.ClearControlsValue writes) unchecks the box, "True" or "False" parse, and any
        ''' other text throws.
        ''' </summary>
        Public Property Value As Object Implements IControlEx.Value
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = CBool(value)
            End Set
        End Property
        Public Property CanCustomilze As Boolean
        Public Property GuideText As String
    End Class

    ''' <summary>A radio button; its value is whether it is checked.</summary>
    Public Class RadioButtonEx
        Inherits RadioButton
        Implements IControlEx

        Public ReadOnly Property Id As String Implements IControlEx.Id
            Get
                Return Name
            End Get
        End Property
        Public Property Group As GroupKey Implements IControlEx.Group
        ''' <summary>
        ''' As with CheckBoxEx, Nothing unchecks; checking a radio button this way unchecks the
        ''' others of its container while AutoCheck is on.
        ''' </summary>
        Public Property Value As Object Implements IControlEx.Value
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = CBool(value)
            End Set
        End Property
        Public Property CanCustomilze As Boolean
        Public Property GuideText As String
    End Class
End Namespace
