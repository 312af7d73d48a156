' Defines the BU option sets as integer enumerations: ten occupational groups, deferred periods,
' pre-claim indexation rates and post-claim escalation rates.
Namespace BU

Public Enum BUOccupationalGroup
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

Public Enum DeferredPeriod
    None = 0
    ThreeMonths = 1
    SixMonths = 2
End Enum

Public Enum PreClaimIndexation
    None = 0
    OnePercent = 1
    OneandHalfPercent = 2
    TwoandHalfPercent = 3
    ThreeandHalfPercent = 4
    FivePercent = 5
End Enum

Public Enum PostClaimEscalation

    None = 0
    OnePercent = 1
    ThreePercent = 2
End Enum


End Namespace
