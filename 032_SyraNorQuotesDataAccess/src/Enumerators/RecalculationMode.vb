Namespace Enumerators
Public Enum RecalculationMode
    IncreasePremium
    DecreaseBenefit
End Enum
End Namespace
