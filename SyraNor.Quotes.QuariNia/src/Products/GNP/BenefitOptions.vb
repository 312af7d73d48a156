Namespace Products.GNP

    ''' <summary>
    ''' None is 1, not 0, so a zero value is undefined.
    ''' </summary>
    Public Enum BenefitOptions
        
        None = 1
        
        DBOnly
        
        All
        
        WOPOnly
        ' Further values the callers use.
        BenOptionReduced = 5
        ' Other names the callers use for the values above.
        No_Benefit_Allowed = None
        BenOptionFull = All
    End Enum

End Namespace
