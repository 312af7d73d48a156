''' <summary>
''' Holds per-year ResultSets indexed from 0. The Total_ properties add the regular-premium (RP_)
''' and single-premium (SP_) parts at the same index.
''' </summary>
Friend Class Result
    '********************************************************************
    'Regular Pan VALBEREL Values
    '********************************************************************
    Friend GrowthRate As Double
    Friend GrowthRateIndex As Integer
    Friend Frequency As Enumerators.FrequencyType
    Friend PolicyTerm As Integer
    Friend PremiumTerm As Integer
    Friend PolicyTermInMonths As Integer
    ReadOnly Property TotalRenewalCosts(index As Integer) As Double
        Get
            TotalRenewalCosts = RP_RenewalPremiumCost.ValueElement(index) + RP_AdminFee.ValueElement(index) + Total_FENTATIACharge(index) + Total_FundPercentReductionInYear(index)
        End Get
    End Property

    ReadOnly Property RiskCharge(index As Integer) As Double
        Get
            RiskCharge = RP_RiskChargeInYear.ValueElement(index) + SP_RiskCostsInYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property Total_FENTATIACharge(index As Integer) As Double
        Get
            Total_FENTATIACharge = RP_FENTATIA_Charge_ByYear.ValueElement(index) + SP_FENTATIA_Charge.ValueElement(index)
        End Get
    End Property
    ReadOnly Property Total_Benefit_Charge_byYear(index As Integer) As Double
        Get
            Total_Benefit_Charge_byYear = WOP_Charge_ByYear.ValueElement(index) + BU_Charge_ByYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property Total_InitailCostsInYear(index As Integer) As Double
        Get
            ' This property takes a 1-based year and reads element index - 1. The single-premium
            ' initial costs are added only in year 1.
            If index = 1 Then
                Total_InitailCostsInYear = RP_InitailCostsInYear.ValueElement(index - 1) + SP_InitailCosts
            Else
                Total_InitailCostsInYear = RP_InitailCostsInYear.ValueElement(index - 1)
            End If

        End Get
    End Property
    ReadOnly Property Total_FundGrowthInYear(index As Integer) As Double
        Get
            Total_FundGrowthInYear = RP_FundGrowthInYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property Total_FundPercentReductionInYear(index As Integer) As Double
        Get
            Total_FundPercentReductionInYear = RP_FundPercentReductionInYear.ValueElement(index) + SP_FundPercentReductionInYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property Total_SurrenderValue(index As Integer) As Double
        Get
            ' Each part is floored at zero before adding, so a negative regular-premium value
            ' cannot offset the single-premium one. For example, -100 and 500 give 500, not 400.
            Total_SurrenderValue = SharedFunctionality.MaxDouble(RP_SurrenderValue_ByYear(index), CDbl(0)) + SharedFunctionality.MaxDouble(SP_SurrenderValue_ByYear(index), CDbl(0))
        End Get
    End Property
    ReadOnly Property Total_FundValue(index As Integer) As Double
        Get
            ' Each part is floored at zero before adding, as in Total_SurrenderValue, so a
            ' negative fund on one side never reduces the other.
            Total_FundValue = SharedFunctionality.MaxDouble(RP_FundValue_ByYear(index), CDbl(0)) + SharedFunctionality.MaxDouble(SP_FundValue_ByYear(index), CDbl(0))
        End Get
    End Property
    ReadOnly Property RP_FundValue_ByYear(index As Integer) As Double
        Get
            RP_FundValue_ByYear = RP_ULFundValue_ByYear.ValueElement(index) + RP_FENTATIAFundValue_ByYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property SP_FundValue_ByYear(index As Integer) As Double
        Get
            SP_FundValue_ByYear = SP_ULFundValue_ByYear.ValueElement(index) + SP_FENTATIAFundValue_ByYear.ValueElement(index)
        End Get
    End Property
    '''<summary>'ROP' - 'ROP' Less Sum of Riders</summary>
    ReadOnly Property RP_ROPLessSumOfRiders(index As Integer) As Double
        Get
            RP_ROPLessSumOfRiders = RP_SumOfRiders.ValueElement(index)
        End Get
    End Property
    ReadOnly Property RP_SurrenderValue_ByYear(index As Integer) As Double
        Get
            RP_SurrenderValue_ByYear = RP_FENTATIA_SurrenderValue_ByYear.ValueElement(index) + RP_UL_SurrenderValue_ByYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property SP_SurrenderValue_ByYear(index As Integer) As Double
        Get
            SP_SurrenderValue_ByYear = SP_FENTATIA_SurrenderValue_ByYear.ValueElement(index) + SP_UL_SurrenderValue_ByYear.ValueElement(index)
        End Get
    End Property

    ReadOnly Property Total_FENTATIA_SurrenderValue(index As Integer)
        Get
            Total_FENTATIA_SurrenderValue = RP_FENTATIA_SurrenderValue_ByYear.ValueElement(index) + SP_FENTATIA_SurrenderValue_ByYear.ValueElement(index)
        End Get
    End Property
    ReadOnly Property Total_FENTATIA_FundValue(index As Integer) As Double
        Get
            Total_FENTATIA_FundValue = RP_FENTATIAFundValue_ByYear.ValueElement(index) + SP_FENTATIAFundValue_ByYear.ValueElement(index)

        End Get
    End Property
    Function PremiumPaidInMonth(ByVal month As Integer) As Double
        Dim DPaid As Double
        DPaid = 0
        If SharedFunctionality.HasMonthPremium(month, Frequency) Then
            If Not Frequency = Enumerators.FrequencyType.SINGLE_PREM Then
                ' Months are 1-based. (month - 1) \ 12 turns them into a 0-based year, so months 1
                ' to 12 read element 0 and month 13 reads element 1. A single premium pays 0 here,
                ' even in month 1.
                DPaid = RP_Total_ByYear.ValueElement((month - 1) \ 12)
            Else
                DPaid = 0
            End If

        End If
        Return DPaid
    End Function
    Function BUChargePaidInMonth(ByVal Month As Integer) As Double

        Dim DPaid As Double = 0
        If SharedFunctionality.HasMonthPremium(Month, Frequency) Then
            If Not Frequency = Enumerators.FrequencyType.SINGLE_PREM Then
                DPaid = CDbl(BU_Charge_ByYear.ValueElement((Month - 1) \ 12))
            Else
                DPaid = 0
            End If

        End If
        Return DPaid
    End Function
    Function WOPChargePaidInMonth(ByVal Month As Integer) As Double
        Dim DPaid As Double = 0
        If SharedFunctionality.HasMonthPremium(Month, Frequency) Then
            If Not Frequency = Enumerators.FrequencyType.SINGLE_PREM Then
                DPaid = WOP_Charge_ByYear.ValueElement((Month - 1) \ 12)
            Else
                DPaid = 0
            End If
        End If


        Return DPaid
    End Function
    Function TotalWOPChargesPaid() As Double
        Dim i As Integer
        Dim DTotalPaid As Double
        ' Each premium month adds the full value for its year, so the number of months
        ' HasMonthPremium accepts sets the multiple. For example, a quarterly plan over 12 months
        ' adds the year-0 value four times.
        For i = 1 To PolicyTermInMonths
            DTotalPaid = DTotalPaid + WOPChargePaidInMonth(i)
        Next
        Return DTotalPaid
    End Function
    Public Function TotalBUChargesPaid() As Double
        Dim i As Integer
        Dim DTotalPaid As Double
        For i = 1 To PolicyTermInMonths
            DTotalPaid = DTotalPaid + BUChargePaidInMonth(i)
        Next
        Return DTotalPaid
    End Function
    Public Function TotalBenefitsChargesPaid() As Double
        Dim i As Integer
        Dim DTotalPaid As Double
        For i = 1 To PolicyTermInMonths
            DTotalPaid = DTotalPaid + BUChargePaidInMonth(i) + WOPChargePaidInMonth(i)
        Next
        Return DTotalPaid

    End Function
    Public MaxPremiumChargeRatio As Decimal = 0
    Public IsChargePremiumRatioValid As Boolean

    ''' <summary>
    ''' The ratio is checked for each year from 0 to PremiumTerm - 1, so a PremiumTerm of 0 leaves
    ''' the flag True. MaxPremiumChargeRatio is not reset here, so it keeps the highest ratio seen
    ''' across calls and never drops below its starting 0.
    ''' </summary>
    Friend Sub SetPremiumRatioValues(Frequency As Decimal)
        Dim ChargePremiumRatio As Decimal
        IsChargePremiumRatioValid = True

        Dim MAX_GAIO_PREMIUM_RATIO As Decimal = 0.49 'Added in line to avoid error in case of change in premium amount by same percentage.
        'ie. if premium amount is changed by 0.49, then charge premium ratio should be restricted to 0.49 as calculated in case of UserPremium.
        For index As Integer = 0 To PremiumTerm - 1
            ChargePremiumRatio = ChargePremiumRatio_ByYear(index)
            If (MaxPremiumChargeRatio < ChargePremiumRatio) Then
                MaxPremiumChargeRatio = ChargePremiumRatio
            End If
            ' Once a year fails, later years cannot set the flag back to True. A ratio exactly
            ' equal to 0.49 still passes.
            If (IsChargePremiumRatioValid = True) Then 'Check the bench mark if not already failed
                IsChargePremiumRatioValid = (ChargePremiumRatio <= MAX_GAIO_PREMIUM_RATIO)
            End If
        Next
    End Sub

    Friend ReadOnly Property ChargePremiumRatio_ByYear(ByVal Year As Integer) As Decimal
        Get
            ChargePremiumRatio_ByYear = BU_Charge_ByYear.ValueElement(Year) / RP_Total_ByYear.ValueElement(Year)
        End Get
    End Property

    '''<Summary>
    '''Summary' ROP for each year
    '''</Summary>
    Friend RP_ReturnOfPremium As Double = 0
    Friend SP_ReturnOfPremium As Double = 0
    Friend initalCostsOverPremium As New ResultSet
    Friend SP_FENTATIAGuarSV_ByMonth As New ResultSet
    Friend RP_FENTATIAGuarSV_ByMonth As New ResultSet
    Friend RP_Tranche_ByYear As New ResultSet
    Friend RP_SOP_ByMonth As New ResultSet
    Friend RP_UWPSOP_ByMonth As New ResultSet
    Friend BU_SumAssured_ByYear As New ResultSet
    Friend BU_Charge_ByYear As New ResultSet
    Friend WOP_Charge_ByYear As New ResultSet
    Friend ZeroIndexation_RP_FENTATIAGuarSV_ByMonth As ResultSet
    Friend ZeroIndexation_SP_FENTATIAGuarSV_ByMonth As ResultSet
    Friend ZeroIndexation_RP_UWPSOP_ByMonth As ResultSet
    Friend ZeroIndexation_UWPSOP_LessBenefitChargesByYear As ResultSet
    '''<Summary>
    '''Summary' Property holds the value for projected Annuity in case of UpperDecile Projection
    '''</Summary>
    Public MaturityValue_Projected_PremiumLevel As Double
    '''<Summary>
    '''Summary' Property holds the value for projected Annuity in case of UpperDecile Projection
    '''</Summary>
    Public Projected_AnnuityLevel_PremiumLevel As Double
    '''<Summary>
    '''Summary' Property holds the value for projected Annuity in case of UpperDecile Projection
    '''</Summary>
    Public Projected_AnnuityIndex_PremiumLevel As Double
    '''<Summary>
    '''Summary' Property holds the value for projected Annuity in case of UpperDecile Projection
    '''</Summary>
    Public GuaranteedAnnuity_PremiumLevel As Double

    Public YearlyPremArray As New ResultSet

    Public g_dGAF As Double = -1
    Public dGAFPer10k As Double
    Public GAFPerMaturityValue As Double
    Public dGAFzeroPer10k As Double
    Public dAnnFactorLevelPer10k As Double
    Public dAnnFactorIndPer10k As Double
    Public dYear12OnGoingBonus As Double
    Friend dMaximumCoverPrem As Decimal
    Public UWPsplitPercentage As New ResultSet
    Public SinglePremium As Double


    Friend Projected_AnnuityLevel_PremiumIndex As Double = 0
    Friend Projected_AnnuityIndex_PremiumIndex As Double = 0


    Friend RP_FundPercentReductionInYear As New ResultSet
    Friend RP_FundGrowthInYear As New ResultSet
    Friend BonusInYear As New ResultSet
    Friend RP_SurrenderPenalty As New ResultSet
    Friend RP_AdminFee As New ResultSet
    Friend RP_BidOffer As New ResultSet
    Friend RP_Year6Allocation As New ResultSet
    Friend RP_InitailCostsInYear As New ResultSet
    Friend RP_RenewalPremiumCost As New ResultSet
    Friend RenewalCostOverPremium As New ResultSet
    Friend RP_RiskChargeInYear As New ResultSet
    Friend RP_FENTATIA_Charge_ByYear As New ResultSet  '(Renewal Premium) 
    Friend UWPSOP_LessBenefitChargesByYear As New ResultSet  '(Renewal Premium) 

    'Single Premium Values

    Friend SP_InitailCosts As Double
    Friend SP_FENTATIA_Charge As New ResultSet
    Friend SP_FundPercentReductionInYear As New ResultSet
    Friend SP_RiskCostsInYear As New ResultSet
    Friend GuaranteedAnnuity_PremiumIndex As Double = 0
    Friend Projected_AnnuityGAF_PremiumIndex As Double

    Friend RP_Total_ByYear As New ResultSet

    Friend RP_FENTATIAFundValue_ByYear As New ResultSet
    Friend RP_ULFundValue_ByYear As New ResultSet
    Friend SP_FENTATIAFundValue_ByYear As New ResultSet
    Friend SP_ULFundValue_ByYear As New ResultSet
    Friend SP_FENTATIA_SurrenderValue_ByYear As New ResultSet
    Friend SP_UL_SurrenderValue_ByYear As New ResultSet
    Friend RP_FENTATIA_SurrenderValue_ByYear As New ResultSet
    Friend RP_UL_SurrenderValue_ByYear As New ResultSet
    '''<Summary>
    '''Summary' Sum of Benefit of Riders
    '''</Summary>
    Friend RP_SumOfRiders As New ResultSet

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only these sets are emptied. Every other set, the scalar fields and the flags keep their
    ''' values.
    ''' </summary>
    Public Sub Clear()
        RenewalCostOverPremium.Clear()
        RP_Total_ByYear.Clear()
        RP_Year6Allocation.Clear()
        RP_FENTATIA_Charge_ByYear.Clear()
        RP_Tranche_ByYear.Clear()
        RP_SOP_ByMonth.Clear()
        BU_Charge_ByYear.Clear()
        BU_SumAssured_ByYear.Clear()
        initalCostsOverPremium.Clear()


    End Sub
