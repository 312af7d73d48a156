Namespace Enumerators
Public Enum BenefitType
    BU = 1
    CI = 2
    DB = 3
    LC = 4
    WOP = 5
End Enum
End Namespace
