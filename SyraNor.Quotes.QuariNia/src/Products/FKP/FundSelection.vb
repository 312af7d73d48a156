' Fund selection modes: five core modes numbered 0 to 4, further modes fixed at 5 to 15, and
' aliases that all resolve to the core five.
Namespace Products.FKP


    Public Enum FundSelection
        UWPONLY
        APMOnly
        SingleFundsOnly
        UWPwithAPM
        UWPwithSingleFunds
        ' Further values the callers use.
        AdvisorDefinedFENTATIA = 5
        ApmFilter = 6
        FENTATIAFunds = 7
        Funds = 8
        InvestmentGroup = 9
        InvestorSelection = 10
        [Partial] = 11
        DynamicAlgorithm = 12
        ManagedPortfolio = 13
        Mixed = 14
        NotSelected = 15
        ' Other names the callers use for the values above.
        APM = APMOnly
        ApmDirect = APMOnly
        SingleFunds = SingleFundsOnly
        IndividualFunds = SingleFundsOnly
        UWPAPM = UWPwithAPM
        ''' <summary>
        ''' FENTATIA aliases map onto UWP members, so FENTATIA equals UWPONLY (0), and
        ''' FentatiaCustom equals UWPwithSingleFunds (4).
        ''' </summary>
        FENTATIA = UWPONLY
        FentatiaApm = UWPwithAPM
        Custom = SingleFundsOnly
        FentatiaCustom = UWPwithSingleFunds
    End Enum
End Namespace