End Class

Friend Class Results
    Public res As New List(Of Result)
    Public dMaximumCoverPrem As Decimal
    Public RIY As Double

    ''' <summary>
    ''' Each Result is cleared in place. The list keeps its entries, and dMaximumCoverPrem and RIY
    ''' are left untouched.
    ''' </summary>
    Public Sub Clear()
        For Each item In res
            item.Clear()
        Next


    End Sub
End Class

'******************************************************************************
'New class for storing statistics during calculations (such as number of iterations etc.)
'***************************************************************************************
Public Class Stats
    Public Sub New(MethodName1 As String, StartDate1 As Date)
        Me.MethodName = MethodName1
        Me.StartDate = StartDate1
    End Sub
    Friend Property MethodName As String
    Friend Property StartDate As Date

End Class

Public Class Tests
    Friend IsBenefitExceedsMax As Boolean 'This flag indicates (To aviod UI processing) in UI proces that rider benifit charge exceeds capacity value.

    ''' <summary>
    ''' IsBenefitExceedsMax is not reset here.
    ''' </summary>
    Friend Sub Clear()
        IsMaximumInvoked = False
        IsMinimumInvoked = False
        glblBenfitIncreaseMin = False
        Me.IsRecalculationInvoked = False
    End Sub
    Property IsRecalculationInvoked As Boolean
    Friend IsMinimumInvoked As Boolean
    Friend IsMaximumInvoked As Boolean
    Public glblBenfitIncreaseMin As Boolean
End Class
'<summary>
'Result Set object to hold values of projection projection. This should be usable across rules in complete projection. 
'Any values that needs to be stored, in future or across rules for later reuse should be prefarable stored in these 
'Structure
'It mimics List of list
'<summary> 
''' <summary>
''' A growable list of Double indexed from 0. Reads beyond the end return 0 rather than throwing.
''' </summary>
Class ResultSet

    ''' <summary>
    ''' Use to get total number of elements in the list
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Count As Integer
        Get
            Return _ValueElement.Count
        End Get
    End Property

    Friend ReadOnly Property MaxValue(ByVal LowerRange As Integer, ByVal UpperRange As Integer) As Double
        Get
            Dim dMaxVal As Double = 0

            ' Returns 0 when the set is empty or LowerRange is past the end, so a 0 result cannot
            ' tell missing data from a real maximum. UpperRange is clamped to the last index, and
            ' both ends are inclusive.
            If _ValueElement.Count > 0 And _ValueElement.Count > LowerRange Then
                LowerRange = FixLowerRange(LowerRange)
                UpperRange = FixUpperRange(UpperRange)
                dMaxVal = _ValueElement.GetRange(LowerRange, UpperRange - LowerRange + 1).ToArray.Max

            End If

            Return dMaxVal

        End Get
    End Property
    '''<Summary>
    ''' To evalue maximum value of the _ValueElement list
    '''</Summary>
    Friend ReadOnly Property MaxValue As Double
        Get
            Dim dMaxVal As Double = 0

            ' An empty set gives 0 here instead of letting Max throw.
            If _ValueElement.Count > 0 Then
                dMaxVal = _ValueElement.ToArray.Max
            End If

            Return dMaxVal

        End Get
    End Property

    Friend ReadOnly Property MinValue As Double
        Get
            Dim dMinVal As Double = 0

            If _ValueElement.Count > 0 Then

                dMinVal = _ValueElement.ToArray.Min

            End If

            Return dMinVal

        End Get
    End Property

    Friend ReadOnly Property MinValue(ByVal LowerRange As Integer, ByVal UpperRange As Integer) As Double
        Get
            Dim dMinVal As Double = 0

            ' Returns 0 when the set is empty or LowerRange is past the end. UpperRange is clamped
            ' to the last index, and both ends are inclusive.
            If _ValueElement.Count > 0 And _ValueElement.Count > LowerRange Then
                LowerRange = FixLowerRange(LowerRange)
                UpperRange = FixUpperRange(UpperRange)
                dMinVal = _ValueElement.GetRange(LowerRange, UpperRange - LowerRange + 1).ToArray.Min
            Else

            End If

            Return dMinVal

        End Get
    End Property

    Friend ReadOnly Property Sum As Double
        Get
            Sum = _ValueElement.Sum
        End Get
    End Property

    Friend ReadOnly Property Sum(ByVal UpperRange As Integer) As Double
        Get
            Sum = Sum(0, UpperRange)

        End Get
    End Property


    Friend ReadOnly Property Sum(ByVal LowerRange As Integer, ByVal UpperRange As Integer) As Double
        Get
            LowerRange = FixLowerRange(LowerRange)
            UpperRange = FixUpperRange(UpperRange)

            Sum = 0

            ' When the clamped bounds are equal, the result is that one element, or 0 if it lies
            ' past the end.
            If (LowerRange = UpperRange) Then
                If (_ValueElement.Count > LowerRange) Then
                    Sum = _ValueElement.Item(LowerRange)
                Else

                End If

            ElseIf _ValueElement.Count > 0 And _ValueElement.Count > LowerRange Then
                Sum = _ValueElement.GetRange(LowerRange, UpperRange - LowerRange + 1).Sum

            End If
        End Get
    End Property

    ''' <summary>
    ''' A negative lower bound becomes 0.
    ''' </summary>
    Private Function FixLowerRange(ByVal LowerRange As Integer) As Integer
        If LowerRange < 0 Then
            LowerRange = 0
        End If
        Return LowerRange

    End Function

    ''' <summary>
    ''' Clamps to the last index. An empty set gives 0.
    ''' </summary>
    Private Function FixUpperRange(ByVal UpperRange As Integer) As Integer
        If _ValueElement.Count > 0 Then


            If UpperRange > _ValueElement.Count - 1 Then
                UpperRange = _ValueElement.Count - 1
            End If
        Else

            UpperRange = 0

        End If
        Return UpperRange

    End Function
    Private _ValueElement As New List(Of Double)

    ''' <summary>
    '''Use to GET/SET one element from the list indicated by index.
    ''' </summary>
    ''' <param name="index"></param>
    ''' <value>index of the element to get </value>
    ''' <returns>value at the indicated index. In case, index is out of the range 0 is returned</returns>
    Public Default Property ValueElement(ByVal index As Integer) As Double
        Get

            ' Any index at or past the end reads as 0 rather than throwing, so a year that was
            ' never calculated looks like a zero value.
            If (_ValueElement.Count > index) Then
                ValueElement = _ValueElement.Item(index)
            Else
                ValueElement = 0
            End If
        End Get
        Set(value As Double)
            ' Writing past the end pads the list with Nothing, which is 0 for Double. For example,
            ' setting index 3 on an empty set gives 0, 0, 0, value.
            If (_ValueElement.Count <= index) Then
                While (_ValueElement.Count) < index + 1
                    _ValueElement.Add(Nothing)
                End While
            End If
            _ValueElement.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes element 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        _ValueElement.Clear()

    End Sub


End Class

Class ResultSetGroup
    Private _Resultset As New List(Of ResultSet)

    Public Default Property ResultSet(ByVal index As Integer) As ResultSet
        Get
            ' Reading an index also creates any missing sets, so a read grows the list. For
            ' example, index 2 on an empty group creates three sets.
            If (_Resultset.Count <= index) Then
                While (_Resultset.Count) < (index + 1)
                    _Resultset.Add(New ResultSet)
                End While
            End If
            Return _Resultset.Item(index)
        End Get
        Set(value As ResultSet)
            If (_Resultset.Count <= index) Then
                While (_Resultset.Count) < (index + 1)
                    _Resultset.Add(New ResultSet)
                End While
            End If
            _Resultset.Item(index) = value
        End Set
    End Property

End Class
Class SharedFunctionality

    ''' <summary>
    ''' CurrentMonth is 1-based and counted from the plan start. Annual premiums fall in months 1,
    ''' 13 and 25, half-yearly in 1, 7 and 13, quarterly in 1, 4, 7 and 10, and a single premium
    ''' only in month 1. Any other frequency value gives False.
    ''' </summary>
    Shared Function HasMonthPremium(ByVal CurrentMonth As Integer, ByVal Frequency As Enumerators.FrequencyType) As Boolean
        HasMonthPremium = False


        If Frequency = Enumerators.FrequencyType.SINGLE_PREM Then
            HasMonthPremium = (CurrentMonth = 1)
        ElseIf Frequency = Enumerators.FrequencyType.ANNUAL Then
            If (CurrentMonth - 1) Mod 12 = 0 Then
                HasMonthPremium = True
            End If
        ElseIf Frequency = Enumerators.FrequencyType.HALF_YEARLY Then
            If (CurrentMonth - 1) Mod 6 = 0 Then
                HasMonthPremium = True
            End If
        ElseIf Frequency = Enumerators.FrequencyType.QUARTERLY Then
            If (CurrentMonth - 1) Mod 3 = 0 Then
                HasMonthPremium = True
            End If
        ElseIf Frequency = Enumerators.FrequencyType.MONTHLY Then
            HasMonthPremium = True
        End If
    End Function
    ''' <summary>
    ''' For example, 1.231 to 2 places becomes 123.1, then 124, giving 1.24. Negative values move
    ''' toward zero, so -1.239 gives -1.23. The scaling is done in Double, so a value like 1.1 can
    ''' scale to just above 110 and round up to 1.11.
    ''' </summary>
    Shared Function DecimalCeiling(ByVal DoubleValue As Double, ByVal PlaceOfDecimals As Integer) As Double
        'Use to perform the ceiling However unlike typical method as .Net ceiling, this method performs ceiling after specific number of decimals
        'specified by PlaceofDecimals
        Return Math.Ceiling(DoubleValue * (10 ^ PlaceOfDecimals)) / (10 ^ PlaceOfDecimals)

    End Function


    ''' <summary>
    ''' Counts the premiums still due after s years at Freq payments a year. For example, Prem 50,
    ''' PremTerm 10, s 3 and Freq 12 give 50 × 7 × 12 = 4200. An s greater than PremTerm gives a
    ''' negative total.
    ''' </summary>
    Public Shared Function GetSumofPremiums(ByVal s As Long, ByVal Prem As Double, ByVal Freq As Long, ByVal PremTerm As Long) As Double
        'use to Sum the total premium paid for Premium Term for s years

        Return Prem * (PremTerm - s) * Freq
    End Function

    Shared Function MaxDecimal(ByRef a As Decimal, ByRef b As Decimal) As Decimal

        If a > b Then
            MaxDecimal = a
        Else
            MaxDecimal = b
        End If
    End Function

    '@summary This method returns the Maximum value of the two double variables.
    Shared Function MaxDouble(ByRef a As Double, ByRef b As Double) As Double
        If (a > b) Then
            Return a
        Else
            Return b
        End If

    End Function
    Shared Function MaxInteger(ByRef a As Integer, ByRef b As Integer) As Integer
        If (a > b) Then
            Return a
        Else
            Return b
        End If

    End Function
    '@summary This method returns the Minimum value of the two double variables.
    Shared Function MinDouble(ByRef a As Double, ByRef b As Double) As Double
        If (a < b) Then
            Return a
        Else
            Return b
        End If

    End Function
    '@summary This method returns the Minimum value of the two Integer variables.
    Shared Function MinInteger(ByRef a As Integer, ByRef b As Integer) As Integer
        If (a < b) Then
            Return a
        Else
            Return b
        End If

    End Function
    ''' <summary>
    ''' sDOB is ByRef and is rewritten in place, so the caller's string changes too. Every "-"
    ''' becomes "/", so "02-12-1991" becomes "02/12/1991".
    ''' </summary>
    Shared Function ReformatDOB(ByRef sDOB As String) As String

        If InStr(sDOB, "-") > 0 Then
            Do
                Mid(sDOB, InStr(sDOB, "-"), 1) = "/"
            Loop While InStr(sDOB, "-") > 0
        End If

        ReformatDOB = sDOB

    End Function

    Shared Function ReformatDOB2(ByRef sDOB As String) As String

        If Left(sDOB, 1) = 0 Then ' DOB: eg. 02/12/1991
            ReformatDOB2 = Format(sDOB, "0#/##/####")
        Else ' DOB: eg. 12/09/1980            
            ReformatDOB2 = Format(sDOB, "##/##/####")
        End If

    End Function


    ''' <summary>
    ''' For example, take a birth date of 12 Sep 1980 and a plan start of 1 Jun 2020. DateDiff
    ''' counts 40 year boundaries, adding 1 gives 41, and the September birthday falling after June
    ''' brings it to 40. A birthday on the start date itself is not subtracted.
    ''' </summary>
    Shared Function GetAgeNextBirthday(ByRef sTempDOB As Date, ByRef PlanStartDate As Date) As Integer

        'This  function is used to  return the age next birthday of the client as at the Plan Start Date
        'by subtracting  year of birth from the year of the Plan Start Date and adding 1.
        'IF the birthday in that year falls after the Plan Start Date then subtract 1


        Dim sAge As Long, iAge As Integer, TempDOBMonth As Integer, TempdobDay As Integer
        Dim PlanStartDateMonth As Integer, PlanStartDateDay As Integer

        sAge = DateDiff(DateInterval.Year, sTempDOB, PlanStartDate) + 1
        TempDOBMonth = DatePart(DateInterval.Month, sTempDOB)
        TempdobDay = DatePart(DateInterval.Day, sTempDOB)

        PlanStartDateMonth = DatePart(DateInterval.Month, PlanStartDate)
        PlanStartDateDay = DatePart(DateInterval.Day, PlanStartDate)


        'if month of DOB is > month of Plan Start Date
        If TempDOBMonth > PlanStartDateMonth Then
            sAge = sAge - 1
        ElseIf TempDOBMonth = PlanStartDateMonth Then
            'if same month, check day comes before the Plan Start Date
            If TempdobDay > PlanStartDateDay Then
                sAge = sAge - 1
            End If
        End If

        iAge = Convert.ToInt32(sAge)

        Return iAge
    End Function
    ''' <summary>
    ''' The day is capped at 28 for February in every year, and at 30 for April, June, September and
    ''' November. Other months return the day unchanged. The result is the number converted to a
    ''' String.
    ''' </summary>
    Shared Function LastDateOfTheMonth(ByRef intDay As Integer, ByRef intMonth As Integer) As String

        Dim intLastDate As Integer

        intLastDate = intDay

        Select Case intMonth

            Case 2
                If intDay > 28 Then intLastDate = 28
            Case 4, 6, 9, 11
                If intDay > 30 Then intLastDate = 30

        End Select
        LastDateOfTheMonth = intLastDate

    End Function

End Class
