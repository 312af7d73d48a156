Namespace Products.GNR

    ''' <summary>
    ''' WOP is 0; the order matches the FKP and GNP BenefitType enums.
    ''' </summary>
    Public Enum BenefitType

        WOP

        BU

        Disablity

        LifeCover
        ' Further values the callers use.
        CombinedPremiumWaiver = 4
        ' Other names the callers use for the values above.
        WaiverOfPremium = WOP

    End Enum

End Namespace
