' Holds the results of a GNR quote calculation: premiums, maturity values, annuity figures and
' flags, plus two fixed-size year tables exposed through indexed properties over private arrays.
' The nested benefit settings start as new instances, so callers can set their members without
' creating them first. IsEqual compares a chosen subset of these results and hands the nested
' benefit checks to the settings objects' own comparison methods.
Option Explicit On
Option Strict On

Imports SyraNor.Quotes.QuariNia.Benefits

Namespace Products.GNR
Public Class GNR_Output

#Region " Public Properties "

    Public Property BUBenefit As New BUSettings
    Public Property WOPBenefit As New WOPSettings
    Public Property Cobe As String
    Public Property SinglePremium As Decimal
    Public Property MaturityValue As Decimal
    Public Property Projected_AnnuityIndex_PremiumIndex As Decimal
    Public Property Projected_AnnuityLevel_PremiumIndex As Decimal
    Public Property RegularPremium As Decimal
    Public Property GuaranteedAnnuity_PremiumIndex As Decimal
    Public Property FundRateFENTATIAGuar As Decimal
    Public Property NegativeFund As Boolean
    Public Property BenefitIncreaseMin As Boolean
    Public Property MinInvoked As Boolean
    Public Property MaxInvoked As Boolean
    Public Property SumOfPremiums As Decimal
    Public Property GAF10K As Double
    Public Property GAF As Double
    Public Property IsRecalculationInvoked As Boolean
    Public Property EffectiveGrowthRate As Double
    ''' <summary>
    ''' Default property, so output(5) reads or writes the premium for year 5; year must be 0 to 99
    ''' or the array access throws IndexOutOfRangeException.
    ''' </summary>
    Default Public Property FinalRegularPremium(ByVal year As Short) As Decimal
        Get
            Return _FinalRegularPremium(year)
        End Get
        Set(ByVal value As Decimal)
            _FinalRegularPremium(year) = value
        End Set
    End Property

    Public Property MaturityValue_Guaranteed_PremiumLevel As Decimal
    Public Property MaturityValue_Projected_PremiumLevel As Decimal
    Public Property GuaranteedAnnuity_PremiumLevel As Decimal
    Public Property Projected_AnnuityLevel_PremiumLevel As Decimal
    Public Property Projected_AnnuityIndex_PremiumLevel As Decimal
    Public Property AnnuityRateFENTATIAGuar As Decimal
    Public Property MaturityValue_Guaranteed_PremiumIndexed As Decimal
    Public Property ProjectedAnnuity_MaxIndexation As Decimal

    ''' <summary>
    ''' Two-dimensional lookup: rate picks one of four rows (0 to 3) and year one of 100 columns (0
    ''' to 99), so FundValues(2, 10) reads _FundValues(2, 10); indexes outside those bounds throw.
    ''' </summary>
    Public Property FundValues(ByVal rate As Short, ByVal year As Short) As Decimal
        Get
            Return _FundValues(rate, year)
        End Get
        Set(ByVal value As Decimal)
            _FundValues(rate, year) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when every listed field matches; the year tables, GAF (unlike GAF10K),
    ''' growth rate, recalculation flag, category and the PremiumLevel, level-indexed and
    ''' maximum-indexation figures take no part, so differences there still compare equal. A Nothing
    ''' argument throws NullReferenceException on the first member access.
    ''' </summary>
    Public Function IsEqual(ByVal quoteOutput As GNR_Output) As Boolean
        Return (
                Cobe = quoteOutput.Cobe AndAlso SinglePremium = quoteOutput.SinglePremium AndAlso MaturityValue = quoteOutput.MaturityValue AndAlso _
                Projected_AnnuityIndex_PremiumIndex = quoteOutput.Projected_AnnuityIndex_PremiumIndex AndAlso RegularPremium = quoteOutput.RegularPremium AndAlso _
                MinInvoked = quoteOutput.MinInvoked AndAlso MaxInvoked = quoteOutput.MaxInvoked AndAlso _
                GAF10K = quoteOutput.GAF10K AndAlso GuaranteedAnnuity_PremiumIndex = quoteOutput.GuaranteedAnnuity_PremiumIndex AndAlso _
                FundRateFENTATIAGuar = quoteOutput.FundRateFENTATIAGuar AndAlso WOPBenefit.IsEqual(quoteOutput.WOPBenefit) AndAlso _
                NegativeFund = quoteOutput.NegativeFund AndAlso BenefitIncreaseMin = quoteOutput.BenefitIncreaseMin AndAlso SumOfPremiums = quoteOutput.SumOfPremiums AndAlso BUBenefit.Equals(quoteOutput.BUBenefit) AndAlso AnnuityRateFENTATIAGuar.Equals(quoteOutput.AnnuityRateFENTATIAGuar) AndAlso MaturityValue_Guaranteed_PremiumIndexed.Equals(quoteOutput.MaturityValue_Guaranteed_PremiumIndexed)
                )
    End Function

#End Region

#Region " Private Variables "

    ''' <summary>
    ''' An upper bound of 99 gives 100 slots, indexes 0 to 99, each zero until set.
    ''' </summary>
    Private _FinalRegularPremium(99) As Decimal
    ''' <summary>
    ''' Four rate rows by 100 year columns, zero-filled until set.
    ''' </summary>
    Private _FundValues(3, 99) As Decimal

#End Region

#Region " Output variables used in GRC/Illustator mode.It is used in Table generation "

    Public Property CRKCategory As CRKCategory

#End Region

End Class
End Namespace
