' Holds a quote's calculated results: regular premiums by year and fund values by rate and year in
' fixed arrays, plus scalar maturity, annuity and drawdown figures and flags.
Namespace Products.FKP

    Public Class FKP_Output

        Public Property Cobe() As String

        ''' <summary>
        ''' A bound of 49 + 50 gives indexes 0 to 99, or 100 yearly slots. An index outside that
        ''' range throws IndexOutOfRangeException.
        ''' </summary>
        Private _FinalRegularPremium(49 + 50) As Decimal
        ''' <summary>
        ''' Default property, so output(year) reads or writes the array directly, with no range
        ''' check of its own.
        ''' </summary>
        Default Public Property FinalRegularPremium(year As Int16) As Decimal
            Get
                Return _FinalRegularPremium(year)
            End Get
            Set(value As Decimal)
                _FinalRegularPremium(year) = value
            End Set
        End Property

        ''' <summary>
        ''' The first index, 0 to 3, picks one of four rates, and the second, 0 to 99, picks the
        ''' year. All 400 values are zero until set.
        ''' </summary>
        Private _FundValues(0 To 3, 0 To 49 + 50) As Decimal
        Public Property FundValues(rate As Int16, year As Int16) As Decimal
            Get
                Return _FundValues(rate, year)
            End Get
            Set(value As Decimal)
                _FundValues(rate, year) = value
            End Set
        End Property

        Public Property SinglePremium() As Decimal
        Public Property MaturityValue() As Decimal
        Public Property ExtrasMaturityValue() As Decimal
        Public Property AnnuityValue() As Decimal
        Public Property ExtrasAnnuityValue() As Decimal
        Public Property IndexedAnnuityValue() As Decimal
        Public Property ExtrasIndexedAnnuityValue() As Decimal
        Public Property IsNegativeFENTATIAFund() As Boolean
        Public Property MinInvoked() As Boolean
        Public Property MaxInvoked() As Boolean

        Public Property MaxRegularDrawdownValue() As Decimal

        Public Property GAF10K() As Double

        ''' <summary>
        ''' Only the scalar figures and flags are compared, and neither array takes part. Cobe uses
        ''' the VB string operator, so Nothing equals an empty string, and GAF10K is an exact Double
        ''' comparison. The argument must not be Nothing.
        ''' </summary>
        Public Function IsEqual(ByVal quoteOutput As FKP_Output) As Boolean
            Dim result As Boolean = False

            If (Me.Cobe <> quoteOutput.Cobe) OrElse
                (Me.SinglePremium <> quoteOutput.SinglePremium) OrElse
                (Me.MaturityValue <> quoteOutput.MaturityValue) OrElse
                (Me.ExtrasMaturityValue <> quoteOutput.ExtrasMaturityValue) OrElse
                (Me.AnnuityValue <> quoteOutput.AnnuityValue) OrElse
                (Me.ExtrasAnnuityValue <> quoteOutput.ExtrasAnnuityValue) OrElse
                (Me.IndexedAnnuityValue <> quoteOutput.IndexedAnnuityValue) OrElse
                (Me.ExtrasIndexedAnnuityValue <> quoteOutput.ExtrasIndexedAnnuityValue) OrElse
                (Me.IsNegativeFENTATIAFund <> quoteOutput.IsNegativeFENTATIAFund) OrElse
                (Me.MinInvoked <> quoteOutput.MinInvoked) OrElse
                (Me.MaxInvoked <> quoteOutput.MaxInvoked) OrElse
                (Me.MaxRegularDrawdownValue <> quoteOutput.MaxRegularDrawdownValue) OrElse
                (Me.GAF10K <> quoteOutput.GAF10K) Then
                result = False
            Else
                result = True
            End If

            Return result

        End Function

    End Class

End Namespace
