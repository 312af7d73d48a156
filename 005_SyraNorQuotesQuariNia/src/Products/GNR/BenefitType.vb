Namespace Products.GNR

    ''' <summary>
    ''' WOP is 0; the order matches the FKP and GNP BenefitType enums.
    ''' </summary>
    Public Enum BenefitType

        WOP

        BU

        Disablity

        LifeCover

    End Enum

End Namespace
