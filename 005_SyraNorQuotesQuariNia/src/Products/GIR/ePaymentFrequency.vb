Namespace Products.GIR

    ''' <summary>
    ''' GIR_Input.Frequency of the regular income; 0, the default, is annual.
    ''' </summary>
    Public Enum ePaymentFrequency
        Annually = 0
        SemiAnnually = 1
        Quarterly = 2
        Monthly = 3
    End Enum

End Namespace
