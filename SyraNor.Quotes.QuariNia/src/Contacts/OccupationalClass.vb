Namespace Contacts

    ''' <summary>
    ''' Occupation class of a life assured, as the occupation list gives it (0 is the default class).
    ''' </summary>
    Public Enum OccupationalClass
        Class0 = 0
        Class1
        Class2
        Class3
        Class4
        Class5
        Class6
        Class7
        Class8
        Class9
        Class10
    End Enum

End Namespace
