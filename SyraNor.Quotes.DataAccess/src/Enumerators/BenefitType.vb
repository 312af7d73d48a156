Namespace Enumerators
Public Enum BenefitType
    BU = 1
    CI = 2
    DB = 3
    LC = 4
    WOP = 5
    ' Other names the engines use for the values above.
    CriticalIllness_Calibr = CI
    WOP_Flex = WOP
End Enum
End Namespace
