''' <summary>
''' One row of GNB_Cobes: the tariff code of a GNB product for its commission option, premium
''' type and indexation rate.
''' </summary>
Friend Class CoverageCobe

    Friend TextValue As String
    Friend Product As Enumerators.GNBTypes
    Friend CommissionOption As Global.SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
    Friend PremiumType As Enumerators.PremiumTypeEnum
    Friend IndexationRate As String

End Class

''' <summary>
''' One row of GNB_BenefitCobes: the tariff code of a rider for its premium and benefit
''' indexation (as text, e.g. "3" or "BBG").
''' </summary>
Friend Class BenefitCobe

    Friend TextValue As String
    Friend BenefitCode As Global.SyraNor.Quotes.DataAccess.Enumerators.BenefitType
    Friend PremiumIndexation As String
    Friend BenefitIndexation As String

End Class

''' <summary>
''' One deallocation-rate band of GNB_DeallocationRates, keyed by premium type, commission type
''' and term, with amount and rollup limits as its bounds.
''' </summary>
Friend Class DeallocationRate

    Public PremuimType As String
    Public CommissionType As Global.SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
    Public Term As Integer
    Public MinAmount As Double
    Public MaxAmount As Double
    Public MinRollup As Integer
    Public MaxRollup As Integer
    Public Rate As Double

End Class
