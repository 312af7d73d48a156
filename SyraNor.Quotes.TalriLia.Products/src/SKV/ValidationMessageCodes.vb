Namespace SKV
    ''' <summary>
    ''' Validation message codes of the SKV rules (17xx).
    ''' </summary>
    Public Enum ValidationMessageCodes
        ''' <summary>
        ''' Codes run from 1701 to 1732 in declaration order with no gaps. A new code takes 1733 and
        ''' stays in the 17xx band, which is kept apart from the other products' ranges.
        ''' </summary>
        PolicyStartDate = 1701
        PolicyStartDateMissing = 1702
        InsuranceParamsInvalid = 1703
        PolicyTermLessThanMinimum = 1704
        PolicyTermGreaterThanMaximum = 1705
        PolicyTermNotInputted = 1706
        Life1SumAssuredCDBInvalid = 1707
        Life2SumAssuredCDBInvalid = 1708
        CalculatedCDB = 1709
        QuoteOutputCalcPremiumLessThanMinPremium = 1710
        QuoteOutputMinTermFlagSet = 1711
        QuoteOutputWOLCheckFlagSet = 1712
        QuoteOutputWOLBothCheckFlagSet = 1713
        QuoteOutputPlanTermLessThanMinTerm = 1714
        CalculationBasisAmountLessThanMinPremium = 1715
        FirstAcceleratedCoverInvalid = 1716
        SecondAcceleratedCoverInvalid = 1717
        ''' <summary>
        ''' AgeBelow15Error (1718) is a value separate from the date-of-birth age codes 1727 and
        ''' 1728, so a handler that matches one of them does not catch the others.
        ''' </summary>
        AgeBelow15Error = 1718
        MissingApplicationFormData = 1719
        OccupationDeclined = 1720
        OccupationLife2Missing = 1721
        OccupationLife2Declined = 1722
        DateOfBirthMissing = 1723
        DateOfBirth = 1724
        DateOfBirthAfterPolicyStartDate = 1725
        DateOfBirthBelowMinAgeRiders = 1726
        DateOfBirthTooYoung = 1727
        DateOfBirthTooOld = 1728
        CalculatedSumAssuredLessThanMinimum = 1729
        CalculatedSumAssuredGreaterThanMaximum = 1730
        InputSumAssuredLessThanMinimum = 1731
        InputSumAssuredGreaterThanMaximum = 1732
    End Enum
End Namespace
