Namespace Products.GIR

    ''' <summary>
    ''' GIR_Input.Frequency of the regular income, in the order of the screen's frequency list; 0, the default, is monthly.
    ''' </summary>
    Public Enum ePaymentFrequency
        Monthly = 0
        Quarterly = 1
        SemiAnnually = 2
        Annually = 3
    End Enum

End Namespace
