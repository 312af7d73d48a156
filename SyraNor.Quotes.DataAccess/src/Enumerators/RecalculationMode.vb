Namespace Enumerators
Public Enum RecalculationMode
    IncreasePremium
    DecreaseBenefit
    ' Other names the engines use for the values above.
    PremiumIncrease = IncreasePremium
    Premium = IncreasePremium
End Enum
End Namespace
