' Declares the public contract for RLS quotes, where each calculation takes one RLSBasicData and
' returns its own result type.
Imports SyraNor.Quotes.MivoTec.RLSCalcEngine.Enumerators

Public Interface IRLSBusinessDomain
    Function CalculateBenefit(rlsBasicData As RLSBasicData) As RLSBenefitResult
    Function CalculateBenefitandPremium(rlsBasicData As RLSBasicData) As RLSBenefitandPremiumResult
    Function CalculatePremium(rlsBasicData As RLSBasicData) As RLSPremiumResult
End Interface
