' Holds the inputs for a GIR quote and derives durations and dates from them on each read. The
' constructor sets Sofort to eBirthday, so the deferment properties compute unless Sofort becomes
' eImmediateDate. Most derived members call .Value on PolicyStartDate, QuoteRetirementDate or
' LifeAssured.DateOfBirth, so those must be filled before reading. The members build on each
' other: the birthday dates use AgeAtCommencement, and IsEqual reads PensionStartDate.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.SharedFunctionality

Namespace Products.GIR
    Public Class GIR_Input
        Implements IQuoteInput

        ''' <summary>
        ''' FundGrowthRateType, declared at the end of the class, is set here to NetRates. The
        ''' retirement age and date limits and AllowedDates keep their type defaults.
        ''' </summary>
        Public Sub New()
            PolicyOwner = New Client
            LifeAssured = New Client
            BrokerId = 0
            QuoteRef = 0
            QuoteName = String.Empty
            QuoteDescription = String.Empty
            Frequency = 0 'Monthly
            PolicyStartDate = GetDefaultPolicyStartDate()
            CalculationBasis = 0 'CalculationBasis_Options.PensionAmount
            FundGrowth = String.Empty
            BrokerCommissionCode = CommissionOptions.VP
            Sofort = eMaturityDateOption.eBirthday
            FundId = 0
            IsTrailer = True
            FundGrowthRateType = GrowthRateGroupType.NetRates
            FundGrowthGroup = 0
        End Sub
        ''' <summary>
        ''' Whole years from PolicyStartDate to QuoteRetirementDate as measured by DateDifference.
        ''' The result is 0 when Sofort is negative or eImmediateDate.
        ''' </summary>
        Public ReadOnly Property AufscubdauerYears As Integer 'S1065C1=INT(ROUND(YEARFRAC($M$9;IF(TEXT($E$18;"Tt.MM.JJJJ")=TEXT(E13;"Tt.MM.JJJJ");E17;DATUM(JAHR($E$15);MONAT($E$15)+1;TAG(E17)));1)*12;10)/12) 
            Get
                Dim result As Integer = 0
                If Sofort >= 0 AndAlso Sofort <> eMaturityDateOption.eImmediateDate Then
                    result = Convert.ToInt32(DateDifference(PolicyStartDate.Value, QuoteRetirementDate.Value, IntervalType.Years, PrecisionType.ToWholeDifference))
                End If
                Return result
            End Get
        End Property
        ''' <summary>
        ''' Months left over after the whole years: total whole months minus 12 times
        ''' AufscubdauerYears. If DateDifference gives 207 months and 17 years, the result is 207 -
        ''' 204 = 3.
        ''' </summary>
        Public ReadOnly Property AufscubdauerMonths As Integer 'S1065C2=INT(ROUND(YEARFRAC($E$15;E17;1)*12;5)-F17*12) 
            Get
                Dim result As Integer = 0
                If Sofort >= 0 AndAlso Sofort <> eMaturityDateOption.eImmediateDate Then
                    result = Convert.ToInt32(DateDifference(PolicyStartDate.Value, QuoteRetirementDate.Value, IntervalType.Months, PrecisionType.ToWholeDifference) - 12 * AufscubdauerYears)
                End If
                Return result
            End Get
        End Property
        Public Property AllowedDates As eDateSelection
        Public Property BrokerId As Integer Implements IQuoteInput.BrokerId
        Public Property QuoteRef As Integer Implements IQuoteInput.QuoteRef
        Public Property QuoteName As String Implements IQuoteInput.QuoteName
        Public Property QuoteDescription As String Implements IQuoteInput.QuoteDescription
        Public Property PolicyOwner As Client
        Public Property LifeAssured As Client
        Public Property BrokerCommissionCode As CommissionOptions
        Public Property CalculationBasisAmount As Decimal
        Public Property CalculationBasis As Integer
        Public Property Frequency As Integer
        Public Property FundGrowth As String
        Public Property FundGrowthGroup As Integer
        Public Property Sofort As eMaturityDateOption
        Public Property FundId As Integer
        Public Property IsTrailer As Boolean
        Public Property MinimumRetirementAge As Integer
        Public Property MinimumRetirementDate As Date?
        Public Property MaximumRetirementAge As Integer
        Public Property MaximumRetirementDate As Date?

        Public Property PolicyStartDate As Date? Implements IQuoteInput.PolicyStartDate
        Public Property QuoteRetirementDate As Date?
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
        ''' The getter always returns GIR and the setter discards its value, so assignments through
        ''' IQuoteInput have no effect.
        ''' </summary>
        Public Property ProductId As Calculator_Types Implements IQuoteInput.ProductId
            Get
                Return Enums.Calculator_Types.GIR
            End Get
            Set(value As Calculator_Types)
                ' This should be read only
            End Set
        End Property

        ''' <summary>
        ''' Whole years from date of birth to PolicyStartDate. When either date is missing, the
        ''' getter ends without a Return, so VB yields Nothing.
        ''' </summary>
        Public ReadOnly Property AgeAtCommencement As Integer?
            Get
                If PolicyStartDate IsNot Nothing AndAlso LifeAssured.DateOfBirth IsNot Nothing Then
                    Return DateDifference(LifeAssured.DateOfBirth.Value, PolicyStartDate.Value, IntervalType.Years, PrecisionType.ToWholeDifference)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Checks whether the next birthday falls between PolicyStartDate and one month later;
        ''' IsBetween decides the boundaries. Born 10 June 1980 with a start of 20 May 2024 and an
        ''' age of 43, the next birthday is 10 June 2024, inside 20 May to 20 June.
        ''' </summary>
        Public ReadOnly Property IsNextBirthdayInTheNextMonth As Boolean 'КВ=wT(ДатаРождь(Z17;L24;c25;k24;q24;s24;r24;m24;t24);Z16;DatumAdd(Z16;1))
            Get
                Return IsBetween(DateOfNextBirthday, PolicyStartDate.Value, PolicyStartDate.Value.AddMonths(1))
            End Get
        End Property

        Public ReadOnly Property IsLastBirthdayInCommencementYear As Boolean 'КВ=WT(WartDatRodzJ;PoczatekRoku(DataStart);WartDatStart)
            Get
                ' The window runs from 1 January of the start year up to the start date itself.
                Return IsBetween(DateOfLastBirthday, New Date(PolicyStartDate.Value.Year, 1, 1), PolicyStartDate.Value)

            End Get
        End Property

        Public ReadOnly Property DateOfLastBirthday As Date 'WartDatRodzJ=DataRodzJ+вA )))				
            Get
                ' AddYears moves a 29 February birth date to 28 February in a non-leap year.
                Return LifeAssured.DateOfBirth.Value.AddYears(AgeAtCommencement)
            End Get
        End Property

        Private ReadOnly Property DateOfNextBirthday As Date 'DataUroJ=DataRodzJ+WZiek+1
            Get
                Return LifeAssured.DateOfBirth.Value.AddYears(AgeAtCommencement + 1)
            End Get
        End Property

        ''' <summary>
        ''' Returns PolicyStartDate when DateDifference reports a one-month gap and both dates fall
        ''' on the same day of the month, e.g. a start of 1 May 2024 with retirement on 1 June 2024;
        ''' otherwise returns QuoteRetirementDate. The non-short-circuit And evaluates both tests.
        ''' </summary>
        Public ReadOnly Property PensionStartDate As Date 'DatSzeReno=WART.NOW(WartDatStartJ1;WartDatEmeryt;C13)
            Get
                Dim result As Date
                Dim MonthsDiff As Integer = Convert.ToInt32(DateDifference(PolicyStartDate.Value, QuoteRetirementDate.Value, IntervalType.Months, PrecisionType.ToTypeDifference))
                If MonthsDiff = 1 And PolicyStartDate.Value.Day = QuoteRetirementDate.Value.Day Then
                    result = PolicyStartDate.Value
                Else
                    result = QuoteRetirementDate.Value
                End If
                Return result
            End Get
        End Property
        ''' <summary>
        ''' True only when every listed field matches. QuoteRetirementDate itself is not compared,
        ''' but PensionStartDate is, so both inputs need a start and a retirement date. Sofort,
        ''' FundGrowthRateType and the age limits do not affect the result.
        ''' </summary>
        Public Function IsEqual(ByVal quoteInput As GIR_Input) As Boolean
            Dim result As Boolean = True
            If quoteInput.BrokerId <> Me.BrokerId OrElse _
                quoteInput.QuoteRef <> Me.QuoteRef OrElse _
                quoteInput.QuoteName <> Me.QuoteName OrElse _
                quoteInput.QuoteDescription <> Me.QuoteDescription OrElse _
                NDateChanged(quoteInput.LifeAssured.DateOfBirth, Me.LifeAssured.DateOfBirth) OrElse _
                NDateChanged(quoteInput.PolicyStartDate, Me.PolicyStartDate) OrElse _
                quoteInput.CalculationBasis <> Me.CalculationBasis OrElse _
                quoteInput.CalculationBasisAmount <> Me.CalculationBasisAmount OrElse _
                quoteInput.Frequency <> Me.Frequency OrElse _
                quoteInput.FundGrowth <> Me.FundGrowth OrElse _
                quoteInput.BrokerCommissionCode <> Me.BrokerCommissionCode OrElse _
                quoteInput.IsTrailer <> Me.IsTrailer OrElse _
                quoteInput.FundId <> Me.FundId OrElse _
                quoteInput.LifeAssured.Gender <> Me.LifeAssured.Gender OrElse _
                quoteInput.PensionStartDate <> Me.PensionStartDate OrElse _
                quoteInput.FundGrowthGroup <> Me.FundGrowthGroup Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function

        Public Property FundGrowthRateType As GrowthRateGroupType

    End Class

End Namespace
