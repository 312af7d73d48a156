Namespace Products.GNR

    ''' <summary>
    ''' Meaning of GNR_Input.DurationCode: RetirementAgeOrTerm holds a retirement age (0) or a term
    ''' in years (1).
    ''' </summary>
    Public Enum IndicatorCode
        Age_Retirement = 0
        Term = 1
    End Enum

End Namespace
