Imports SyraNor.Quotes.MivoTec
Imports SyraNor.Quotes.MivoTec.SKVCalcEngine.Enumerators
Public Class Quote
    'This quote class is NOT the same as the quote on the UI. It has a number of values that have been backed into. This acts as a bridge between a valid quote and the calculator.
    Friend mvarlifeind As Integer
    Friend mvarcommdate As Date
    Friend mvarcalcbasis As Integer

    Friend var_grate As Double 'Growth Rate

    'Lifetime Class modification
    Friend SpecAllocMonths As Double
    'Client 1 Parameters:

    Friend Client1 As New Client
    'Client 2 Parameters:
    Friend Client2 As New Client

    ''' <summary>
    ''' Created with the quote, so both benefit sets exist on every quote.
    ''' </summary>
    Friend Benefit1 As New Benefits
    Friend Benefit2 As New Benefits

    ''' <summary>
    ''' A read past the last written index returns 0, so an unset premium and a zero premium look
    ''' the same. A write extends the series.
    ''' </summary>
    Private _PremiumArray As New ResultSet
    Default Friend Property PremiumArray(ByVal index As Integer) As Double
        Get
            Return _PremiumArray(index)
        End Get
        Set(value As Double)
            _PremiumArray(index) = value
        End Set
    End Property

    'Mortality Rates
    Friend mvarmonprem As Double

    'Waiver of Premium flag
    Friend mvarwol As Integer

    '1.1.2
    Friend mvarterm As Integer
    Friend mvarVVGOrigTerm As Integer

    Friend mvarfreq As Integer

    '1.1.2
    'Specify indexation option --> Index Rate & Indx rate
    Friend mvarindex As Integer

    'Gender & Smoker Client1
    Friend mvarratiot1 As Double
    Friend mvarratios1 As Double
    Friend mvarratiol1 As Double
    'Super Incapacity
    Friend mvarsasi1 As Double
    Friend mvarsalf1 As Double
    'Waiver of Premium
    Friend mvarwop As Integer
    'Specify Child Development Benefit chkCDB
    Friend mvarsaCDB1 As Double
    Friend mvarCDB1 As Integer
    Friend mvarCDBOccu1 As Integer 'added 20/08/2010
    Friend mvarLLDB1 As Integer

    'Gender & Smoker Client2
    Friend mvarratiot2 As Double
    Friend mvarratios2 As Double
    Friend mvarratiol2 As String
    'Super Incapacity
    Friend mvarsasi2 As Double
    Friend mvarsalf2 As Double
    Friend mvarsaCDB2 As Double
    Friend mvarCDB2 As Integer
    Friend mvarCDBOccu2 As Integer 'added 20/08/2010
    Friend mvarLLDB2 As Integer

    'Check for extra surrender values and bigage limit
    Friend loadcheck As Boolean
    Friend projectcheck As Boolean

    '1.1.2
    Friend MillCheck As Integer
    '1.1.4
    Friend bigage As Integer
    '1.1.6
    Friend ANB_atPolicyAnn As Integer
    Friend ANB2_atPolicyAnn As Integer
    Friend Enddate As Date
    Friend TermInMonths As Integer
    Friend Max_Term As Integer

    ''' <summary>
    ''' These fields start at 0, which is no member of either enum, until they are set.
    ''' </summary>
    Friend Calcbasis As CalcBasisType
    Friend PaymentFrequency As PaymentFrequencyType

    Friend mvarloadwopper1 As Double

    Friend mvarPartSurrs As String

End Class
