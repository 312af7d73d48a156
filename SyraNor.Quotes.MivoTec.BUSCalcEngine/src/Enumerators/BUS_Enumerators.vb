' Integer codes for the calculator's inputs. The calculator compares its Integer properties
' against several of these, so the numeric values, not the names, must stay matched with its
' branches.
Namespace Enumerators

    Public Enum BUSSectionOfTerm
        Years0to5 = 0
        Years6To10 = 1
        Years11To15 = 2
        YearsGreaterThan15 = 3
    End Enum


    ''' <summary>
    ''' Values match the literal cases that CalculationMode is switched on.
    ''' </summary>
    Public Enum BUSCalculationMode
        Standard = 0
        IncreasePremium = 1
        ReduceBenefit = 2
    End Enum


    Public Enum BUSCalculationBasis
        Benefit = 0
        Premium = 1
    End Enum

    Public Enum BUSDeferredPeriod
        None = 0
        ThreeMonths = 1
        SixMonths = 2
    End Enum


    ''' <summary>
    ''' Starts at 1; GetAdjustmentFactor returns 0 for other values.
    ''' </summary>
    Public Enum BUSOccupationalGroup
        Group1 = 1
        Group2 = 2
        Group3 = 3
        Group4 = 4
        Group5 = 5
        Group6 = 6
        Group7 = 7
        Group8 = 8
        Group9 = 9
        Group10 = 10
    End Enum


    Public Enum BUSPreClaimEscalation
        None = 0
        ThreePercent = 1
    End Enum


    Public Enum BUSPostClaimEscalation
        None = 0
        ThreePercent = 1
    End Enum

    ''' <summary>
    ''' Order matches NoOfPayments: 12, 4, 2 and 1 payments a year.
    ''' </summary>
    Public Enum Frequency
        Monthly = 0
        Quarterly = 1
        HalfYearly = 2
        Yearly = 3

    End Enum
End Namespace
