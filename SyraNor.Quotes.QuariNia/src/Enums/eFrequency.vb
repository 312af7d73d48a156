Namespace Enums

    ''' <summary>
    ''' Premium frequency as the index of the frequency list, monthly first (GNP_Input.PremiumFrequency).
    ''' </summary>
    Public Enum eFrequency
        Monthly = 0
        Quarterly = 1
        SemiAnnually = 2
        Annually = 3
    End Enum

End Namespace
