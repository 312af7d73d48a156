Namespace Products.GNP

    ''' <summary>
    ''' None is 1, not 0, so a zero value is undefined.
    ''' </summary>
    Public Enum BenefitOptions
        
        None = 1
        
        DBOnly
        
        All
        
        WOPOnly
    End Enum

End Namespace
