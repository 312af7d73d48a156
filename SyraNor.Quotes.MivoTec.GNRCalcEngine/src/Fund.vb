''' <summary>
''' Holds one fund's code, charge and integer allotted percentage, and PolicyFundCharge weights the
''' charge by that share, e.g. charge 1.5 at 40 gives 0.6. The two-argument constructor leaves
''' assetClass as Nothing rather than empty.
''' </summary>
Public Class Fund

    Public Sub New()
        Me.AllottedPercentage = 0
        Me.code = String.Empty
        Me.assetClass = String.Empty
    End Sub

    Public Sub New(ByVal ft As String, ByVal fp As Integer)
        Me.code = ft
        Me.AllottedPercentage = fp
    End Sub

    Public Property AllottedPercentage() As Integer
    Public Property code() As String
    Public Property charge() As Double
    Public Property name() As String
    Public Property order() As Integer
    Public Property assetClass() As String

    ReadOnly Property PolicyFundCharge() As Double
        Get
            'Calculate Policy Fund Charge based on charge and allotted percentage
            Return (Me.charge * (Me.AllottedPercentage / 100))
        End Get
    End Property

End Class
