''' <summary>
''' Pairs a commission option with its cobe text, one per FKP_Cobes row, for lookup by
''' Rates.GetCoverageCobe.
''' </summary>
Friend Class CoverageCobe

    Friend TextValue As String
    Friend CommissionOption As Quotes.DataAccess.Enumerators.CommissionOptions

End Class
