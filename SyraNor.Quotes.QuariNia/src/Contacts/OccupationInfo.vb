' Holds the occupation data attached to a client: Id and OccupationId, class and group numbers,
' occupation text and status, education and desk-work share, and a maximum retirement age. Every
' property simply reads or writes its field, with no checks. The constructor sets OccupationId,
' OccupationClass and OccupationGroup to -1 and Occupation to an empty string. Id and
' MaxRetirementAge keep 0, OccupationStatus keeps Nothing, and the two Contact_Enums properties
' start at their enumeration's zero value.
Namespace Contacts
Public Class OccupationInfo

    Private _Id As Integer
    Private _OccupationId As Integer
    Private _OccupationClass As Integer
    Private _OccupationGroup As Integer
    Private _Occupation As String
    Private _OccupationStatus As String
    Private _Education As Contact_Enums.EducationLevels
    Private _DeskWorkAllocation As Contact_Enums.DeskworkAllocation
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property
    Public Property OccupationId() As Integer
        Get
            Return _OccupationId
        End Get
        Set(ByVal value As Integer)
            _OccupationId = value
        End Set
    End Property
    Public Property OccupationClass() As Integer
        Get
            Return _OccupationClass
        End Get
        Set(ByVal value As Integer)
            _OccupationClass = value
        End Set
    End Property
    Public Property OccupationGroup() As Integer
        Get
            Return _OccupationGroup
        End Get
        Set(ByVal value As Integer)
            _OccupationGroup = value
        End Set
    End Property
    ''' <summary>
    ''' Although it has no access modifier, this property is still Public, because Property members
    ''' of a class default to Public in Visual Basic; the same holds for OccupationStatus.
    ''' </summary>
    Property Occupation() As String
        Get
            Return _Occupation
        End Get
        Set(ByVal value As String)
            _Occupation = value
        End Set
    End Property
    Property OccupationStatus() As String
        Get
            Return _OccupationStatus
        End Get
        Set(ByVal value As String)
            _OccupationStatus = value
        End Set
    End Property
    Public Property Education() As Contact_Enums.EducationLevels
        Get
            Return _Education
        End Get
        Set(ByVal value As Contact_Enums.EducationLevels)
            _Education = value
        End Set
    End Property
    Public Property DeskWorkAllocation() As Contact_Enums.DeskworkAllocation
        Get
            Return _DeskWorkAllocation
        End Get
        Set(ByVal value As Contact_Enums.DeskworkAllocation)
            _DeskWorkAllocation = value
        End Set
    End Property
    Private _MaxRetirementAge As Integer
    Public Property MaxRetirementAge() As Integer
        Get
            Return _MaxRetirementAge
        End Get
        Set(ByVal value As Integer)
            _MaxRetirementAge = value
        End Set
    End Property
    Public Sub New()
        Me.Occupation() = String.Empty
        Me.OccupationId = -1
        Me.OccupationClass = -1
        Me.OccupationGroup = -1
    End Sub
End Class
End Namespace
