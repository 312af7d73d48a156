' Collects the parameters of an RLS quote: the policy owner and two lives assured, premium, term
' and cover settings, and the quote identity fields required by the shared input interface.
' Defaults come from property initializers, which run before the constructor body records the
' product. Client id and ages at commencement are derived from the contained clients and the start
' date, and IsEqual decides whether two inputs describe the same quote.
Option Strict On

Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Namespace Products.RLS
Public Class RLS_Input
    Implements Interfaces.IQuoteInput

#Region "Shared Properties"
    ''' <summary>
    ''' Each client starts as a new instance, so the derived properties below can read them without
    ''' null checks unless a caller replaces one with Nothing.
    ''' </summary>
    Public Property PolicyOwner As New Contacts.Client
    Public Property LifeAssured1 As New Contacts.Client
    Public Property LifeAssured2 As New Contacts.Client
    Public Property BrokerId As Integer Implements Interfaces.IQuoteInput.BrokerId
    Public Property ProductId As Enums.Calculator_Types Implements Interfaces.IQuoteInput.ProductId
    Public Property QuoteRef As Integer Implements Interfaces.IQuoteInput.QuoteRef
    Public Property QuoteName As String = String.Empty Implements Interfaces.IQuoteInput.QuoteName
    Public Property QuoteDescription As String = String.Empty Implements Interfaces.IQuoteInput.QuoteDescription
    Public Property BrokerCommissionCode As QuariNia.Enums.CommissionOptions = Enums.CommissionOptions.VP
    ''' <summary>
    ''' The initializer runs once per instance, so each new input gets the default start date
    ''' computed when it is constructed.
    ''' </summary>
    Public Property PolicyStartDate As Date? = modSharedFunctionality.GetDefaultPolicyStartDate() Implements Interfaces.IQuoteInput.PolicyStartDate
