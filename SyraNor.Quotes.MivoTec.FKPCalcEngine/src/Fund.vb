' Describes one fund in a quote by its code and allotted percentage, plus the charge, name, order
' and asset class that Rates.AssignFundCharges copies in from its reference table by matching
' code. PolicyFundCharge weights the charge by the allotment, and Quote.SingleFundFMC adds that up
' over all of the quote's funds. Its result is only meaningful after Rates has filled in charge.
Imports SyraNor.Quotes.DataAccess

Public Class Fund

    Dim _AllottedPercentage As Integer
    Dim _code As String
    Private _charge As Double
    Private _name As String
    Private _order As Integer
    Private _assetClass As String

    ''' <summary>
    ''' Starts with 0% allotted and an empty code and asset class. Name stays Nothing, and charge
    ''' and order stay zero.
    ''' </summary>
    Public Sub New()
        Me.AllottedPercentage = 0
        Me.code = String.Empty
        Me.assetClass = String.Empty
    End Sub

    ''' <summary>
    ''' Sets only the code and allotment. Name, charge, order and asset class are left unset until
    ''' Rates matches the code against its fund table.
    ''' </summary>
    Public Sub New(ByVal ft As String, ByVal fp As Integer)
        code = ft
        AllottedPercentage = fp
    End Sub

    Public Property AllottedPercentage() As Integer
        Get
            Return _AllottedPercentage
        End Get
        Set(ByVal value As Integer)
            _AllottedPercentage = value
        End Set
    End Property

    Public Property code() As String
        Get
            Return _code
        End Get
        Set(ByVal value As String)
            _code = value
        End Set
    End Property

    Public Property charge() As Double
        Get
            Return _charge
        End Get
        Set(ByVal value As Double)
            _charge = value
        End Set
    End Property

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property order() As Integer
        Get
            Return _order
        End Get
        Set(ByVal value As Integer)
            _order = value
        End Set
    End Property

    Public Property assetClass() As String
        Get
            Return _assetClass
        End Get
        Set(ByVal value As String)
            _assetClass = value
        End Set
    End Property

    ''' <summary>
    ''' Charge scaled by this fund's share of the premium. For example, a charge of 0.01 at 40%
    ''' allotted gives 0.01 * (40 / 100) = 0.004. VB's '/' divides in floating point, so the
    ''' percentage is not truncated.
    ''' </summary>
    Public ReadOnly Property PolicyFundCharge() As Double
        Get
            Return CDbl(charge * (AllottedPercentage / 100))
        End Get
    End Property

End Class
