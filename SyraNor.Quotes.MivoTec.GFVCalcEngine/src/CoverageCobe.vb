''' <summary>
''' Pairs a text value with the product, commission option and indexation it applies to.
''' </summary>
Class CoverageCobe
    Friend TextValue As String
    Friend Product As Enumerators.GF_Types
    Friend CommissionOption As DataAccess.Enumerators.CommissionOptions
    Friend Indexation As String
End Class
