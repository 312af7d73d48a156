' Holds the results of one GNP quote calculation: premiums, maturity values, annuity projections,
' flags about recalculation and limits, per-year figures and benefit settings. Every value is
' written by callers through the property setters, and nothing here computes them. Per-year
' figures sit in fixed-size arrays reached through parameterised properties. IsEqual compares a
' chosen subset of fields with another output and hands the benefit comparisons to the benefit
' objects themselves.
Imports SyraNor.Quotes.QuariNia.Benefits

Namespace Products.GNP
Public Class GNP_Output

    'New Code for Multiple Premium CR
    Private _FinalRegularPremium(99) As Decimal
    ''' <summary>
    ''' Neither GIR field is compared in IsEqual, so two outputs that differ only here still count
    ''' as equal.
    ''' </summary>
    Public Property isValidGIRAnnuity As Boolean = False
    Public Property projectedAnnuity_GIR As Decimal = 0.0D
    ''' <summary>
    ''' A 4 by 100 grid: the first index is the rate (0 to 3) and the second is the year (0 to 99),
    ''' both reached through FundValues.
    ''' </summary>
    Private _FundValues(3, 99) As Decimal

    ''' <summary>
    ''' Change for Premium Recalculation CR - 21st May 2020 START 
    ''' Output Extra Values 
    ''' </summary>
    Public Property BUBenefit() As Benefits.BUSettings = New Benefits.BUSettings()

    ''' <summary>
    ''' Each new output gets fresh benefit objects, so IsEqual can call WOPBenefit.IsEqual without a
    ''' null check unless a caller assigns Nothing.
    ''' </summary>
    Public Property WOPBenefit() As WOPSettings = New Benefits.WOPSettings()

    ''' <summary>
    ''' DisabilityBenefit and LifeCoverBenefit are not part of IsEqual.
    ''' </summary>
    Public Property DisabilityBenefit() As Benefits.DisablilityBenefitSettings = New Benefits.DisablilityBenefitSettings()

    Public Property LifeCoverBenefit() As Benefits.LifeCoverBenefit = New Benefits.LifeCoverBenefit()

    ''' <summary>
    ''' Starts as Nothing, and VB string "=" treats Nothing and "" as equal, so IsEqual sees an
    ''' unset Cobe as matching an empty one.
    ''' </summary>
    Private _Cobe As String
    Private _SinglePremium As Decimal
    Private _MaturityValue As Decimal
    ''' <summary>
    ''' MaturityValueAt6percent, Projected_AnnuityLevel_PremiumIndex, IsRecalculationInvoked and GAF
    ''' are stored here but left out of IsEqual.
    ''' </summary>
    Private _MaturityValueAt6percent As Decimal
    Private _Projected_AnnuityIndex_PremiumIndex As Decimal
    Private _Projected_AnnuityLevel_PremiumIndex As Decimal
    Private _RegularPremium As Decimal
    Private _GuaranteedAnnuity_PremiumIndex As Decimal
    Private _FundRateFENTATIAGuar As Decimal
    Private _IsRecalculationInvoked As Boolean
    Private _IsNegativeFund As Boolean
    Private _BenefitIncreaseMin As Boolean
    Private _BenefitDecreaseMax As Boolean
    Private _MinInvoked As Boolean
    Private _MaxInvoked As Boolean
    Private _SumOfPremiums As Decimal
    Private _OSOPFailInd As Boolean
    ''' <summary>
    ''' GAF10K is a Double that IsEqual compares exactly, so tiny rounding differences make two
    ''' outputs unequal.
    ''' </summary>
    Private _GAF10K As Double
    Private _GAF As Double
    ''' <summary>
    ''' Initialised up front so that IsEqual can call CriticalIllnessBenefit.IsEqual on a fresh
    ''' output.
    ''' </summary>
    Private _CriticalIllnessBenefit As Benefits.CriticalIllnessBenefit = New Benefits.CriticalIllnessBenefit()
    Public Property CriticalIllnessBenefit() As Benefits.CriticalIllnessBenefit
        Get
            Return _CriticalIllnessBenefit
        End Get
        Set(ByVal value As Benefits.CriticalIllnessBenefit)
            _CriticalIllnessBenefit = value
        End Set
    End Property
    Public Property Cobe() As String
        Get
            Return _Cobe
        End Get
        Set(ByVal value As String)
            _Cobe = value
        End Set
    End Property

    Public Property SinglePremium() As Decimal
        Get
            Return _SinglePremium
        End Get
        Set(ByVal value As Decimal)
            _SinglePremium = value
        End Set
    End Property

    Public Property MaturityValue() As Decimal
        Get
            Return _MaturityValue
        End Get
        Set(ByVal value As Decimal)
            _MaturityValue = value
        End Set
    End Property

    Public Property MaturityValueAt6percent() As Decimal
        Get
            Return _MaturityValueAt6percent
        End Get
        Set(ByVal value As Decimal)
            _MaturityValueAt6percent = value
        End Set
    End Property

    Public Property Projected_AnnuityIndex_PremiumIndex() As Decimal
        Get
            Return _Projected_AnnuityIndex_PremiumIndex
        End Get
        Set(ByVal value As Decimal)
            _Projected_AnnuityIndex_PremiumIndex = value
        End Set
    End Property

    Public Property Projected_AnnuityLevel_PremiumIndex() As Decimal
        Get
            Return _Projected_AnnuityLevel_PremiumIndex
        End Get
        Set(ByVal value As Decimal)
            _Projected_AnnuityLevel_PremiumIndex = value
        End Set
    End Property

    Public Property RegularPremium() As Decimal
        Get
            Return _RegularPremium
        End Get
        Set(ByVal value As Decimal)
            _RegularPremium = value
        End Set
    End Property

    Public Property GuaranteedAnnuity_PremiumIndex() As Decimal
        Get
            Return _GuaranteedAnnuity_PremiumIndex
        End Get
        Set(ByVal value As Decimal)
            _GuaranteedAnnuity_PremiumIndex = value
        End Set
    End Property

    Public Property FundRateFENTATIAGuar() As Decimal
        Get
            Return _FundRateFENTATIAGuar
        End Get
        Set(ByVal value As Decimal)
            _FundRateFENTATIAGuar = value
        End Set
    End Property

    Public Property IsRecalculationInvoked() As Boolean
        Get
            Return _IsRecalculationInvoked
        End Get
        Set(ByVal value As Boolean)
            _IsRecalculationInvoked = value
        End Set
    End Property

    Public Property IsNegativeFund() As Boolean
        Get
            Return _IsNegativeFund
        End Get
        Set(ByVal value As Boolean)
            _IsNegativeFund = value
        End Set
    End Property

    Public Property BenefitIncreaseMin() As Boolean
        Get
            Return _BenefitIncreaseMin
        End Get
        Set(ByVal value As Boolean)
            _BenefitIncreaseMin = value
        End Set
    End Property

    Public Property BenefitDecreaseMax() As Boolean
        Get
            Return _BenefitDecreaseMax
        End Get
        Set(ByVal value As Boolean)
            _BenefitDecreaseMax = value
        End Set
    End Property

    Public Property MinInvoked() As Boolean
        Get
            Return _MinInvoked
        End Get
        Set(ByVal value As Boolean)
            _MinInvoked = value
        End Set
    End Property

    Public Property MaxInvoked() As Boolean
        Get
            Return _MaxInvoked
        End Get
        Set(ByVal value As Boolean)
            _MaxInvoked = value
        End Set
    End Property

    Public Property SumOfPremiums() As Decimal
        Get
            Return _SumOfPremiums
        End Get
        Set(ByVal value As Decimal)
            _SumOfPremiums = value
        End Set
    End Property

    Public Property OSOPFailInd() As Boolean
        Get
            Return _OSOPFailInd
        End Get
        Set(ByVal value As Boolean)
            _OSOPFailInd = value
        End Set
    End Property

    Public Property GAF10K() As Double
        Get
            Return _GAF10K
        End Get
        Set(ByVal value As Double)
            _GAF10K = value
        End Set
    End Property

    Public Property GAF() As Double
        Get
            Return _GAF
        End Get
        Set(ByVal value As Double)
            _GAF = value
        End Set
    End Property


    ''' <summary>
    ''' Default property, so output(5) = 100D stores into slot 5 of _FinalRegularPremium and
    ''' output(5) reads it back. An Int16 year beyond 99 or below 0 throws.
    ''' </summary>
    Default Public Property [FinalRegularPremium](ByVal year As Int16) As Decimal
        Get
            Return _FinalRegularPremium(year)
        End Get
        Set(ByVal value As Decimal)
            _FinalRegularPremium(year) = value
        End Set
    End Property


    ''' <summary>
    ''' Not the default property, so callers must name it, as in FundValues(2, 10). The rate must be
    ''' 0 to 3 and the year 0 to 99.
    ''' </summary>
    Public Property [FundValues](ByVal rate As Int16, ByVal year As Int16) As Decimal
        Get
            Return _FundValues(rate, year)
        End Get
        Set(ByVal value As Decimal)
            _FundValues(rate, year) = value
        End Set
    End Property

    ''' <summary>
    ''' AndAlso short-circuits, so once one field differs the remaining comparisons, including the
    ''' benefit IsEqual calls, are skipped. A Nothing argument throws NullReferenceException at the
    ''' first field access. The per-year arrays are not compared.
    ''' </summary>
    Public Function IsEqual(quoteOutput As GNP_Output) As Boolean
        ' Decimal values are compared exactly. BUBenefit goes through Equals, while WOPBenefit and
        ' CriticalIllnessBenefit go through their own IsEqual methods.
        If Cobe = quoteOutput.Cobe _
        AndAlso SinglePremium = quoteOutput.SinglePremium _
        AndAlso MaturityValue = quoteOutput.MaturityValue _
        AndAlso Projected_AnnuityIndex_PremiumIndex = quoteOutput.Projected_AnnuityIndex_PremiumIndex _
        AndAlso RegularPremium = quoteOutput.RegularPremium _
        AndAlso IsNegativeFund = quoteOutput.IsNegativeFund _
        AndAlso MinInvoked = quoteOutput.MinInvoked _
        AndAlso MaxInvoked = quoteOutput.MaxInvoked _
        AndAlso GAF10K = quoteOutput.GAF10K _
        AndAlso GuaranteedAnnuity_PremiumIndex = quoteOutput.GuaranteedAnnuity_PremiumIndex _
        AndAlso FundRateFENTATIAGuar = quoteOutput.FundRateFENTATIAGuar _
        AndAlso WOPBenefit.IsEqual(quoteOutput.WOPBenefit) _
        AndAlso BenefitIncreaseMin = quoteOutput.BenefitIncreaseMin _
        AndAlso BenefitDecreaseMax = quoteOutput.BenefitDecreaseMax _
        AndAlso SumOfPremiums = quoteOutput.SumOfPremiums _
        AndAlso OSOPFailInd = quoteOutput.OSOPFailInd _
        AndAlso _
        CriticalIllnessBenefit.IsEqual(quoteOutput.CriticalIllnessBenefit) _
        AndAlso BUBenefit.Equals(quoteOutput.BUBenefit) _
         AndAlso AnnuityRateFENTATIAGuar = quoteOutput.AnnuityRateFENTATIAGuar _
         AndAlso MaturityValue_Guaranteed_PremiumIndexed = quoteOutput.MaturityValue_Guaranteed_PremiumIndexed Then
            Return True
        End If
        Return False

    End Function
    ' Change for Premium Recalculation CR - 21st May 2020 END 

    'GAM changes to the GNP and GIR output
    Public Property MaturityValue_Guaranteed_PremiumLevel() As Decimal

    ''' <summary>
    ''' These auto-properties start at 0 and only AnnuityRateFENTATIAGuar and
    ''' MaturityValue_Guaranteed_PremiumIndexed take part in IsEqual.
    ''' </summary>
    Public Property MaturityValue_Projected_PremiumLevel() As Decimal

    Public Property GuaranteedAnnuity_PremiumLevel() As Decimal

    Public Property Projected_AnnuityLevel_PremiumLevel() As Decimal

    Public Property Projected_AnnuityIndex_PremiumLevel() As Decimal

    Public Property AnnuityRateFENTATIAGuar() As Decimal

    Public Property MaturityValue_Guaranteed_PremiumIndexed() As Decimal

End Class
End Namespace
