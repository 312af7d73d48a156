' Fund selection modes: five core modes at 0 to 4, further modes fixed at 5 to 18, and aliases
' that resolve to the core five.
Namespace Products.GNR

    Public Enum FundSelection
        UWPONLY
        APMOnly
        SingleFundsOnly
        UWPwithAPM
        UWPwithSingleFunds
        ' Further values the callers use.
        PremiumDifferences = 5
        APMStandardAndFENTATIAStrategy = 6
        APMStandardStrategy = 7
        APMUWPOnly = 8
        AdvancedProtectionManagement = 9
        AllocatedFunds = 10
        CustomStategy = 11
        CustomStrategyAndFENTATIAStrategy = 12
        FENTATIAFund = 13
        FENTATIAOnly = 14
        ManuallySelectFunds = 15
        NoFENTATIA = 16
        UWPandAPM = 17
        UWPandManual = 18
        ' Other names the callers use for the values above.
        APM = APMOnly
        ''' <summary>
        ''' FENTATIA and FENTATIAFundsOnly equal UWPONLY (0), which is a different value from the
        ''' member FENTATIAOnly (14).
        ''' </summary>
        FENTATIA = UWPONLY
        SF = SingleFundsOnly
        FENTATIA_SF = UWPwithSingleFunds
        FENTATIA_APM = UWPwithAPM
        ''' <summary>
        ''' This alias and SingleFundsWithFENTATIA equal UWPwithSingleFunds (4), while FENTATIA_APM
        ''' equals UWPwithAPM (3).
        ''' </summary>
        FENTATIA_APM_SelectedFunds = UWPwithSingleFunds
        ExistingFunds = SingleFundsOnly
        FENTATIAFundsOnly = UWPONLY
        AssetProtegenerationWeightFundOnly = APMOnly
        AssetProteGenerationWEightFund = UWPwithAPM
        SingleFundsWithFENTATIA = UWPwithSingleFunds
    End Enum
End Namespace
