Namespace Enumerators
Public Enum TargetType
    ''' <summary>
    ''' Values start at 2, so an unset TargetType holds 0, which matches no named member.
    ''' </summary>
    GuaranteedAnnuity = 2
    DynamicAnnuity = 3
End Enum
End Namespace
