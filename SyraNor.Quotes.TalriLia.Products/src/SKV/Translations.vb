Imports SyraNor.Quotes.MelvaVel

Namespace SKV
    ''' <summary>
    ''' Text ids of the SKV messages, read through JaltaZo.GetText; most are GCV's ids under SKV names.
    ''' </summary>
    Friend NotInheritable Class Translations
        ''' <summary>
        ''' Each GCV-based constant only renames a shared id, so SKV shows the same text as other
        ''' products using it, for example GNR's PolicyStartDate for this one.
        ''' </summary>
        Public Const EnterValidPolicyStartDate As Integer = GCV.IdInvalidCommenceDate
        Public Const MandatoryDataMissing As Integer = GCV.IdInvalidDate
        Public Const InvestmentTermSelectedExceedsMinInvestmentTerm As Integer = GCV.IDBelowMinimumTerm
        Public Const InvestmentTermSelectedExceedsMaxInvestmentTerm As Integer = GCV.IdAboveMaximumTerm
        ''' <summary>
        ''' The shown text is whatever GCV.IDInsufficentAmountsAmend holds, not what this constant's
        ''' name says.
        ''' </summary>
        Public Const InvalidInsuranceCombination As Integer = GCV.IDInsufficentAmountsAmend
        Public Const IncreasePremiumToMeetMinimuTerm As Integer = GCV.IDMinTermCheck
        Public Const PolicyTermHasBeenCalculatedToIncludeWholeOfLifeCover As Integer = GCV.IDWOLMinPremCheck
        Public Const IncludingWholeOfLifeCoverCombinationExceedsMaxPolicyTerm As Integer = GCV.IDWOLBothCheck
        Public Const PremiumBelowMinimum As Integer = GCV.IDBelowMinimumPremium
        ''' <summary>
        ''' These two constants point at different GCV ids, so the death-over-illness and
        ''' illness-over-death texts can be changed independently.
        ''' </summary>
        Public Const SumInsuredForDeathCannotBeGreaterThenSumInsuredForIllness As Integer = GCV.IDDDCoverExceedsForFirstLife
        Public Const SumInsuredForIllnessCannotBeGreaterThenSumInsuredForDeath As Integer = GCV.IDDDCoverExceedsForSecondLife
        Public Const NoOccupationSelected As Integer = GCV.IdSelectOccupationMsg
        Public Const SpecifyDateOfBirth As Integer = GCV.IdInvalidDateOfBirth
        Public Const SpecifyPolicyStartDate As Integer = GCV.IdCommDateDOB
        ''' <summary>
        ''' 16051 and 16052 are the only ids here not taken from GCV, and they must stay apart from
        ''' GNR's 16001 to 16003.
        ''' </summary>
        Public Const SumAssuredLimitReducedToXMessage As Integer = 16051
        ''' <summary>
        ''' TooYoung uses a GCV id of its own for SKV, while TooOldAtEntry shares GNR's age id.
        ''' </summary>
        Public Const TooYoung As Integer = GCV.IdInvalidAgeSKV
        Public Const TooOldAtEntry As Integer = GCV.IdReachedMaxAge
        Public Const LifeSumAssuredOutput As Integer = 16052
        Public Const LifeSumAssuredMinimum As Integer = GCV.IDBelowMinimumSumAssured
        Public Const LifeSumAssuredMaximum As Integer = GCV.IDAboveMaximumSumAssured
    End Class
End Namespace
