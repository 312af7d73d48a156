Namespace Products.FKP


    ''' <summary>
    ''' Implicit 0 to 4; UWPONLY is the default when unset.
    ''' </summary>
    Public Enum FundSelection
        UWPONLY
        APMOnly
        SingleFundsOnly
        UWPwithAPM
        UWPwithSingleFunds
    End Enum
End Namespace
