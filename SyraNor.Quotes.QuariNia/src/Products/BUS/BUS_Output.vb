' Holds a BUS quote's calculated monthly benefit, premium and Cobe value. IsEqual returns True
' only when all three match those of another output.
Namespace Products.BUS

    Public Class BUS_Output

        Public Property MonthlyBenefit As Decimal
        Public Property Premium As Decimal
        Public Property Cobe As String

        Public Function IsEqual(quoteOutput As BUS_Output) As Boolean
            IsEqual = False
            If MonthlyBenefit <> quoteOutput.MonthlyBenefit OrElse
                Premium <> quoteOutput.Premium OrElse
                Cobe <> quoteOutput.Cobe Then
                Exit Function
            End If
            Return True
        End Function


    End Class

End Namespace
