' Holds the inputs for a BUS quote and derives ages, end dates and a term from them. The
' constructor fills in defaults and creates both clients, so PolicyOwner and LifeAssured are set
' unless a caller reassigns them. AgeAtCommencement feeds CoverageEndDate, ClaimEndDate and Term.
' CoverageEndAge depends on the life assured's occupation details and also feeds CoverageEndDate
' and Term. IsEqual compares the fields that describe the quote with another input, and HasRatings
' reports whether any loading is present.
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.SharedFunctionality
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace Products.BUS

    Public Class BUS_Input
        Implements IQuoteInput

        Public Property PolicyOwner As Client
        Public Property LifeAssured As Client

        ''' <summary>
        ''' The default start date comes from GetDefaultPolicyStartDate. The life assured starts
        ''' flagged as needing occupation details and as not a non-smoker.
        ''' </summary>
        Public Sub New()
            ProductId = Calculator_Types.BUS
            PolicyOwner = New Client
            LifeAssured = New Client
            LifeAssured.IsOccupationDetailsRequired = True
            LifeAssured.IsNonSmoker = False
            QuoteName = String.Empty
            QuoteDescription = String.Empty
            PolicyStartDate = GetDefaultPolicyStartDate()
            BrokerCommissionCode = CommissionOptions.VP
            PostClaimEscalation = Products.BUS.PostClaimEscalation.None
            PreClaimIndexation = Products.BUS.PreClaimIndexation.ThreePercent
            ' Nothing marks a loading as not entered. HasRatings treats it as no rating, and
            ' IsEqual treats it as different from 0.
            LoadingPercent = Nothing
            LoadingPerMilleAdd = Nothing
            CalculationOffer = OfferOptions.StandardOption
            CalculationMode = BUSCalculationMode.Standard
        End Sub

        Public Property BrokerId As Integer Implements IQuoteInput.BrokerId
        Public Property ProductId As Calculator_Types Implements IQuoteInput.ProductId
        Public Property QuoteRef As Integer Implements IQuoteInput.QuoteRef
        Public Property QuoteName As String Implements IQuoteInput.QuoteName
        Public Property QuoteDescription As String Implements IQuoteInput.QuoteDescription
        Public Property BrokerCommissionCode As CommissionOptions
        Public Property PolicyStartDate As Date? Implements IQuoteInput.PolicyStartDate
        Public Property CalculationBasis As CalculationBasis
        Public Property CalculationBasisAmount As Decimal
        Public Property PremiumFrequency As Frequency
        Public Property ClaimEndAge As Integer
        Public Property DeferredPeriod As DeferredPeriod
        Public Property PreClaimIndexation As PreClaimIndexation
        Public Property PostClaimEscalation As PostClaimEscalation
        Public Property LoadingPercent As Integer?
        Public Property LoadingPerMilleAdd As Integer?
        Public Property CalculationOffer As OfferOptions
        Public Property CalculationMode As BUSCalculationMode

        ''' <summary>
        ''' The getter reads only the policy owner, but the setter writes to both clients, so
        ''' setting it keeps the two in step.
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
        ''' Will return 0 if DOB is not set
        ''' </summary>
        Public ReadOnly Property AgeAtCommencement As Integer
            Get
                ' The result is assigned before the check, so Exit Property returns 0 when either
                ' the date of birth or the start date is missing.
                AgeAtCommencement = 0
                If LifeAssured.DateOfBirth Is Nothing OrElse PolicyStartDate Is Nothing Then
                    Exit Property
                End If
                ' Both nullable dates are known to have values here, so passing them to the Date
                ' parameters does not fail.
                AgeAtCommencement = GetAgeAtCommencement(LifeAssured.DateOfBirth, PolicyStartDate)
            End Get
        End Property

        Public ReadOnly Property CoverageEndAge As Integer?
            Get
                CoverageEndAge = ClaimEndAge
                If LifeAssured.OccupationDetails.OccupationClass = 0 Then Return Nothing ' We set the coverage end age befor checking we have an occupation to avoid a 65 being propagated to older quotes
                ' A limit of exactly 50 always replaces ClaimEndAge, even when ClaimEndAge is
                ' lower. Any other positive limit applies only when it is lower. For example, with
                ' ClaimEndAge 65, a limit of 60 gives 60, a limit of 70 gives 65, and a limit of 0
                ' gives 65.
                If LifeAssured.OccupationDetails.MaxRetirementAge = 50 Then
                    CoverageEndAge = LifeAssured.OccupationDetails.MaxRetirementAge
                ElseIf LifeAssured.OccupationDetails.MaxRetirementAge > 0 AndAlso
                                    LifeAssured.OccupationDetails.MaxRetirementAge < ClaimEndAge Then
                    CoverageEndAge = LifeAssured.OccupationDetails.MaxRetirementAge
                End If
            End Get
        End Property

        Public ReadOnly Property CoverageEndDate As Date
            Get
                ' Returns Date.MinValue when either date is missing or the occupation class is 0.
                If LifeAssured.DateOfBirth Is Nothing OrElse PolicyStartDate Is Nothing OrElse CoverageEndAge Is Nothing Then Exit Property
                ' Adds the years of cover still remaining to the start date. For example, age 40
                ' at commencement with a coverage end age of 60 gives the start date plus 20
                ' years.
                CoverageEndDate = PolicyStartDate.Value.AddYears(CoverageEndAge.Value - AgeAtCommencement)
            End Get
        End Property

        Public ReadOnly Property ClaimEndDate As Date
            Get
                ' Exit Property leaves the default Date.MinValue when either date is missing.
                ' Unlike CoverageEndDate, this property does not depend on the occupation.
                If LifeAssured.DateOfBirth Is Nothing OrElse PolicyStartDate Is Nothing Then Exit Property
                ClaimEndDate = PolicyStartDate.Value.AddYears(ClaimEndAge - AgeAtCommencement)
            End Get
        End Property

        ''' <summary>
        ''' Return term in years for DBO calculations
        ''' </summary>
        Public ReadOnly Property Term As Integer
            Get
                Dim lAgeAtCommencement As Integer = AgeAtCommencement
                Dim lCoverageEndAge As Integer? = CoverageEndAge
                ' When CoverageEndAge is Nothing (occupation class 0), Convert.ToInt32 of the null
                ' value returns 0, so Term is 0 instead of failing. For example, an end age of 65
                ' and a commencement age of 40 give 25.
                Return Convert.ToInt32(If(lCoverageEndAge Is Nothing, CType(Nothing, Integer?), lCoverageEndAge - lAgeAtCommencement))
            End Get
        End Property

        ''' <summary>
        ''' Returns True when either loading is set and positive. The per-mille loading is checked
        ''' only when the percentage gave False. Nothing, zero and negative values all count as no
        ''' rating.
        ''' </summary>
        Public Function HasRatings() As Boolean
            HasRatings = False
            If LoadingPercent IsNot Nothing Then
                HasRatings = LoadingPercent > 0
            End If
            If HasRatings = False Then
                If LoadingPerMilleAdd IsNot Nothing Then
                    HasRatings = LoadingPerMilleAdd > 0
                End If
            End If
        End Function

        ''' <summary>
        ''' Loadings go through Equals, so two Nothing values match but Nothing and 0 do not. Dates
        ''' count as equal when NDateChanged returns False. BrokerId, ProductId, ClientId,
        ''' PolicyOwner, CalculationOffer and CalculationMode are not compared, so inputs that
        ''' differ only in those fields are equal. A Nothing argument throws NullReferenceException.
        ''' </summary>
        Public Function IsEqual(quoteInput As BUS_Input) As Boolean

            IsEqual = False

            If quoteInput.QuoteRef = QuoteRef AndAlso
                quoteInput.QuoteName = QuoteName AndAlso
                    quoteInput.QuoteDescription = QuoteDescription AndAlso
                    quoteInput.BrokerCommissionCode = BrokerCommissionCode AndAlso
                    quoteInput.CalculationBasis = CalculationBasis AndAlso
                    quoteInput.CalculationBasisAmount = CalculationBasisAmount AndAlso
                    quoteInput.PremiumFrequency = PremiumFrequency AndAlso
                    quoteInput.ClaimEndAge = ClaimEndAge AndAlso
                    quoteInput.DeferredPeriod = DeferredPeriod AndAlso
                    quoteInput.PostClaimEscalation = PostClaimEscalation AndAlso
                    quoteInput.PreClaimIndexation = PreClaimIndexation AndAlso
                    Equals(quoteInput.LoadingPercent, LoadingPercent) AndAlso
                    Equals(quoteInput.LoadingPerMilleAdd, LoadingPerMilleAdd) AndAlso
                    quoteInput.LifeAssured.IsNonSmoker = LifeAssured.IsNonSmoker AndAlso
                    quoteInput.LifeAssured.OccupationDetails.Id = LifeAssured.OccupationDetails.Id AndAlso
                    quoteInput.LifeAssured.OccupationDetails.OccupationId = LifeAssured.OccupationDetails.OccupationId AndAlso
                    quoteInput.LifeAssured.OccupationDetails.OccupationClass = LifeAssured.OccupationDetails.OccupationClass AndAlso
                    quoteInput.LifeAssured.OccupationDetails.Education = LifeAssured.OccupationDetails.Education AndAlso
                    quoteInput.LifeAssured.OccupationDetails.DeskWorkAllocation = LifeAssured.OccupationDetails.DeskWorkAllocation AndAlso
                    NDateChanged(LifeAssured.DateOfBirth, quoteInput.LifeAssured.DateOfBirth) = False AndAlso
                    NDateChanged(PolicyStartDate, quoteInput.PolicyStartDate) = False Then
                IsEqual = True
            End If

        End Function

    End Class

End Namespace
