Namespace Products.GNP

    
    ''' <summary>
    ''' Implicit 0 to 4, in the same order as the FKP and GNR enums.
    ''' </summary>
    Public Enum FundSelection
        
        ''' <summary>
        ''' UWPONLY is 0, so it is what an unset FundSelection field holds.
        ''' </summary>
        UWPONLY
        
        APMOnly
        
        SingleFundsOnly
        
        UWPwithAPM
        
        UWPwithSingleFunds
        ' Further values the callers use.
        AdvisorDefinedFENTATIA = 5
        AllocateFundSelection = 6
        AllocatedFunds = 7
        ''' <summary>
        ''' Value 8 is skipped, as are 10 and 11 before DualF.
        ''' </summary>
        BothSelectedFundAPMOnly = 9
        DualF = 12
        DualR = 13
        ''' <summary>
        ''' FENTATIAFunds is a value of its own, 14, unlike the alias FENTATIAFundsOnly, which is 0.
        ''' </summary>
        FENTATIAFunds = 14
        FWP = 15
        FundSelectedNoAPM = 16
        FundSelectionWithAPM = 17
        Funds = 18
        ManuallySelectFunds = 19
        [Partial] = 20
        ''' <summary>
        ''' UWPandManual is 24, separate from UWPwithSingleFunds (4), while UWPandAPM further down
        ''' is an alias of 3; values 21 to 23 are unused.
        ''' </summary>
        UWPandManual = 24
        VL = 26
        ConventionalFixed = 28
        ''' <summary>
        ''' Values 25, 27 and 29 to 32 are unused, so casting them yields an undefined
        ''' FundSelection.
        ''' </summary>
        UnitizedFixed = 33
        ' Other names the callers use for the values above.
        APM = APMOnly
        ''' <summary>
        ''' These aliases all map onto 0 to 4, so a comparison by value treats each alias and its
        ''' base member as one case, and ToString may return any of their names.
        ''' </summary>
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
        SpecifiedPercentageFENTATIA = UWPONLY
        SelectedFundsFENTATIADefaultAll = APMOnly
        CombinedUWPandAPM = UWPwithAPM
        DefaultFundFENTATIADefaultAll = SingleFundsOnly
        SelectedFundsFENTATIAFund10020 = UWPwithSingleFunds
        UniversalWithdrawalPension = UWPONLY
        Anageb_Partizipation = APMOnly
        CustomerSelectedFunds = SingleFundsOnly
        FENTATIAFundsWithAPM = UWPwithAPM
        FENTATIAFundsWithCustomerSelectedFunds = UWPwithSingleFunds
    End Enum

End Namespace
