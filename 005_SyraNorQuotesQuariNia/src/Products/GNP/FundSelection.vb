Namespace Products.GNP

    
    ''' <summary>
    ''' Implicit 0 to 4, in the same order as the FKP and GNR enums.
    ''' </summary>
    Public Enum FundSelection
        
        UWPONLY
        
        APMOnly
        
        SingleFundsOnly
        
        UWPwithAPM
        
        UWPwithSingleFunds
    End Enum

End Namespace
