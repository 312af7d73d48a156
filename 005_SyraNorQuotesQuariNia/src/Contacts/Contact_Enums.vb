Namespace Contacts
Public Class Contact_Enums
    ''' <summary>
    ''' Both enums start at 1, so a field of either type left unset holds 0, which names no member.
    ''' </summary>
    Public Enum DeskworkAllocation
        Allocation0To24 = 1
        Allocation25To49 = 2
        Allocation50To74 = 3
        Allocation75To100 = 4
    End Enum

    'BOC 2740
    Public Enum EducationLevels
        NoTraining = 1
        OccupationalTraining = 2
        AcademicDegree = 3
        Student = 4
        Tradesman = 5
    End Enum
End Class
End Namespace
