''' <summary>
''' Enumerations separating net from gross growth rates, and gender.
''' </summary>
Public Enum GrowthRateType
    Net = 0
    Gross = 1
End Enum
 Friend Enum GenderType
    Male = 0
    Female = 1
End Enum
