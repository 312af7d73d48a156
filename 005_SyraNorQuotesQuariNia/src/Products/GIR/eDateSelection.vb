Namespace Products.GIR

    ''' <summary>
    ''' Implicit 0 to 2; name lookups must keep the spelling eDefferedOnly.
    ''' </summary>
    Public Enum eDateSelection
        eDefferedOnly
        eAllDates
        eImmediateDateOnly
    End Enum
End Namespace
