' IncreasePremium is 0, so an unset field holds that mode.
Namespace Products.FKP


    Public Enum RecalculationMode

        IncreasePremium
        DecreaseBenefit
    End Enum
End Namespace
