' Holds the personal, contact and risk data of one client on a quote as plain settable properties,
' with no checks in any setter. The constructor gives a new client a fresh random reference, a new
' OccupationInfo and empty strings in every text field except Gender. DisplayName builds a
' readable name from three of those properties. CopyData writes all values onto another Client and
' gives the target its own OccupationInfo copy rather than sharing one.
Namespace Contacts
Public Class Client

#Region "Variables"

    Private _ClientId As Integer
    Private _ClientReference As String
    Private _Addresse As String
    Private _AddresseText As String
    Private _Title As String
    Private _FirstName As String
    Private _Surname As String
    Private _FirmName As String
    Private _Street As String
    Private _PostCode As String
    Private _Town As String
    Private _InsProposalNo As String
    Private _DateOfBirth As Date?
    Private _Gender As String
    Private _OccupationDetails As OccupationInfo
    Private _IsNonSmoker As Boolean
    Private _IsMotorcyclist As Boolean
    ''' <summary>
    ''' Age is stored on its own and is never worked out from DateOfBirth here, so the two can
    ''' disagree unless callers keep them in step.
    ''' </summary>
    Private _Age As Integer
    Private _IsOccupationDetailsRequired As Boolean
    Private _HouseNumber As String
    Private _Country As String
    Private _Telephone As String
    Private _Email As String
    Private _Nationality As String
    Private _MaritalStatus As String
#End Region

#Region "Constructors"

    Public Sub New()
        ClientId = 0
        ' Gives each new client a distinct reference while ClientId is still 0. The reference is
        ' "h" followed by the GUID's 32 hex digits with no hyphens ("N" format), 33 characters in
        ' all.
        ClientReference = "h" & Guid.NewGuid.ToString("N")
        Addresse = String.Empty
        AddresseText = String.Empty
        Title = String.Empty
        FirstName = String.Empty
        Surname = String.Empty
        FirmName = String.Empty
        Street = String.Empty
        PostCode = String.Empty
        Town = String.Empty
        InsProposalNo = String.Empty
        DateOfBirth = Nothing
        ' Gender is a string code, and a new client starts with "0" rather than the empty string
        ' the other text fields get.
        Gender = "0"
        IsNonSmoker = False
        IsMotorcyclist = False
        Age = 0
        IsOccupationDetailsRequired = False
        ' A new OccupationInfo starts with OccupationId, OccupationClass and OccupationGroup at
        ' -1. A freshly built client therefore has an occupation object that exists but holds no
        ' chosen occupation.
        OccupationDetails = New OccupationInfo()
        HouseNumber = String.Empty
        Country = String.Empty
        Telephone = String.Empty
        Email = String.Empty
        Nationality = String.Empty
        MaritalStatus = String.Empty
    End Sub

