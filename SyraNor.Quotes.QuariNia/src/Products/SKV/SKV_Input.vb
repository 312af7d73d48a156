' Holds every setting an SKV quote is priced from: a policy owner, two lives assured, policy-level
' terms and paired Life1/Life2 benefit fields. The constructor builds all three Client objects and
' fills in defaults. This lets the derived properties and the ClientId setter reach those clients
' without null checks. Integer flag fields are read through the Has... properties. Ages come from
' each life's date of birth against the policy start date, and the premium end date is derived
' from the start date, the term and life 1's birth day. IsEqual reports whether two inputs match
' on the fields it compares.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.SharedFunctionality.modSharedFunctionality
Imports SyraNor.Quotes.QuariNia.ExtensionMethods

Namespace Products.SKV
Public Class SKV_Input
    Implements IQuoteInput

    ''' <summary>
    ''' Occupation id that the constructor gives to both lives assured, so every new input starts
    ''' with the same occupation on each life.
    ''' </summary>
    Public Const SKV_DEFAULT_OCCUPATION_ID As Int16 = -1


    ''' <summary>
    ''' Three separate Client objects; LifeAssured2 exists even when IsDualLife is False, so its
    ''' fields are always readable.
    ''' </summary>
    Public Property PolicyOwner As Client
    Public Property LifeAssured1 As Client
    Public Property LifeAssured2 As Client

    Public Property BrokerId As Integer Implements IQuoteInput.BrokerId
    Public Property ProductId As Calculator_Types Implements IQuoteInput.ProductId
    Public Property QuoteRef As Integer Implements IQuoteInput.QuoteRef
    Public Property QuoteName As String Implements IQuoteInput.QuoteName
    Public Property QuoteDescription As String Implements IQuoteInput.QuoteDescription
    Public Property PolicyStartDate As Nullable(Of Date) Implements IQuoteInput.PolicyStartDate
    Public Property IsDualLife As Boolean
    Public Property CalculationBasis As Integer
    Public Property CalculationBasisAmount As Decimal
    Public Property PremiumFrequency As Integer
    Public Property IndexationRateCode As Integer
    Public Property IndexationRate As String
    Public Property PolicyTerm As Integer
    Public Property WholeOfLife As Integer
    Public Property BrokerCommissionCode As CommissionOptions
    Public Property Life1CoverOption As Integer
    Public Property Life2CoverOption As Integer
    Public Property Life1TotalBenefitsRatio As Integer
    Public Property Life2TotalBenefitsRatio As Integer
    Public Property Life1LifeCoverRatio As Integer
    Public Property Life2LifeCoverRatio As Integer
    Public Property Life1SeriousIllnessRatio As Integer
    Public Property Life2SeriousIllnessRatio As Integer
    Public Property Life1SumAssuredLifeCover As Decimal
    Public Property Life2SumAssuredLifeCover As Decimal
    Public Property Life1SumAssuredSeriousIllness As Decimal
    Public Property Life2SumAssuredSeriousIllness As Decimal
    Public Property Life1LLDB As Int16
    Public Property Life2LLDB As Int16
    Public Property Life1CDB As Integer
    Public Property Life2CDB As Integer
    Public Property Life1SumAssuredCDB As Decimal
    Public Property Life2SumAssuredCDB As Decimal
    Public Property Life1WOP As Integer
    Public Property Life1Percent As Integer
    Public Property Life2Percent As Integer
    Public Property Life1PerMille As Integer
    Public Property Life2PerMille As Integer
    Public Property Life1MillYears As Integer
    Public Property Life2MillYears As Integer
    Public Property Life1SeriousIllnessPercent As Integer
    Public Property Life2SeriousIllnessPercent As Integer
    Public Property Life1CDBPercent As Integer
    Public Property Life2CDBPercent As Integer
    Public Property Life1WOPPercent As Integer


    ''' <summary>
    ''' The flag is stored as an Integer and only the value 1 reads as True, so 0, 2 or -1 all mean
    ''' no whole-of-life cover; the Has... properties below follow the same rule.
    ''' </summary>
    Public ReadOnly Property HasWholeOfLifeCover() As Boolean
        Get
            Return (Me.WholeOfLife = 1)
        End Get
    End Property
    Public ReadOnly Property HasLife1CDB() As Boolean
        Get
            Return (Me.Life1CDB = 1)
        End Get
    End Property
    Public ReadOnly Property HasLife2CDB() As Boolean
        Get
            Return (Me.Life2CDB = 1)
        End Get
    End Property
    Public ReadOnly Property HasLLDBLife1() As Boolean
        Get
            Return (Me.Life1LLDB = 1)
        End Get
    End Property
    Public ReadOnly Property HasLLDBLife2() As Boolean
        Get
            Return (Me.Life2LLDB = 1)
        End Get
    End Property
    ''' <summary>
    ''' Reads only Life1WOP, because this class holds waiver of premium for life 1 alone.
    ''' </summary>
    Public ReadOnly Property HasWaiverOfPremium() As Boolean
        Get
            Return (Me.Life1WOP = 1)
        End Get
    End Property

    ''' <summary>
    ''' The getter reads only the policy owner, but the setter stamps the same id onto all three
    ''' clients, so setting 42 makes each client report 42. Setting one client's ClientId directly
    ''' leaves the others out of step with this property.
    ''' </summary>
    Public Property ClientId() As Integer Implements IQuoteInput.ClientId
        Get
            Return Me.PolicyOwner.ClientId
        End Get
        Set(ByVal value As Integer)
            Me.PolicyOwner.ClientId = value
            Me.LifeAssured1.ClientId = value
            Me.LifeAssured2.ClientId = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when either life 1's date of birth or the policy start date is missing, so 0 can
    ''' mean unknown as well as a real age of zero; otherwise the age comes from the shared
    ''' GetAgeAtCommencement.
    ''' </summary>
    Public ReadOnly Property AgeAtCommencementLife1 As Integer
        Get
            Dim ageAtCommencement As Integer = 0
            If Me.LifeAssured1.DateOfBirth IsNot Nothing AndAlso Me.PolicyStartDate IsNot Nothing Then
                ageAtCommencement = GetAgeAtCommencement(Me.LifeAssured1.DateOfBirth.Value, PolicyStartDate.Value)
            End If
            Return ageAtCommencement
        End Get
    End Property

    ''' <summary>
    ''' Same as AgeAtCommencementLife1, but uses the second life's date of birth.
    ''' </summary>
    Public ReadOnly Property AgeAtCommencementLife2 As Integer
        Get
            Dim ageAtCommencement As Integer = 0
            If Me.LifeAssured2.DateOfBirth IsNot Nothing AndAlso Me.PolicyStartDate IsNot Nothing Then
                ageAtCommencement = GetAgeAtCommencement(Me.LifeAssured2.DateOfBirth.Value, PolicyStartDate.Value)
            End If
            Return ageAtCommencement
        End Get
    End Property


    ''' <summary>
    ''' Adds PolicyTerm years to the start date. When life 1's day of birth falls later in the month
    ''' than the start day, the date moves to the following month and keeps the start day. Example:
    ''' a 10 March 2024 start with term 20 and a birth on the 15th gives RepairDate(10, 4, 2044),
    ''' while a birth on the 5th leaves 10 March 2044. Both the start date and life 1's date of
    ''' birth must be set.
    ''' </summary>
    Public ReadOnly Property PremiumPaymentEndDate As Date
        Get
            Dim endDate As Date = CType(PolicyStartDate, Date).AddYears(PolicyTerm)
            Dim premiumPaymentEndDatePart As Date = endDate
            If LifeAssured1.DateOfBirth.Value.Day > PolicyStartDate.Value.Day Then
                ' AddYears keeps the month, so December has to roll over to January of the next
                ' year: a 5 December 2024 start with term 20 and birth day 20 becomes
                ' RepairDate(5, 1, 2045).
                If Month(endDate) < 12 Then
                    endDate = RepairDate(PolicyStartDate.Value.Day, premiumPaymentEndDatePart.Month + 1, premiumPaymentEndDatePart.Year)
                Else
                    endDate = RepairDate(PolicyStartDate.Value.Day, Convert.ToInt32("01"), premiumPaymentEndDatePart.Year + 1)
                End If
            End If
            Return endDate
        End Get
    End Property

    ''' <summary>
    ''' All three clients are created before any of their fields are set, and the occupation
    ''' defaults come last, once LifeAssured1 and LifeAssured2 exist.
    ''' </summary>
    Public Sub New()
        Me.ProductId = Calculator_Types.SKV
        PolicyOwner = New Client
        LifeAssured1 = New Client
        LifeAssured2 = New Client
        LifeAssured1.IsOccupationDetailsRequired = True
        LifeAssured2.IsOccupationDetailsRequired = True
        LifeAssured2.Gender = "1"
        BrokerId = 0
        QuoteRef = 0
        QuoteName = String.Empty
        QuoteDescription = String.Empty
        PolicyStartDate = GetDefaultPolicyStartDate()
        PolicyTerm = 20
        IndexationRate = "3%"
        IsDualLife = False
        BrokerCommissionCode = CommissionOptions.VP

        'Default to the Dead End Class occupation
        LifeAssured1.OccupationDetails.OccupationId = SKV_DEFAULT_OCCUPATION_ID
        LifeAssured2.OccupationDetails.OccupationId = SKV_DEFAULT_OCCUPATION_ID
    End Sub

    Public Function IsEqual(ByVal quoteInput As SKV_Input) As Boolean
        IsEqual = False

        Dim isEqual_ As Integer = Nothing

        ' Short-circuit OrElse stops at the first differing field. BrokerId, ProductId, ClientId,
        ' IndexationRateCode, BrokerCommissionCode and the policy owner are not compared, so
        ' inputs that differ only there count as equal. The argument, both of its lives assured
        ' and their occupation details must not be Nothing. Under VB string comparison, a Nothing
        ' QuoteName or Gender matches an empty one, and the dates are compared through
        ' NDateChanged.
        If quoteInput.QuoteRef <> Me.QuoteRef OrElse _
           quoteInput.QuoteName <> Me.QuoteName OrElse _
           quoteInput.QuoteDescription <> Me.QuoteDescription OrElse _
           quoteInput.IsDualLife <> Me.IsDualLife OrElse _
           quoteInput.CalculationBasis <> Me.CalculationBasis OrElse _
           quoteInput.PremiumFrequency <> Me.PremiumFrequency OrElse _
           quoteInput.PolicyTerm <> Me.PolicyTerm OrElse _
           quoteInput.WholeOfLife <> Me.WholeOfLife OrElse _
           quoteInput.CalculationBasisAmount <> Me.CalculationBasisAmount OrElse _
           quoteInput.IndexationRate <> Me.IndexationRate OrElse _
           quoteInput.Life1CoverOption <> Me.Life1CoverOption OrElse _
           quoteInput.Life1TotalBenefitsRatio <> Me.Life1TotalBenefitsRatio OrElse _
           quoteInput.Life1SumAssuredLifeCover <> Me.Life1SumAssuredLifeCover OrElse _
           quoteInput.Life1SumAssuredSeriousIllness <> Me.Life1SumAssuredSeriousIllness OrElse _
           quoteInput.Life1LifeCoverRatio <> Me.Life1LifeCoverRatio OrElse _
           quoteInput.Life1SeriousIllnessRatio <> Me.Life1SeriousIllnessRatio OrElse _
           quoteInput.LifeAssured1.OccupationDetails.OccupationId <> Me.LifeAssured1.OccupationDetails.OccupationId OrElse _
           quoteInput.Life1LLDB <> Me.Life1LLDB OrElse _
           quoteInput.Life1CDB <> Me.Life1CDB OrElse _
           quoteInput.Life1SumAssuredCDB <> Me.Life1SumAssuredCDB OrElse _
           quoteInput.Life1WOP <> Me.Life1WOP OrElse _
           quoteInput.Life2CoverOption <> Me.Life2CoverOption OrElse _
           quoteInput.Life2TotalBenefitsRatio <> Me.Life2TotalBenefitsRatio OrElse _
           quoteInput.Life2SumAssuredLifeCover <> Me.Life2SumAssuredLifeCover OrElse _
           quoteInput.Life2SumAssuredSeriousIllness <> Me.Life2SumAssuredSeriousIllness OrElse _
           quoteInput.Life2LifeCoverRatio <> Me.Life2LifeCoverRatio OrElse _
           quoteInput.Life2SeriousIllnessRatio <> Me.Life2SeriousIllnessRatio OrElse _
           quoteInput.LifeAssured2.OccupationDetails.OccupationId <> Me.LifeAssured2.OccupationDetails.OccupationId OrElse _
           quoteInput.Life2LLDB <> Me.Life2LLDB OrElse _
           quoteInput.Life2CDB <> Me.Life2CDB OrElse _
           quoteInput.Life2SumAssuredCDB <> Me.Life2SumAssuredCDB OrElse _
           quoteInput.Life1Percent <> Me.Life1Percent OrElse _
           quoteInput.Life1PerMille <> Me.Life1PerMille OrElse _
           quoteInput.Life1MillYears <> Me.Life1MillYears OrElse _
           quoteInput.Life1SeriousIllnessPercent <> Me.Life1SeriousIllnessPercent OrElse _
           quoteInput.Life2Percent <> Me.Life2Percent OrElse _
           quoteInput.Life2PerMille <> Me.Life2PerMille OrElse _
           quoteInput.Life2MillYears <> Me.Life2MillYears OrElse _
           quoteInput.Life2SeriousIllnessPercent <> Me.Life2SeriousIllnessPercent OrElse _
           quoteInput.Life1CDBPercent <> Me.Life1CDBPercent OrElse _
           quoteInput.Life2CDBPercent <> Me.Life2CDBPercent OrElse _
           quoteInput.Life1WOPPercent <> Me.Life1WOPPercent OrElse _
           quoteInput.LifeAssured1.Gender <> Me.LifeAssured1.Gender OrElse _
           quoteInput.LifeAssured1.IsNonSmoker <> Me.LifeAssured1.IsNonSmoker OrElse _
           quoteInput.LifeAssured2.Gender <> Me.LifeAssured2.Gender OrElse _
           quoteInput.LifeAssured2.IsNonSmoker <> Me.LifeAssured2.IsNonSmoker OrElse _
           Me.LifeAssured1.DateOfBirth.NDateChanged(quoteInput.LifeAssured1.DateOfBirth) OrElse _
           Me.LifeAssured2.DateOfBirth.NDateChanged(quoteInput.LifeAssured2.DateOfBirth) OrElse _
           Me.PolicyStartDate.NDateChanged(quoteInput.PolicyStartDate) OrElse _
           Me.LifeAssured1.Gender <> quoteInput.LifeAssured1.Gender OrElse _
           Me.LifeAssured2.Gender <> quoteInput.LifeAssured2.Gender Then

            isEqual_ = False
        Else
            isEqual_ = True
        End If

        Return isEqual_

    End Function

End Class

End Namespace
