' Defines a two-valued gender enumeration, male or female.
Namespace Enumerators

Public Enum EnumGender
    ''' <summary>
    ''' Values are implicit, so enumMale is 0 and enumFemale is 1.
    ''' </summary>
    enumMale
    enumFemale
End Enum

End Namespace
