Namespace Products.GNB

    ''' <summary>
    ''' GNB_Input.PremiumFrequency holds the index of the frequency list, monthly first.
    ''' </summary>
    Public Enum PremiumFrequency
        Monthly = 0
        Quarterly = 1
        SemiAnnual = 2
        Annual = 3
    End Enum

End Namespace
