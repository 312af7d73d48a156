Namespace Global.SyraNor.Quotes.BelveRa.Resources

    ''' <summary>
    ''' Report texts chosen by a code: payment frequency (0 monthly, 1 quarterly, 2 half-yearly,
    ''' 3 yearly) and smoker status. A frequency code outside 0 to 3 gives an empty text.
    ''' </summary>
    Friend Module ModResourceStrings

        ''' <summary>
        ''' The frequency as an adverb, e.g. "monatlich".
        ''' </summary>
        Friend Function GetFrequencyText(ByVal frequencyId As Integer) As String
            Select Case frequencyId
                Case 0 : Return ReportStrings.PremiumFreqMonthly
                Case 1 : Return ReportStrings.PremiumFreqQuarterly
                Case 2 : Return ReportStrings.PremiumFreqHalfYearly
                Case 3 : Return ReportStrings.PremiumFreqYearly
            End Select
            Return String.Empty
        End Function

        ''' <summary>
        ''' The label of the premium paid at that frequency, e.g. "Monatsbeitrag".
        ''' </summary>
        Friend Function GetFrequencyLabel(ByVal frequencyId As Integer) As String
            Select Case frequencyId
                Case 0 : Return ReportStrings.PremiumFreqMonthlyLabel
                Case 1 : Return ReportStrings.PremiumFreqQuarterlyLabel
                Case 2 : Return ReportStrings.PremiumFreqHalfYearlyLabel
                Case 3 : Return ReportStrings.PremiumFreqYearlyLabel
            End Select
            Return String.Empty
        End Function

        Friend Function GetSmokerStatusString(ByVal isNonSmoker As Boolean) As String
            Return If(isNonSmoker, ReportStrings.NonSmokerString, ReportStrings.SmokerString)
        End Function

    End Module

End Namespace
