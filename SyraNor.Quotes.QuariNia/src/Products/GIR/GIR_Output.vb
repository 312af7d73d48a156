' Holds the results of one GIR quote calculation: two tables of decimal amounts indexed by rate
' and year, the projected maturity value and annuity, the premiums, and two flags. The tables are
' reached through two indexed properties, one of them the class default, so callers can write
' output(rate, year). IsEqual compares two results using a small subset of these values.
Namespace Products.GIR
''' <summary>
''' Current GIR output 
''' </summary>
Public Class GIR_Output
#Region "Variables"
    ''' <summary>
    ''' Both tables are fixed at indices 0 to 3 for rate and 0 to 99 for year, giving 4 × 100 cells
    ''' that start at 0. An index outside that range throws IndexOutOfRangeException from the
    ''' indexed properties.
    ''' </summary>
    Private _YearlyRegularIncome(3, 99) As Decimal 'Test max defined
    Private _SurrenderValues(3, 99) As Decimal
    Private _MaturityValue_Projected As Decimal
    Private _ProjectedAnnuity As Decimal
    Private _Cobe As String
    Private _SinglePremium As Decimal
    Private _InitialPayment As Decimal
    Private _MaxInvoked As Boolean
    Private _MinInvoked As Boolean
#End Region


#Region "Properties"

    Public Property MaturityValue_Projected() As Decimal
        Get
            Return _MaturityValue_Projected
        End Get
        Set(ByVal value As Decimal)
            _MaturityValue_Projected = value
        End Set
    End Property

    Public Property ProjectedAnnuity() As Decimal
        Get
            Return _ProjectedAnnuity
        End Get
        Set(ByVal value As Decimal)
            _ProjectedAnnuity = value
        End Set
    End Property

    Public Property Cobe() As String
        Get
            Return _Cobe
        End Get
        Set(ByVal value As String)
            _Cobe = value
        End Set
    End Property

    Public Property SinglePremium() As Decimal
        Get
            Return _SinglePremium
        End Get
        Set(ByVal value As Decimal)
            _SinglePremium = value
        End Set
    End Property

    Public Property InitialPayment() As Decimal
        Get
            Return _InitialPayment
        End Get
        Set(ByVal value As Decimal)
            _InitialPayment = value
        End Set
    End Property

    Public Property MaxInvoked() As Boolean
        Get
            Return _MaxInvoked
        End Get
        Set(ByVal value As Boolean)
            _MaxInvoked = value
        End Set
    End Property

    Public Property MinInvoked() As Boolean
        Get
            Return _MinInvoked
        End Get
        Set(ByVal value As Boolean)
            _MinInvoked = value
        End Set
    End Property
#End Region


#Region "Indexed Proporties"
    ''' <summary>
    ''' Because it is Default, obj(rate, year) reaches this property without naming it. The Short
    ''' arguments index the array directly with no offset, so year 1 is the second column.
    ''' </summary>
    Default Property SurrenderValues(ByVal rate As Short, ByVal year As Short) As Decimal
        Get
            Return _SurrenderValues(rate, year)
        End Get
        Set(ByVal value As Decimal)
            _SurrenderValues(rate, year) = value
        End Set
    End Property

    Property YearlyRegularIncome(ByVal rate As Short, ByVal year As Short) As Decimal
        Get
            Return _YearlyRegularIncome(rate, year)
        End Get
        Set(ByVal value As Decimal)
            _YearlyRegularIncome(rate, year) = value
        End Set
    End Property
#End Region


#Region "Functions"

    ''' <summary>
    ''' Only Cobe, SinglePremium, InitialPayment and the two flags are compared; the tables,
    ''' MaturityValue_Projected and ProjectedAnnuity do not affect the result. Throws
    ''' NullReferenceException when quoteOutput is Nothing. Cobe uses VB's string =, under which
    ''' Nothing equals an empty string.
    ''' </summary>
    Public Function IsEqual(ByVal quoteOutput As GIR_Output) As Boolean
        Dim blnOutput As Boolean = False
        If Me.Cobe = quoteOutput.Cobe AndAlso _
            Me.SinglePremium = quoteOutput.SinglePremium AndAlso _
            Me.InitialPayment = quoteOutput.InitialPayment AndAlso _
            Me.MaxInvoked = quoteOutput.MaxInvoked AndAlso _
            Me.MinInvoked = quoteOutput.MinInvoked Then
            blnOutput = True
        Else
            blnOutput = False
        End If
        Return blnOutput
    End Function

#End Region

End Class
End Namespace
