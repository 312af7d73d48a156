Namespace Products.GIR


    ''' <summary>
    ''' eBirthday is 0, so an unset option means eBirthday.
    ''' </summary>
    Public Enum eMaturityDateOption
        eBirthday
        eAnyDate
        eImmediateDate
    End Enum
End Namespace
