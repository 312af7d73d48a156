''' <summary>
''' Integer ids for the quote program, which can be passed to Localisation.GetText or compared
''' against one another. The ids name screens, controls, status states, input options, payment
''' frequencies and validation messages. The class holds only constants and has no behaviour.
''' Several names share a value, so those names are interchangeable wherever an id is compared or
''' its text is looked up.
''' </summary>
Public Class GCV
    Public Const IdSystemTile As Integer = 1
    Public Const pIdYes As Integer = 50
    Public Const pIdNo As Integer = 60
    Public Const pIdStatusBar As Integer = 100
    ''' <summary>
    ''' The ready, busy and wait ids follow pIdStatusBar (100) as 101, 102 and 103, so each status
    ''' id is the bar id plus one to three.
    ''' </summary>
    Public Const IdStatusReady As Integer = 101
    Public Const IdStatusBusy As Integer = 102
    Public Const IdStatusWait As Integer = 103
    Public Const IdBanner As Integer = 300
    Public Const pIdMenubar As Integer = 400
    Public Const pIdToolbar As Integer = 500
    Public Const pIdForm As Integer = 600
    Public Const IdQuoteOptionHelp As Integer = 140
    Public Const pIdBackdate As Integer = 539
    ''' <summary>
    ''' Form ids step by 1000, from 2000 for the main form up to 10000 for IdFormSave.
    ''' </summary>
    Public Const pIdFormMain As Integer = 2000
    Public Const pIdFormSignOn As Integer = 3000
    Public Const pIdFormBroker As Integer = 4000
    Public Const pIdFormClient As Integer = 5000
    Public Const IdFormProducts As Integer = 6000
    Public Const IdFormBrokerSearch As Integer = 7000
    Public Const pIdFormClientSearch As Integer = 8000
    Public Const pIdFormPrint As Integer = 9000
    Public Const IdFormSave As Integer = 10000
    Public Const IdNone As Integer = 344
    Public Const IdAdd As Integer = 2
    Public Const IdAddresse As Integer = 1001
    Public Const IdDeferredPeriod As Integer = 1020
    Public Const IdClaimEsc As Integer = 1030
    Public Const IdPremiumPayFreq As Integer = 1040
    Public Const IdPremiumPayFreqForFKP As Integer = 1045
    Public Const IdInflation As Integer = 1764
    Public Const IdGewaehlte As Integer = 1769
    Public Const IdGewaehlteFKP As Integer = 2492
    Public Const IdBU As Integer = 1761
    Public Const IdCI As Integer = 1830

    Public Const IdAbilityCalcBasedOn As Integer = 1051
    Public Const IdCalcBasedOnAnnBenefit As Integer = 1052
    Public Const IdGender As Integer = 1060
    Public Const IdGender2 As Integer = 1063
    Public Const IdDataInputOption As Integer = 1090
    ''' <summary>
    ''' Shares 1135 with IdDataInputOptionFlex, so GetText returns the same entry for both names.
    ''' </summary>
    Public Const IdRetireCalcBasedOnPremiumFlex As Integer = 1135
    Public Const IdDataInputOptionFlex As Integer = 1135
    ''' <summary>
    ''' IdOpen and IdSave are 0 and 1. IdSave equals IdSystemTile, so a check by value cannot tell
    ''' these two apart.
    ''' </summary>
    Public Const IdOpen As Integer = 0
    Public Const IdSave As Integer = 1

    ''' <summary>
    ''' The four frequencies run from 0 (monthly) to 3 (annual) with no gaps, so they can be used as
    ''' zero-based positions; for example, 2 is semiannual.
    ''' </summary>
    Public Const IdMonthly As Integer = 0
    Public Const IdQuarterly As Integer = 1
    Public Const IdSemiannual As Integer = 2
    Public Const IdAnnual As Integer = 3
    ''' <summary>
    ''' IdFrequencyOutput has the same value as pIdForm (600). IdFrequencyRetireOutput and
    ''' IdFrequencyOutputLabel both equal 700.
    ''' </summary>
    Public Const IdFrequencyOutput As Integer = 600
    Public Const IdFrequencyRetireOutput As Integer = 700
    Public Const IdFrequencyOutputLabel As Integer = 700
    Public Const IdSaliDynamicRate As Integer = 1772

    Public Const IdSelectOccupationMsg As Integer = 15700

    ''' <summary>
    ''' Message ids fall in separate ranges: 5xx, 66xx, 140xx to 141xx and 157xx.
    ''' </summary>
    Public Const IdInvalidValues As Integer = 502
    Public Const IdInvalidCommenceDate As Integer = 503
    Public Const IdInvalidDateOfBirth As Integer = 14037
    Public Const IdCommDateDOB As Integer = 14038
    Public Const IdInvalidAgeGFV As Integer = 6658
    Public Const IdInvalidAgeSKV As Integer = 6663
    Public Const IdInvalidAgeFlex As Integer = 6673
    Public Const IdSaveOnExit As Integer = 506
    Public Const IdQuoteNameExists As Integer = 509
    Public Const IdNoQuote As Integer = 510
    Public Const IdQuoteDesc As Integer = 511
    Public Const IdQuoteName As Integer = 512
    Public Const IdBrokerName As Integer = 513
    Public Const IdInvalidDate As Integer = 518
    Public Const IdMissingResourceEntry As Integer = 519
    Public Const IdInvalidCessationAge As Integer = 523
    Public Const IdReachedMaxAge As Integer = 524
    ''' <summary>
    ''' Equals IdMissingResourceEntry (519), so both names fetch the same text.
    ''' </summary>
    Public Const IdReachedMinAge As Integer = 519
    Public Const IdMinPremium As Integer = 528
    Public Const IdMaxPremium As Integer = 529
    Public Const idMaxPremiumChild As Integer = 535
    Public Const IdExpireDate As Integer = 532
    ''' <summary>
    ''' Shares 1748 with IdSKVDynamicRate, so the two names resolve to one entry.
    ''' </summary>
    Public Const IdPreClaimEscalation As Integer = 1748
    Public Const IdSKVCalcOn As Integer = 1751
    Public Const IdSKVDynamicRate As Integer = 1748
    Public Const IdCoverType As Integer = 1755
    ''' <summary>
    ''' Equals IdBU (1761), so both names fetch the same text.
    ''' </summary>
    Public Const IdPolicyRiders As Integer = 1761
    Public Const IDBelowMinimumTerm As Integer = 14065
    Public Const IdAboveMaximumTerm As Integer = 14066

    Public Const IDBelowMinimumSumAssured As Integer = 14084
    Public Const IDAboveMaximumSumAssured As Integer = 14085


    Public Const IDBelowMinimumPremium As Integer = 14087
    Public Const IDIncorrectRatioEntry As Integer = 14088
    Public Const IDErrorForPercentageExcess As Integer = 14091

    'Catch Minimum Term Error on 'Get Sum Assured'
    Public Const IDMinTermCheck As Integer = 14098
    Public Const IDWOLMinPremCheck As Integer = 14099
    Public Const IDWOLBothCheck As Integer = 14100

    Public Const IDDDCoverExceedsForFirstLife As Integer = 14102
    Public Const IDDDCoverExceedsForSecondLife As Integer = 14103
    Public Const IDInsufficentAmountsAmend As Integer = 14104
    Public Const IDEnterCoverFirstLife As Integer = 14105
    Public Const IDEnterCoverSecondLife As Integer = 14106
    Public Const IDPercent1to99 As Integer = 14108
    Public Const IDPercent50to99 As Integer = 14109

    'Update of Broker Reference Numbers on CI Form
    Public Const IDErrorForReinpoutOverMax As Integer = 14111

    Public Const IdPremiumPayFreqGNRPlus As Integer = 1777
    Public Const IdMax As Integer = 542
    Public Const IdAnnualPremium As Integer = 543
    Public Const IdIntErrMsg As Integer = 553
    Public Const IdMinSAP As Integer = 558
    Public Const IdMaxSAP As Integer = 559
    Public Const IdDataMonths As Integer = 1804  ' constants for Price month drop down list at Load time
    Public Const IdBeideNoPrintMsg As Integer = 15667

    Public Const IdMinWOPMsg As Integer = 15730     ' Error message : Waiver Of Premium selected was below the minimum required of  € 20.00.
End Class
