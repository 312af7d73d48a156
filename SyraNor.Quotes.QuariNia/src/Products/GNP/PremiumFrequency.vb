Namespace Products.GNP

    ''' <summary>
    ''' GNP_Input.PremiumFrequency holds the index of the frequency list, monthly first, as in
    ''' the GNR and GNB enums.
    ''' </summary>
    Public Enum PremiumFrequency
        Monthly = 0
        Yearly = 3
    End Enum

End Namespace
