Namespace Enums
    ''' <summary>
    ''' Text ids that callers name by entry rather than by GCV constant.
    ''' </summary>
    Public Enum MelvaVelEntry
        BothEnabledWarning = GCV.IdBeideNoPrintMsg
    End Enum
End Namespace