#End Region

    Public Property ClientId() As Integer
        Get
            Return _ClientId
        End Get
        Set(ByVal value As Integer)
            _ClientId = value
        End Set
    End Property

    Public Property ClientReference() As String
        Get
            Return _ClientReference
        End Get
        Set(ByVal value As String)
            _ClientReference = value
        End Set
    End Property

    Public Property Addresse() As String
        Get
            Return _Addresse
        End Get
        Set(ByVal value As String)
            _Addresse = value
        End Set
    End Property
    Public Property AddresseText() As String
        Get
            Return _AddresseText
        End Get
        Set(ByVal value As String)
            _AddresseText = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    Public Property FirstName() As String
        Get
            Return _FirstName
        End Get
        Set(ByVal value As String)
            _FirstName = value
        End Set
    End Property
    Public Property Surname() As String
        Get
            Return _Surname
        End Get
        Set(ByVal value As String)
            _Surname = value
        End Set
    End Property
    Public Property FirmName() As String
        Get
            Return _FirmName
        End Get
        Set(ByVal value As String)
            _FirmName = value
        End Set
    End Property
    Public Property Street() As String
        Get
            Return _Street
        End Get
        Set(ByVal value As String)
            _Street = value
        End Set
    End Property
    Public Property PostCode() As String
        Get
            Return _PostCode
        End Get
        Set(ByVal value As String)
            _PostCode = value
        End Set
    End Property
    Public Property Town() As String
        Get
            Return _Town
        End Get
        Set(ByVal value As String)
            _Town = value
        End Set
    End Property
    Public Property InsProposalNo() As String
        Get
            Return _InsProposalNo
        End Get
        Set(ByVal value As String)
            _InsProposalNo = value
        End Set
    End Property
    Public Property DateOfBirth() As Date?
        Get
            Return _DateOfBirth
        End Get
        Set(ByVal value As Date?)
            _DateOfBirth = value
        End Set
    End Property
    Public Property Gender() As String
        Get
            Return _Gender
        End Get
        Set(ByVal value As String)
            _Gender = value
        End Set
    End Property

    Public Property OccupationDetails() As OccupationInfo
        Get
            Return _OccupationDetails
        End Get
        Set(ByVal value As OccupationInfo)
            _OccupationDetails = value
        End Set
    End Property
    Public Property IsNonSmoker() As Boolean
        Get
            Return _IsNonSmoker
        End Get
        Set(ByVal value As Boolean)
            _IsNonSmoker = value
        End Set
    End Property

    Public Property IsMotorcyclist() As Boolean
        Get
            Return _IsMotorcyclist
        End Get
        Set(ByVal value As Boolean)
            _IsMotorcyclist = value
        End Set
    End Property
    Public Property Age() As Integer
        Get
            Return _Age
        End Get
        Set(ByVal value As Integer)
            _Age = value
        End Set
    End Property
    Public Property IsOccupationDetailsRequired() As Boolean
        Get
            Return _IsOccupationDetailsRequired
        End Get
        Set(ByVal value As Boolean)
            _IsOccupationDetailsRequired = value
        End Set
    End Property
    Public ReadOnly Property DisplayName() As String
        Get
            Dim _returnValue As String = String.Empty
            ' Joins AddresseText, FirstName and Surname with single spaces and trims after each
            ' join, so empty parts leave no stray spaces. For example, empty AddresseText,
            ' FirstName "X" and Surname "Y" give " X", trimmed to "X", and then "X Y".
            _returnValue = AddresseText
            _returnValue = (_returnValue & " " & FirstName).Trim()
            _returnValue = (_returnValue & " " & Surname).Trim()
            Return _returnValue
        End Get
    End Property

    Public Property HouseNumber() As String
        Get
            Return _HouseNumber
        End Get
        Set(ByVal value As String)
            _HouseNumber = value
        End Set
    End Property

    Public Property Country() As String
        Get
            Return _Country
        End Get
        Set(ByVal value As String)
            _Country = value
        End Set
    End Property
    Public Property Telephone() As String
        Get
            Return _Telephone
        End Get
        Set(ByVal value As String)
            _Telephone = value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set
    End Property

    Public Property Nationality() As String
        Get
            Return _Nationality
        End Get
        Set(ByVal value As String)
            _Nationality = value
        End Set
    End Property

    Public Property MaritalStatus() As String
        Get
            Return _MaritalStatus
        End Get
        Set(ByVal value As String)
            _MaritalStatus = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the object's properties to another instance.
    ''' </summary>
    ''' <param name="target">An instance of the client object to copy to.</param>
    ''' <remarks>Changes made to the target are not committed to the object's properties themselves and are used to carry values to and from an entity object.</remarks>
    Public Sub CopyData(ByVal target As Client)
        ' Overwrites every Client property on the target, including ClientId and ClientReference,
        ' so the target takes on this client's identity too. The target must not be Nothing.
        target.ClientId = Me.ClientId
        target.ClientReference = Me.ClientReference
        target.Addresse = Me.Addresse
        target.AddresseText = Me.AddresseText
        target.Title = Me.Title
        target.FirstName = Me.FirstName
        target.Surname = Me.Surname
        target.FirmName = Me.FirmName
        target.Street = Me.Street
        target.PostCode = Me.PostCode
        target.Town = Me.Town
        target.InsProposalNo = Me.InsProposalNo
        ' Both branches carry the value over unchanged; an empty date stays empty on the target.
        If Me.DateOfBirth.HasValue Then
            target.DateOfBirth = Me.DateOfBirth.Value
        Else
            target.DateOfBirth = Nothing
        End If
        target.Gender = Me.Gender
        ' When this client has no OccupationDetails, the target keeps the OccupationDetails object
        ' it already had instead of being set to Nothing.
        If Not Me.OccupationDetails Is Nothing Then
            ' A fresh OccupationInfo is built so the two clients never share one occupation
            ' object. OccupationGroup, OccupationStatus and MaxRetirementAge are not copied, so on
            ' the target they keep the constructor values: -1, Nothing and 0.
            target.OccupationDetails = New OccupationInfo()
            target.OccupationDetails.Id = Me.OccupationDetails.Id
            target.OccupationDetails.OccupationId = Me.OccupationDetails.OccupationId
            target.OccupationDetails.OccupationClass = Me.OccupationDetails.OccupationClass
            target.OccupationDetails.Education = Me.OccupationDetails.Education
            target.OccupationDetails.DeskWorkAllocation = Me.OccupationDetails.DeskWorkAllocation
            target.OccupationDetails.Occupation = Me.OccupationDetails.Occupation
        End If
        target.IsNonSmoker = Me.IsNonSmoker
        target.IsMotorcyclist = Me.IsMotorcyclist
        target.Age = Me.Age
        target.IsOccupationDetailsRequired = Me.IsOccupationDetailsRequired
        target.HouseNumber = Me.HouseNumber
        target.Country = Me.Country
        target.Telephone = Me.Telephone
        target.Email = Me.Email
        target.Nationality = Me.Nationality
        target.MaritalStatus = Me.MaritalStatus
    End Sub

End Class
End Namespace