#End Region

    ''' <summary>
    ''' The only constructor, so every instance must be given its product id.
    ''' </summary>
    Public Sub New(ByVal product As Enums.Calculator_Types)
        Me.ProductId = product
    End Sub

    Public Property CalculationBasis As RLSCalculationBasis = RLSCalculationBasis.Benefit
    Public Property CalculationBasisAmount As Decimal = 0D
    Public Property PremiumFrequency As RLSPremiumFrequency = RLSPremiumFrequency.Monthly
    Public Property BenefitBasis As RLSBenefitBasis = RLSBenefitBasis.Dual_Life
    Public Property PolicyTerm As Integer = 20
    Public Property IndexationRate As String = "3%"
    Public Property Life1LifeCoverRatio As Integer = 100
    Public Property Life2LifeCoverRatio As Integer = 0
    Public Property Life1LifeCover As Decimal = 0
    Public Property Life2LifeCover As Decimal = 0
    Public Property PercentAddLife1 As Integer = 0
    Public Property PercentAddLife2 As Integer = 0
    Public Property PerMilleAddLife1 As Integer
    Public Property PerMilleAddLife2 As Integer
    Public Property IsRated As Boolean = False
    Public Property IsSecondLife As Boolean = False
    Public Property CalculationOffer As OfferOptions
    Public Property CalculationMode As RLSCalculationMode
    Public Property ShowOffer2 As Boolean

    ''' <summary>
    ''' Reads from the policy owner but writes to all three clients to keep their ids aligned;
    ''' setting 42 leaves PolicyOwner, LifeAssured1 and LifeAssured2 each holding 42.
    ''' </summary>
    Public Property ClientId As Integer Implements Interfaces.IQuoteInput.ClientId
        Get
            Return PolicyOwner.ClientId
        End Get
        Set(ByVal value As Integer)
            PolicyOwner.ClientId = value
            LifeAssured1.ClientId = value
            LifeAssured2.ClientId = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when either the birth date or the start date is missing, so a missing date and a
    ''' computed age of 0 look the same to callers.
    ''' </summary>
    Public ReadOnly Property AgeAtCommencementLife1 As Integer
        Get
            Dim age As Integer
            If LifeAssured1.DateOfBirth.HasValue AndAlso PolicyStartDate.HasValue Then
                age = modSharedFunctionality.GetAgeAtCommencement(LifeAssured1.DateOfBirth.Value, PolicyStartDate.Value)
            End If
            Return age
        End Get
    End Property

    ''' <summary>
    ''' Same rule as for the first life, applied to LifeAssured2.
    ''' </summary>
    Public ReadOnly Property AgeAtCommencementLife2 As Integer
        Get
            Dim age As Integer
            If LifeAssured2.DateOfBirth.HasValue AndAlso PolicyStartDate.HasValue Then
                age = modSharedFunctionality.GetAgeAtCommencement(LifeAssured2.DateOfBirth.Value, PolicyStartDate.Value)
            End If
            Return age
        End Get
    End Property

    ''' <summary>
    ''' Compares the scalar settings and both lives' smoker and motorcyclist flags first, and checks
    ''' the two birth dates and the start date through NDateChanged only if all of those match.
    ''' BrokerId, ProductId, the per-mille additions, IsRated, the offer and mode settings and
    ''' client ids are not compared. A Nothing argument throws NullReferenceException on the first
    ''' member access.
    ''' </summary>
    Public Function IsEqual(ByVal quoteInput As RLS_Input) As Boolean
        Dim flag As Boolean = False
        If ((quoteInput.QuoteRef = Me.QuoteRef) AndAlso (quoteInput.QuoteName = Me.QuoteName) AndAlso (quoteInput.QuoteDescription = Me.QuoteDescription) AndAlso (quoteInput.IsSecondLife = Me.IsSecondLife) AndAlso (quoteInput.PremiumFrequency = Me.PremiumFrequency) AndAlso (quoteInput.BenefitBasis = Me.BenefitBasis) AndAlso (quoteInput.PolicyTerm = Me.PolicyTerm) AndAlso (quoteInput.CalculationBasis = Me.CalculationBasis) AndAlso (quoteInput.IndexationRate = Me.IndexationRate) AndAlso (quoteInput.BrokerCommissionCode = Me.BrokerCommissionCode) AndAlso (quoteInput.CalculationBasisAmount = Me.CalculationBasisAmount) AndAlso (quoteInput.Life1LifeCoverRatio = Me.Life1LifeCoverRatio) AndAlso (quoteInput.Life2LifeCoverRatio = Me.Life2LifeCoverRatio) AndAlso (quoteInput.Life1LifeCover = Me.Life1LifeCover) AndAlso (quoteInput.Life2LifeCover = Me.Life2LifeCover) AndAlso (quoteInput.PercentAddLife1 = Me.PercentAddLife1) AndAlso (quoteInput.PercentAddLife2 = Me.PercentAddLife2) AndAlso (quoteInput.LifeAssured1.IsNonSmoker = Me.LifeAssured1.IsNonSmoker) AndAlso (quoteInput.LifeAssured2.IsNonSmoker = Me.LifeAssured2.IsNonSmoker) AndAlso (quoteInput.LifeAssured1.IsMotorcyclist = Me.LifeAssured1.IsMotorcyclist) AndAlso (quoteInput.LifeAssured2.IsMotorcyclist = Me.LifeAssured2.IsMotorcyclist)) Then
            If ((Not ExtensionMethods.modExtensionMethods.NDateChanged(Me.LifeAssured1.DateOfBirth, quoteInput.LifeAssured1.DateOfBirth)) AndAlso (Not ExtensionMethods.modExtensionMethods.NDateChanged(Me.LifeAssured2.DateOfBirth, quoteInput.LifeAssured2.DateOfBirth))) AndAlso (Not ExtensionMethods.modExtensionMethods.NDateChanged(Me.PolicyStartDate, quoteInput.PolicyStartDate)) Then
                flag = True
            End If
        End If
        Return flag
    End Function

    ''' <summary>
    ''' With the default Benefit basis this is False until CalculationBasis is set to Premium.
    ''' </summary>
    Public Function IsPremiumLead() As Boolean
        Return CalculationBasis = RLSCalculationBasis.Premium
    End Function

End Class

End Namespace
