Namespace Products.GNP

    ''' <summary>
    ''' GNP_Input.DurationCode 0: RetirementAgeOrTerm holds the age at maturity (see
    ''' Constants.Duration_Types).
    ''' </summary>
    Public Enum Duration
        AgeAtMaturity = 0
    End Enum

End Namespace
