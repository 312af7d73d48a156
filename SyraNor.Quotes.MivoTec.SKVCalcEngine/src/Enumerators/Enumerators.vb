' Defines internal numeric codes for rate tables, age parts, payment frequency and calculation
' basis.
Namespace Enumerators
''' <summary>
''' Rates.GetRate chooses its table column by these values.
''' </summary>
Friend Enum RateType
    SI = 1
    wop = 2
    Life = 3
    Acc = 4
    CDb = 5
End Enum
Friend Enum AgeComponent
    d = 0
    m = 1
    y = 2
End Enum
Friend Enum PaymentFrequencyType
    Monthly = 1
    Quarterly = 2
    SixMonthly = 3
    Annually = 4
End Enum
Friend Enum CalcBasisType
    BasedOnSumAssured = 1
    BasedOnPremium = 2
    BasedOnBoth = 3
End Enum
End Namespace
