' Stores the output of one projection: year- and month-indexed ResultSet series, mostly split into
' regular-premium (RP_) and single-premium (SP_) parts, plus single figures. Indexed read-only
' properties add the RP and SP series at the same 0-based year index, and TotalRenewalCosts is the
' default property, so result(i) gives year i's renewal costs. The monthly helpers turn a 1-based
' month into that year index and return a yearly figure only in premium months of a
' non-single-premium frequency. Results keeps a list of Result objects with RIY and two Boolean
' flags.
Option Strict On

Friend Class Result

    Friend RP_ReturnOfPremium_FinalYear As Double = 0
    Friend Frequency As Enumerators.FrequencyType
    Friend RP_ReturnOfPremium As Double
    Friend SP_ReturnOfPremium As Double
    Friend BU_Charge_ByYear As New ResultSet()
    Friend WOP_Charge_ByYear As New ResultSet()
    Friend BU_SumAssured_ByYear As New ResultSet()
    Friend Total_BU_SumAssured_ByYear As New ResultSet()
    Friend RegularPremium_ByYearArray As New ResultSet()

    'INSERT NEWLY Added FIELDS FOR TABLE VIEW OF RESULT OBJECT - DO NOT RENAME 
    ' TABLE VIEW WILL BREAK IF RESULT OBJECT IS CHANGED
    Public MaturityValue_Projected_PremiumLevel As Double
    Public Projected_AnnuityLevel_PremiumLevel As Double = 0
    Public Projected_AnnuityIndex_PremiumLevel As Double = 0
    Public GuaranteedAnnuity_PremiumLevel As Double = 0
    Public MaturityValue_Projected_PremiumIndex As Double
    ''' <summary>
    ''' These three, like the four surrender-value sets further down, are not created here and stay
    ''' Nothing until assigned; using a member of one before that throws NullReferenceException.
    ''' </summary>
    Friend ZeroIndexation_RP_FENTATIAGuarSV_ByMonth As ResultSet
    Friend ZeroIndexation_SP_FENTATIAGuarSV_ByMonth As ResultSet
    Friend ZeroIndexation_RegularSOP_ByMonth As ResultSet
    Friend MemFeeCharge_ByMonth As New ResultSet()
    Public idash As Double
    Public Total_idash As Double
    Public FundMgmtFee_idash As Double
    Public GuaranteedAnnuity_PremiumIndex As Double = 0

    'END INSERT NEWLY Added FIELDS FOR TABLE VIEW OF RESULT OBJECT - DO NOT RENAME 
    ' TABLE VIEW WILL BREAK IF RESULT OBJECT IS CHANGED
    Public GAF As Double = -1
    Public GAFPer10k As Double
    Public AnnuityFactorLevelPer10k As Double
    Public SinglePremium As Double

    Public RegularPremium_ByYear As New ResultSet()

    Public SP_UL_SurrenderValue_ByYear As ResultSet
    Public SP_FENTATIA_SurrenderValue_ByYear As ResultSet
    Public RP_FENTATIA_SurrenderValue_ByYear As ResultSet
    Public RP_UL_SurrenderValue_ByYear As ResultSet


    Friend FinalPremPaidNetOfWOP As Double
    Friend Year12OnGoingBonus As Double
    Friend TermInYears As Integer
    Friend MaximumCoverPrem As Double
    Friend dSelectedCoverPrem As Double
    Friend Projected_AnnuityLevel_PremiumIndex As Double = 0
    Friend Projected_AnnuityIndex_PremiumIndex As Double = 0

    Friend RP_TotalPremiumsPaid As Double

    Friend SP_FENTATIAFundValue_ByYear As New ResultSet
    Friend RP_FENTATIAFundValue_ByYear As New ResultSet

    Friend RP_SurrenderValue_ByYear As New ResultSet
    Friend SP_SurrenderValue_ByYear As New ResultSet


    Friend RP_SurrenderPenalty As New ResultSet
    Friend SP_SurrenderPenalty As New ResultSet

    Friend RP_FinalAnnuityBasic As New ResultSet()
    Friend SP_FinalAnnuityBasic As New ResultSet()

    Friend Total_LifeCover_SA_ByYear As New ResultSet
    Friend RP_FENTATIAGuarSV_ByMonth As New ResultSet()
    Friend SP_FENTATIAGuarSV_ByMonth As New ResultSet()
    Friend RegularSOP_ByMonth As New ResultSet()


    Friend RP_FundPercentReduction_ByYear As New ResultSet
    Friend RP_FundGrowthInYear As New ResultSet
    Friend BonusInYear As New ResultSet

    Friend RP_AdminFee As New ResultSet
    Friend RP_BidOffer As New ResultSet
    Friend RP_Year6Allocation As New ResultSet
    Friend RP_InitailCostsToYear As New ResultSet
    Friend RP_RenewalPremiumCost_ByYear As New ResultSet
    Friend RP_RiskCharge_ByYear As New ResultSet
    Friend RP_FENTATIA_Charge_ByYear As New ResultSet
    Friend SP_InitailCosts_ByYear As New ResultSet
    Friend SP_FENTATIA_Charge As New ResultSet

    Friend SP_FundPercentReductionInYear As New ResultSet
    Friend SP_FundGrowthInYear As New ResultSet

    Friend SP_RiskCostsInYear As New ResultSet

    Friend GuaranteedAnnuityCharge As New ResultSet

    Friend BU_Charge As New ResultSet

    Friend RP_Tranche_ByYear As New ResultSet

    Friend RP_Total_ByYear As New ResultSet
    Friend PUP_MaturityValue As New ResultSet
    Friend PUP_AnnuityValue As New ResultSet

    Private _GrowthRate As Double
    Private _GrowthRateIndex As Integer
    Private _TermInMonths As Integer
    ''' <summary>
    ''' The year index is (month − 1) \ 12, so months 1 to 12 read element 0 and month 13 reads
    ''' element 1. The stored yearly value is returned as is, with no split by frequency; months
    ''' without a premium and a SINGLE_PREM frequency give 0.
    ''' </summary>
    Public Function PremiumPaidInMonth(month As Integer) As Double
        Dim Result As Double = 0
        If SharedFunctionality.HasMonthPremium(month, Me.Frequency) Then
            If Me.Frequency <> Enumerators.FrequencyType.SINGLE_PREM Then

                Result = Me.RP_Total_ByYear.ValueElement((month - 1) \ 12)
            Else
                Result = 0
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Same month-to-year mapping and zero cases as PremiumPaidInMonth, reading BU_Charge_ByYear;
    ''' WOPChargePaidInMonth below does the same with WOP_Charge_ByYear.
    ''' </summary>
    Public Function BUChargePaidInMonth(Month As Integer) As Double
        Dim Result As Double = 0
        If SharedFunctionality.HasMonthPremium(Month, Me.Frequency) Then
            If Me.Frequency <> Enumerators.FrequencyType.SINGLE_PREM Then

                Result = Me.BU_Charge_ByYear.ValueElement((Month - 1) \ 12)
            Else
                Result = 0
            End If
        End If
        Return Result
    End Function

    Public Function WOPChargePaidInMonth(ByVal Month As Integer) As Double
        Dim Result As Double = 0
        If SharedFunctionality.HasMonthPremium(Month, Me.Frequency) Then
            If Me.Frequency <> Enumerators.FrequencyType.SINGLE_PREM Then

                Result = Me.WOP_Charge_ByYear.ValueElement((Month - 1) \ 12)
            Else
                Result = 0
            End If
        End If
        Return Result
    End Function

    Public Sub New()
    End Sub

    Public Property GrowthRate As Double
        Get
            Return Me._GrowthRate
        End Get
        Set(value As Double)
            Me._GrowthRate = value
        End Set
    End Property

    Public Property GrowthRateIndex As Integer
        Get
            Return _GrowthRateIndex
        End Get
        Set(value As Integer)
            _GrowthRateIndex = value
        End Set
    End Property

    Public Property TermInMonths As Integer
        Get
            Return _TermInMonths
        End Get
        Set(value As Integer)
            _TermInMonths = value
        End Set
    End Property

    ''' <summary>
    ''' Adds six year-i amounts: renewal premium cost, admin fee, year-6 allocation, guaranteed
    ''' annuity charge, and the RP-plus-SP totals of FENTATIA charge and fund percent reduction.
    ''' </summary>
    Default Public ReadOnly Property TotalRenewalCosts(Index As Integer) As Double
        Get
            Return Me.RP_RenewalPremiumCost_ByYear.ValueElement(Index) + Me.RP_AdminFee.ValueElement(Index) + Me.Total_FENTATIACharge(Index) +
                   Me.Total_FundPercentReductionInYear(Index) + Me.RP_Year6Allocation.ValueElement(Index) + Me.GuaranteedAnnuityCharge.ValueElement(Index)
        End Get
    End Property


    ''' <summary>
    ''' Combines the regular-premium risk charge with the single-premium risk costs for the same
    ''' year index.
    ''' </summary>
    Public ReadOnly Property RiskCharge(Index As Integer) As Double
        Get
            Return Me.RP_RiskCharge_ByYear.ValueElement(Index) + Me.SP_RiskCostsInYear.ValueElement(Index)
        End Get
    End Property

    Public ReadOnly Property Total_FENTATIACharge(Index As Integer) As Double
        Get
            Return Me.RP_FENTATIA_Charge_ByYear.ValueElement(Index) + Me.SP_FENTATIA_Charge.ValueElement(Index)
        End Get
    End Property

    Public ReadOnly Property Total_InitailCostsInYear(Index As Integer) As Double
        Get
            Return Me.RP_InitailCostsToYear.ValueElement(Index) + Me.SP_InitailCosts_ByYear.ValueElement(Index)
        End Get
    End Property

    Public ReadOnly Property Total_FundGrowthInYear(Index As Integer) As Double
        Get
            Return Me.RP_FundGrowthInYear.ValueElement(Index) + Me.SP_FundGrowthInYear.ValueElement(Index)
        End Get
    End Property

    Public ReadOnly Property Total_FundPercentReductionInYear(Index As Integer) As Double
        Get
            Return Me.RP_FundPercentReduction_ByYear.ValueElement(Index) + Me.SP_FundPercentReductionInYear.ValueElement(Index)
        End Get
    End Property

    ''' <summary>
    ''' Penalties are added as stored, with no floor, unlike the surrender and fund value totals
    ''' below.
    ''' </summary>
    Public ReadOnly Property Total_SurrenderPenalty(Index As Integer) As Double
        Get
            Return Me.SP_SurrenderPenalty.ValueElement(Index) + Me.RP_SurrenderPenalty.ValueElement(Index)
        End Get
    End Property

    ''' <summary>
    ''' Each side is floored at 0 before adding, so a negative part cannot reduce the total: RP −200
    ''' and SP 1,000 give 1,000, not 800.
    ''' </summary>
    Public ReadOnly Property Total_SurrenderValue(Index As Integer) As Double
        Get
            Return MaxDouble(Me.RP_SurrenderValue_ByYear.ValueElement(Index), 0) + MaxDouble(Me.SP_SurrenderValue_ByYear.ValueElement(Index), 0)
        End Get
    End Property

    ''' <summary>
    ''' Same zero floor per side as Total_SurrenderValue, applied to the FENTATIA fund values.
    ''' </summary>
    Public ReadOnly Property Total_FundValue(Index As Integer) As Double
        Get
            Return MaxDouble(Me.RP_FENTATIAFundValue_ByYear.ValueElement(Index), 0) + MaxDouble(Me.SP_FENTATIAFundValue_ByYear.ValueElement(Index), 0)
        End Get
    End Property
    Public ReadOnly Property Total_FinalAnnuityBasic(Index As Integer) As Double
        Get
            Return Me.RP_FinalAnnuityBasic.ValueElement(Index) + Me.SP_FinalAnnuityBasic.ValueElement(Index)
        End Get
    End Property

    ''' <summary>
    ''' Empties only the series listed here; every other series, including most SP ones, the
    ''' surrender, penalty and charge sets and the ZeroIndexation sets, and every scalar keep their
    ''' values until overwritten, so a reused Result still holds them from the last run.
    ''' </summary>
    Friend Sub Clear()
        RegularPremium_ByYear.Clear()
        RP_Total_ByYear.Clear()
        RP_FundPercentReduction_ByYear.Clear()
        RP_Year6Allocation.Clear()
        RP_RenewalPremiumCost_ByYear.Clear()
        RP_RiskCharge_ByYear.Clear()
        RP_FENTATIA_Charge_ByYear.Clear()


        RP_FENTATIAFundValue_ByYear.Clear()
        SP_FENTATIAFundValue_ByYear.Clear()
        RP_Tranche_ByYear.Clear()
        RegularSOP_ByMonth.Clear()
        RegularSOP_ByMonth.Clear()
        BU_Charge_ByYear.Clear()

        BU_SumAssured_ByYear.Clear()
        Total_BU_SumAssured_ByYear.Clear()

    End Sub

End Class

''' <summary>
''' Holds a list of Result objects in res, which starts empty, alongside RIY and two flags that
''' start False.
''' </summary>
Friend Class Results
    Public res As List(Of Result)
    Public RIY As Double
    Friend MinimumInvoked As Boolean
    Friend MaximumInvoked As Boolean

    Public Sub New()
        res = New List(Of Result)

        MaximumInvoked = False
        MinimumInvoked = False
    End Sub

    ''' <summary>
    ''' Clears each Result in place; the list keeps its entries, and RIY and both flags are not
    ''' reset.
    ''' </summary>
    Public Sub Clear()
        Dim r As Result
        For Each r In res
            r.Clear()

        Next
    End Sub


End Class
