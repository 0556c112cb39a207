Namespace Entity
    ''' <summary>得意先マスタ (T070CliMst). The services that read and write it derive from this class.</summary>
    Public Class T070CliMst
    End Class
End Namespace
