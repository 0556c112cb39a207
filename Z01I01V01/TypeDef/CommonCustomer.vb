Namespace TypeDef
    ''' <summary>
    ''' 共通得意先区分。Common (0) keeps customers and groups per user: their rows carry a single
    ''' space as the login group.
    ''' </summary>
    Public Enum CommonCustomer
        Common = 0
    End Enum
End Namespace
