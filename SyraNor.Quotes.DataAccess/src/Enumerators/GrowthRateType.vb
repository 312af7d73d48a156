Namespace Enumerators
''' <summary>
''' Members take implicit values: GrossGrowthRate is 0 and NetGrowthRate is 1, so reordering them
''' changes their numbers.
''' </summary>
Public Enum GrowthRateType
    GrossGrowthRate
    NetGrowthRate
End Enum
End Namespace
