''' <summary>
''' Stores one growth rate in percent together with its type. GrossRate and NetRate return it as a
''' fraction, converting through the fund management charge when the stored type differs.
''' </summary>
Public Class GrowthRate
    Public Sub New(ByVal nv As Double, ByVal nt As Integer)
        Value = nv
        Type = nt
    End Sub
    Public Property Value() As Double

    Public Property Type() As GrowthRateType

    Public Function GrossRate(ByVal FundManagementCharge As Double) As Double
        If Type = GrowthRateType.Gross Then
            GrossRate = Value / 100
        Else
            ' Net 6 with a charge of 0.01 gives 1.06 / 0.99 − 1 ≈ 0.0707.
            GrossRate = (((Value / 100) + 1) / (1 - FundManagementCharge)) - 1
        End If
    End Function

    Public Function NetRate(ByVal FundManagementCharge As Double) As Double
        If Type = GrowthRateType.Net Then
            NetRate = Value / 100
        Else
            NetRate = ((1 + (Value / 100)) * (1 - FundManagementCharge)) - 1
        End If
    End Function
End Class
