' Holds the results of one GNB quote calculation: scalar premium, maturity and annuity figures,
' several Boolean flags, and per-year arrays of final regular premiums and fund values. The scalar
' results are plain auto-properties. The two indexed properties wrap private arrays, so callers
' address them by year and, for fund values, also by a rate index. IsEqual compares two outputs
' over a subset of the scalar results.
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Enums

Namespace Products.GNB
    Public Class GNB_Output

#Region "Properties: Public"
        Public Property CalculationOffer As OfferOptions
        Public Property IsRecalculationInvoked As Boolean
        ''' <summary>
        ''' Both benefit settings objects are created along with the output, so they are not Nothing
        ''' unless a caller replaces them.
        ''' </summary>
        Public Property BUBenefit As New BUSettings
        Public Property WOPBenefit As New WOPSettings
        Public Property Cobe As String
        Public Property Bus_WOP_Prem As Decimal
        Public Property SinglePremium As Decimal
        Public Property MaturityValue As Decimal
        Public Property Projected_AnnuityIndex_PremiumIndex As Decimal
        Public Property Projected_AnnuityLevel_PremiumIndex As Decimal
        Public Property GuaranteedMaturityValue As Decimal
        Public Property RegularPremium As Decimal
        Public Property GuaranteedAnnuity_PremiumIndex As Decimal
        Public Property AnnuityRateFENTATIAGuar As Decimal
        Public Property IsNegativeFund As Boolean
        Public Property MinInvoked As Boolean
        Public Property MaxInvoked As Boolean
        Public Property GAF10K As Double
        Public Property GAF As Double
#End Region

#Region "Properties : Other"
        ''' <summary>
        ''' This is the default property, so output(5) reads year 5. The year must be 0 to 99, or
        ''' the array access throws IndexOutOfRangeException.
        ''' </summary>
        Default Public Property FinalRegularPremium(year As Short) As Decimal
            Get
                Return _FinalRegularPremium(year)
            End Get
            Set(value As Decimal)
                _FinalRegularPremium(year) = value
            End Set
        End Property

        ''' <summary>
        ''' The rate index runs 0 to 3 and the year 0 to 99, matching the bounds of _FundValues;
        ''' values outside those ranges throw IndexOutOfRangeException.
        ''' </summary>
        Public Property FundValues(rate As Short, year As Short) As Decimal
            Get
                Return _FundValues(rate, year)
            End Get
            Set(value As Decimal)
                _FundValues(rate, year) = value
            End Set
        End Property

        Public Property MaturityValue_Guaranteed_PremiumLevel As Decimal
        Public Property MaturityValue_Projected_PremiumLevel As Decimal
        Public Property GuaranteedAnnuity_PremiumLevel As Decimal
        Public Property Projected_AnnuityLevel_PremiumLevel As Decimal
        Public Property Projected_AnnuityIndex_PremiumLevel As Decimal
        ''' <summary>
        ''' Returns True only when every checked scalar matches exactly. It skips CalculationOffer,
        ''' IsRecalculationInvoked, the benefit settings, GAF, the PremiumLevel properties and both
        ''' arrays, so outputs that differ only there still compare equal. A Nothing argument throws
        ''' at the first comparison.
        ''' </summary>
        Public Function IsEqual(ByVal quoteOutput As GNB_Output) As Boolean
            Dim result As Boolean = False
            ' Each mismatch jumps past the assignment of True, so the first difference ends the
            ' checks with result still False.
            If Cobe <> quoteOutput.Cobe Then GoTo resultFalseLbl
            If Bus_WOP_Prem <> quoteOutput.Bus_WOP_Prem Then GoTo resultFalseLbl
            If SinglePremium <> quoteOutput.SinglePremium Then GoTo resultFalseLbl
            If MaturityValue <> quoteOutput.MaturityValue Then GoTo resultFalseLbl
            If Projected_AnnuityIndex_PremiumIndex <> quoteOutput.Projected_AnnuityIndex_PremiumIndex Then GoTo resultFalseLbl
            If GuaranteedMaturityValue <> quoteOutput.GuaranteedMaturityValue Then GoTo resultFalseLbl
            If RegularPremium <> quoteOutput.RegularPremium Then GoTo resultFalseLbl
            If GuaranteedAnnuity_PremiumIndex <> quoteOutput.GuaranteedAnnuity_PremiumIndex Then GoTo resultFalseLbl
            If AnnuityRateFENTATIAGuar <> quoteOutput.AnnuityRateFENTATIAGuar Then GoTo resultFalseLbl
            If IsNegativeFund <> quoteOutput.IsNegativeFund Then GoTo resultFalseLbl
            If MinInvoked <> quoteOutput.MinInvoked Then GoTo resultFalseLbl
            If MaxInvoked <> quoteOutput.MaxInvoked Then GoTo resultFalseLbl
            ' GAF10K is a Double compared exactly, so values that differ only by rounding count as
            ' unequal.
            If GAF10K <> quoteOutput.GAF10K Then GoTo resultFalseLbl
            result = True
resultFalseLbl:
            IsEqual = result
        End Function

#End Region

#Region "Fields"
        ''' <summary>
        ''' Every instance allocates 100 year slots, and each slot holds zero until it is set.
        ''' </summary>
        Private _FinalRegularPremium(0 To 99) As Decimal
        Private _FundValues(0 To 3, 0 To 99) As Decimal
        Private listGuaranteedAnnuityNoIndexation As New List(Of Decimal)
        Private listProjectedAnnuityNoIndexationLAF As New List(Of Decimal)
        Private listProjectedAnnuityNoIndexationEAF As New List(Of Decimal)
#End Region

    End Class
End Namespace
