Namespace Products.RLS

    ''' <summary>
    ''' Implicit 0 to 3, in the same order as the product Frequency enums.
    ''' </summary>
    Public Enum RLSPremiumFrequency
        
        Monthly
        
        Quarterly
        
        Half_Yearly
        
        Yearly
        ' Other names the callers use for the values above.
        Annually = Yearly
        SemiAnnually = Half_Yearly
    End Enum
End Namespace
