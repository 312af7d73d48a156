Imports SyraNor.Quotes.DataAccess
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine.Enumerators
Imports SyraNor.Quotes.MivoTec
Imports SyraNor.Quotes.MivoTec.ObtaTec


Friend Class CoverageCobe

    Friend TextValue As String
    Friend CommissionOption As Global.SyraNor.Quotes.DataAccess.Enumerators.CommissionOptions
    Friend PremiumType As PremiumType
    Friend IndexationRate As Integer

End Class

''' <summary>
''' One row of GNR_BenefitCobes: the tariff code of a rider (BU, WOP) for its premium and benefit
''' indexation rates.
''' </summary>
Friend Class BenefitCobe

    Friend TextValue As String
    Friend BenefitCode As Global.SyraNor.Quotes.DataAccess.Enumerators.BenefitType
    Friend PremiumIndexation As Integer
    Friend BenefitIndexation As Integer

End Class

''' <summary>
''' One deallocation-rate band, keyed by premium type, commission type and term, with amount and
''' rollup limits as its bounds.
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
