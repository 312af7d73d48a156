Namespace Products.GNR

    ''' <summary>
    ''' UWPONLY is 0; UWPwithAPM and UWPwithSingleFunds are 3 and 4.
    ''' </summary>
    Public Enum FundSelection
        UWPONLY
        APMOnly
        SingleFundsOnly
        UWPwithAPM
        UWPwithSingleFunds
    End Enum
End Namespace
