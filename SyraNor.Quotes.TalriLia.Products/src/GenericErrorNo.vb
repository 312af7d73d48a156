''' <summary>
''' Validation message codes of the FKP rules (15xx; each product has its own range, e.g. BUS 19xx, GNP 13xx).
''' </summary>
Public Enum GenericErrorNo
    FKP_IsNegativeFENTATIAFund = 1501
    FKP_FENTATIAMinInvoked = 1502
    FKP_FENTATIAMaxInvoked = 1503
    FKP_MaxRegularDrawdownValue = 1504
    FKP_MinRegularDrawdownValue = 1505
    FKP_FundsStatus = 1506
    FKP_DateOfBirth = 1507
    FKP_DateOfBirthFuture1 = 1508
    FKP_DateOfBirthFuture2 = 1509
    FKP_PolStartDate = 1510
    FKP_PolStartDateRange = 1511
    FKP_SinglePremium = 1512
    FKP_SinglePremiumOutOfBounds = 1513
    FKP_DurationCodeLessThan = 1514
    FKP_DurationCodeRange = 1515
    FKP_DurationCodeAgeRange = 1516
    FKP_MinDOB = 1517
    FKP_MaxDOB = 1518
    FKP_DOBAgeRange = 1519
    FKP_MinPolicyHolderAge = 1520
    FKP_TopUp1Range = 1521
    FKP_TopUp1DateRange = 1522
    FKP_SinglePremiumTopUp1 = 1523
    FKP_TopUp2Range = 1524
    FKP_PartSurr1Value = 1525
    FKP_TopUp2DateRange = 1526
    FKP_SinglePremiumRegularIncome = 1527
End Enum
