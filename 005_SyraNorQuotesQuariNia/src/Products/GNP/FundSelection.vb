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
        ' Further values the callers use.
        AdvisorDefinedFENTATIA = 5
        AllocateFundSelection = 6
        AllocatedFunds = 7
        Anageb_Partizipation = 8
        BothSelectedFundAPMOnly = 9
        CombinedUWPandAPM = 10
        DefaultFundFENTATIADefaultAll = 11
        DualF = 12
        DualR = 13
        FENTATIAFunds = 14
        FWP = 15
        FundSelectedNoAPM = 16
        FundSelectionWithAPM = 17
        Funds = 18
        ManuallySelectFunds = 19
        [Partial] = 20
        SelectedFundsFENTATIADefaultAll = 21
        SelectedFundsFENTATIAFund10020 = 22
        SpecifiedPercentageFENTATIA = 23
        UWPandManual = 24
        UniversalWithdrawalPension = 25
        VL = 26
        ConventionalFixed = 28
        CustomerSelectedFunds = 29
        FENTATIAFundsWithAPM = 30
        FENTATIAFundsWithCustomerSelectedFunds = 31
        UnitizedFixed = 33
        ' Other names the callers use for the values above.
        APM = APMOnly
        AllocateAPMOnly = APMOnly
        FENTATIA = UWPONLY
        FENTATIAFundsOnly = UWPONLY
        UWPAPM = UWPwithAPM
        UWPandAPM = UWPwithAPM
        FentatiaApm = UWPwithAPM
        SingleFunds = SingleFundsOnly
        Custom = SingleFundsOnly
        UWPwithSingleFund = UWPwithSingleFunds
        Blended = SingleFundsOnly
        MultipleBlended = UWPwithSingleFunds
        FentatiaCustom = UWPwithSingleFunds
        MinimumRentenGarantieFond = UWPONLY
        MinimumRentenGarantieFondANDAPM = UWPwithAPM
        MinimumRentenGarantieFondANDSelectedFunds = UWPwithSingleFunds
        SelectedFunds = SingleFundsOnly
    End Enum

End Namespace
