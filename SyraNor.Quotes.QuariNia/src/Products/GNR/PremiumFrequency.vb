Namespace Products.GNR

    ''' <summary>
    ''' GNR_Input.PremiumFrequency holds the index of the frequency list, monthly first, as in
    ''' Frequency.
    ''' </summary>
    Public Enum PremiumFrequency
        Monthly = 0
        Quarterly = 1
        Semi_Annually = 2
        Annually = 3
    End Enum

End Namespace
