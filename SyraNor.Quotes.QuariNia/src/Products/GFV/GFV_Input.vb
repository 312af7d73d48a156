' Holds the inputs for a GFV quote: a policy owner and a life assured as separate Client objects,
' quote identifiers, cover settings and two benefit objects, with defaults set in the constructor.
' ClientId is written to both clients but read only from PolicyOwner. Derived ages and dates are
' worked out on each read from LifeAssured's date of birth, PolicyStartDate, RetirementAge and
' DeferredPeriod, so those must be set first. IsEqual compares a fixed set of fields against
' another instance to tell whether the inputs changed.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.SharedFunctionality

Namespace Products.GFV
    Public Class GFV_Input
        Implements IQuoteInput

        ''' <summary>
        ''' The product id comes from the caller, so a GFV_Input can report a product other than
        ''' GFV. LifeAssured must exist before its OccupationDetails are set to -1. Fields not set
        ''' here, such as CalculationBasis, IsRated and CalculationOffer, keep their type defaults.
        ''' </summary>
        Sub New(ByVal product As Calculator_Types)
            _ProductId = product
            PolicyOwner = New Client
            LifeAssured = New Client
            LifeAssured.IsOccupationDetailsRequired = True
            BrokerId = 0
            QuoteRef = 0
            QuoteName = String.Empty
            QuoteDescription = String.Empty
            PolicyStartDate = GetDefaultPolicyStartDate()
            LifeAssured.OccupationDetails.OccupationId = -1
            LifeAssured.OccupationDetails.OccupationGroup = -1
            PremiumFrequency = 0
            RetirementAge = 0
            DeferredPeriod = 0
            PreClaimIndexation = True
            PostClaimEscalation = "0"
            LifeLongCover = False
            GFLoading = 0
            BrokerCommissionCode = CommissionOptions.VP
            CriticalIllnessBenefit = New CriticalIllnessBenefit
            LongTermCareBenefit = New Benefits.LongTermCareBenefit
        End Sub
        Public Property PolicyOwner As Client
        Public Property LifeAssured As Client
        Public Property BrokerId As Integer Implements IQuoteInput.BrokerId
        Public Property QuoteRef As Integer Implements IQuoteInput.QuoteRef
        Public Property QuoteName As String Implements IQuoteInput.QuoteName
        Public Property QuoteDescription As String Implements IQuoteInput.QuoteDescription
        Public Property PolicyStartDate As Date? Implements IQuoteInput.PolicyStartDate
        Public Property CalculationBasis As Integer
        Public Property CalculationBasisAmount As Decimal
        Public Property PremiumFrequency As Integer
        Public Property RetirementAge As Integer
        Public Property DeferredPeriod As Integer
        Public Property DeferredPeriodCode As Integer
        Public Property PreClaimIndexation As Boolean 'True/False UK Only
        Public Property PreClaimIndexationCode As Integer 'True/False UK Only
        Public Property PostClaimEscalation As String 'count 0,2,3,4,5 UK Only
        Public Property LifeLongCover As Boolean 'Life Long Cover (UK Only):
        Public Property GFLoading As Integer 'GF Loading (UK Only) : enter 0, 25 , 50 ,75 ,100 
        Public Property IsRated As Boolean
        Public Property CriticalIllnessBenefit As CriticalIllnessBenefit
        Public Property LongTermCareBenefit As LongTermCareBenefit
        Public Property CalculationOffer As OfferOptions
        Public Property ProductId As Calculator_Types Implements IQuoteInput.ProductId
        ''' <summary>
        ''' Writes keep both clients on the same id; reads come only from PolicyOwner, so a later
        ''' direct change to LifeAssured.ClientId is not seen here.
        ''' </summary>
        Public Property ClientId As Integer Implements IQuoteInput.ClientId
            Get
                Return PolicyOwner.ClientId
            End Get
            Set(value As Integer)
                PolicyOwner.ClientId = value
                LifeAssured.ClientId = value
            End Set
        End Property
        ''' <summary>
        ''' Returns 0 when either date is missing, which reads the same as a real age of zero;
        ''' otherwise the age comes from GetAgeAtCommencement.
        ''' </summary>
        Public ReadOnly Property AgeAtCommencement As Integer
            Get
                Dim age As Integer = 0
                If LifeAssured.DateOfBirth.HasValue AndAlso PolicyStartDate.HasValue Then
                    age = GetAgeAtCommencement(LifeAssured.DateOfBirth.Value, PolicyStartDate.Value)
                End If
                Return age
            End Get
        End Property
        Public ReadOnly Property ShowOffer3 As Boolean
            Get
                Return False
            End Get
        End Property
        Public Property BrokerCommissionCode As CommissionOptions
        ''' <summary>
        ''' Steps back DeferredPeriod months from PolicyEndDate: with a policy end of 15 March 2045
        ''' and DeferredPeriod 3, premiums end on 15 December 2044.
        ''' </summary>
        Public ReadOnly Property PremiumPaymentEndDate As Date
            Get
                Return PolicyEndDate.AddMonths(DeferredPeriod * -1)
            End Get
        End Property
        ''' <summary>
        ''' The life assured's birthday in the year they reach RetirementAge, e.g. born 15 March
        ''' 1980 with RetirementAge 65 gives 15 March 2045. With no DateOfBirth, Nullable.Value
        ''' throws InvalidOperationException; a 29 February birth date becomes 28 February in a
        ''' non-leap year.
        ''' </summary>
        Public ReadOnly Property PolicyEndDate As Date
            Get

                Return LifeAssured.DateOfBirth.Value.AddYears(RetirementAge)
            End Get
        End Property
        ''' <summary>
        ''' True only when every listed field matches; one difference returns False. Nullable dates
        ''' go through NDateChanged, and VB string comparison treats Nothing as equal to an empty
        ''' string. Fields outside the list, such as IsRated, CalculationOffer, BrokerId and the
        ''' benefit objects, do not affect the result.
        ''' </summary>
        Public Function IsEqual(ByVal quoteInput As GFV_Input) As Boolean
            Dim result As Boolean = True
            If quoteInput.QuoteRef <> Me.QuoteRef OrElse _
                quoteInput.QuoteName <> Me.QuoteName OrElse _
                quoteInput.QuoteDescription <> Me.QuoteDescription OrElse _
                quoteInput.LifeAssured.Gender <> Me.LifeAssured.Gender OrElse _
                NDateChanged(Me.LifeAssured.DateOfBirth, quoteInput.LifeAssured.DateOfBirth) OrElse _
                NDateChanged(Me.PolicyStartDate, quoteInput.PolicyStartDate) OrElse _
                quoteInput.LifeAssured.OccupationDetails.OccupationId <> LifeAssured.OccupationDetails.OccupationId OrElse _
                quoteInput.CalculationBasis <> Me.CalculationBasis OrElse _
                quoteInput.CalculationBasisAmount <> Me.CalculationBasisAmount OrElse _
                quoteInput.PremiumFrequency <> Me.PremiumFrequency OrElse _
                quoteInput.RetirementAge <> Me.RetirementAge OrElse _
                quoteInput.DeferredPeriod <> Me.DeferredPeriod OrElse _
                quoteInput.PreClaimIndexation <> Me.PreClaimIndexation OrElse _
                quoteInput.PostClaimEscalation <> Me.PostClaimEscalation OrElse _
                quoteInput.LifeLongCover <> Me.LifeLongCover OrElse _
                quoteInput.BrokerCommissionCode <> Me.BrokerCommissionCode OrElse _
                quoteInput.GFLoading <> Me.GFLoading Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function
    End Class
End Namespace
