Namespace GNR
    ''' <summary>
    ''' Validation message codes of the GNR rules (11xx, beside GNR_ErrorMessages' 1131 to 1135).
    ''' </summary>
    Public Enum GNRErrors
        ''' <summary>
        ''' Values run from 1101 to 1125 without gaps, in declaration order. A new code goes at
        ''' 1126, below GNR_ErrorMessages' 1131, so the two enums keep distinct numbers.
        ''' </summary>
        ErrAgeCommencement01 = 1101
        ErrAgeCommencement02 = 1102
        ErrAgeCommencement03 = 1103
        ErrFENTATIAPercent01 = 1104
        ErrFENTATIAPercent02 = 1105
        GNRAddBenefit02 = 1106
        GNRAddBenefit04 = 1107
        GNRAddBenefit06 = 1108
        ErrPremiumSTarget01 = 1109
        ErrPremiumSTarget02 = 1110
        ErrPremiumSTarget03 = 1111
        ErrPremiumSTarget04 = 1112
        ErrPremiumSTarget05 = 1113
        ErrPremiumSTarget06 = 1114
        ErrMinRetirementAge_MinTermSPUWP = 1115
        ErrMinMaxTermValues = 1116
        ErrAgeRPStops = 1117
        ErrPolicyStartDate = 1118
        ErrDateOfBirth = 1119
        ErrInvalidDate = 1120
        ErrPayTerm01 = 1121
        ErrPayTerm02 = 1122
        ErrPayTerm03 = 1123
        ErrBUBenefit_Output01 = 1124
        ErrBUBenefit = 1125
    End Enum

    ''' <summary>
    ''' Validation message codes named by their number.
    ''' </summary>
    Public Enum GNR_ErrorMessages
        ''' <summary>
        ''' FmtOther0 gives this enum a named zero member, which is also the value of any unset
        ''' variable of this type.
        ''' </summary>
        FmtOther0 = 0
        FmtOther1131 = 1131
        FmtOther1132 = 1132
        FmtOther1133 = 1133
        ''' <summary>
        ''' No member has 1134, so casting 1134 to this type gives a value with no name, and its
        ''' ToString is just "1134".
        ''' </summary>
        FmtOther1135 = 1135
        FmtOther1908 = 1908
        FmtOther1909 = 1909
        FmtOther9999 = 9999
    End Enum
End Namespace
