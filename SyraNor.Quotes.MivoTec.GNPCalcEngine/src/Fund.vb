Option Strict On

''' <summary>
''' One fund of a blended selection: its code (the fund type's name), its share of the premium,
''' and the name, order and yearly management charge Rates assigns from GNP_FundCharges.
''' </summary>
Public Class Fund

    Public Sub New(ByVal code As String, ByVal allottedPercentage As Integer)
        Me.code = code
        Me.AllottedPercentage = allottedPercentage
    End Sub

    Public Property code As String
    Public Property AllottedPercentage As Integer
    Public Property name As String
    Public Property order As Integer
    ''' <summary>
    ''' Yearly management charge as a fraction, 0 until Rates assigns it.
    ''' </summary>
    Public Property charge As Decimal

    ''' <summary>
    ''' The charge weighted by the fund's share: 0.015 at 40 percent gives 0.006.
    ''' </summary>
    Public ReadOnly Property PolicyFundCharge As Decimal
        Get
            Return charge * AllottedPercentage / 100
        End Get
    End Property

End Class
