' Holds the output of one quote calculation: scalar figures such as RIY, the single premium, GAF
' and the annuity factors per 10k, plus year series. Each ResultSet field holds one value per
' year. Each ResultSetGroup field holds one year series per index, which Results.Totals reads
' using its IRate argument. The constructor and field initializers create every series, so callers
' can index into them at once, and any year not yet written reads as 0. GAF starts at -1 rather
' than 0.
Partial Friend Class Results
#Region "Global variables/constants"

    Friend RIY As Double
    Friend SinglePremium As Double
    Friend SP_MaxRegularDrawdownAmt As Double
    Friend SP_ValidRegularDrawdownAmt As Boolean ' True if single premium plan has valid value for RegIncomeAmt
    'exactly at the intended date
    Friend SP_NegFundValues As Boolean  ' Boolean to indicate that fund value has gone negative at some point

    Friend iTermYear As Integer
    Friend GAF As Double = -1.0
    Friend GAFPer10k As Double
    Friend GAFZeroPer10k As Double

    'Holds Annuity Values
    Friend AnnFactorLevelPer10k As Double
    Friend AnnFactorIndPer10k As Double

    Friend FundPercRedAmt As ResultSet
    Friend FundGrowthAmt As ResultSet
    Friend InitialCostsInYear As ResultSet

    Friend GuaranteeCharge As ResultSet
    Friend AnnuityLevelLife As ResultSet
    Friend AnnuityIndLife As ResultSet
    Friend SP_FinalAnnuityGuaranteed As ResultSet
    Friend SP_SurrenderValue As ResultSetGroup
    Friend SP_FundValue As ResultSetGroup
    Friend dIllusSA As ResultSet
    Friend SP_Total_SurrenderValue As ResultSetGroup
    Friend SP_Total_FundValue As ResultSetGroup
    Friend SP_TopUpInYear As ResultSet
    Friend SP_PartSurrsInYear As ResultSet
    Friend SP_RegIncomeInYear As ResultSet
    Friend SP_SurrenderValueExtra As ResultSetGroup
    Friend SP_FundValueExtra As New ResultSetGroup
    Friend SP_Total_SurrenderValueExtra As New ResultSetGroup
    Friend SP_ExtrasNonGuarAnnuityLife As ResultSet
    Friend SP_ExtrasAnnuityInd As ResultSet


#End Region ' Global variables

    Public Sub New()

        SP_Total_SurrenderValue = New ResultSetGroup
        SP_Total_FundValue = New ResultSetGroup
        SP_SurrenderValue = New ResultSetGroup
        SP_FundValue = New ResultSetGroup
        SP_FinalAnnuityGuaranteed = New ResultSet

        SP_TopUpInYear = New ResultSet
        SP_PartSurrsInYear = New ResultSet
        SP_RegIncomeInYear = New ResultSet

        SP_SurrenderValueExtra = New ResultSetGroup
        SP_ExtrasNonGuarAnnuityLife = New ResultSet
        SP_ExtrasAnnuityInd = New ResultSet

        AnnuityLevelLife = New ResultSet
        FundPercRedAmt = New ResultSet
        FundGrowthAmt = New ResultSet
        InitialCostsInYear = New ResultSet
        GuaranteeCharge = New ResultSet
        AnnuityIndLife = New ResultSet

        dIllusSA = New ResultSet


    End Sub

End Class
