Namespace Global.SyraNor.Quotes.QuotationXpress.Misc

    ''' <summary>
    ''' Helpers the product handlers share when they read the engines' results.
    ''' </summary>
    Public NotInheritable Class Utility

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Rounds an amount to the given number of decimals, halves away from zero (commercial
        ''' rounding, as the engines round their own figures), e.g. 2.345 gives 2.35.
        ''' </summary>
        Public Shared Function Round(ByVal value As Decimal, ByVal decimals As Integer) As Decimal
            Return Math.Round(value, decimals, MidpointRounding.AwayFromZero)
        End Function

    End Class

End Namespace
