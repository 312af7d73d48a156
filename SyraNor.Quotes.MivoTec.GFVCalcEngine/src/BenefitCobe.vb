''' <summary>
''' Pairs a text value with the product, commission option, occupational group and string cover
''' settings it applies to.
''' </summary>
Class BenefitCobe
    Friend TextValue As String
    Friend Product As Enumerators.GF_Types
    Friend CommissionOption As DataAccess.Enumerators.CommissionOptions
    Friend Indexation As String
    Friend Escalation As String
    Friend LifeLongCover As String
    Friend OccupationGroup As Enumerators.GFVOccupationalGroup
    Friend LTC As String
    Friend CI As String
End Class
