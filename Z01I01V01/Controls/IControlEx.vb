Namespace Controls
    ''' <summary>The group a control belongs to, for clearing the controls of one group.</summary>
    Public Enum GroupKey
        None
        kokyaku
        Self
    End Enum

    ''' <summary>A control of the suite's forms: its name, its group and its value.</summary>
    Public Interface IControlEx
        ReadOnly Property Id As String
        Property Group As GroupKey
        Property Value As Object
    End Interface
End Namespace
