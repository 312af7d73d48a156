Namespace Enumerators
Public Enum CommissionOptions
    VP = 1
    VP78 = 2
    NP = 3
    DP = 4
    DPLAP = 5
    HP = 6
    LAP = 7
    LAP5 = 8
    KP = 9
    SAB = 10
    ' GIR initial-commission levels, which no option above names.
    COMM_LOC_1_5_IC = 101
    COMM_LOC_1_0_IC = 102
    COMM_LOC_0_5_IC = 103
    COMM_LOC_0_35_IC = 104
    COMM_LOC_0_15_IC = 105
    ' Other names the engines use for the values above: full commission (VP), three-quarter (DP),
    ' half (HP) and none (KP); GNR and GNB number the eight options they offer.
    Commission100 = VP
    Commission_100 = VP
    BrokerLevel100 = VP
    Client = VP
    FSA = VP
    SPGOLD = DP
    SPSILVER = HP
    Commission0 = KP
    Commission_0 = KP
    BrokerLevel0 = KP
    Leipzig = KP
    SPZERO = KP
    ZERO_COMMISSION = KP
    CHOICE01 = VP
    CHOICE02 = VP78
    CHOICE04 = DP
    CHOICE05 = DPLAP
    CHOICE06 = HP
    CHOICE07 = LAP
    CHOICE08 = LAP5
    CHOICE09 = KP
    Option_0_Up_front_0_Trail = VP
    Option_1_Up_front_4_Trail = VP78
    Option_2_Up_front_2_Trail = DPLAP
    Option_3_Up_front_0_Trail = LAP
    Option_4_Up_front_0_Trail = HP
    Option_5_Up_front_0_Trail = DP
    Option_7_Up_front_0_Trail = KP
    NonStandard = LAP5
End Enum
End Namespace
