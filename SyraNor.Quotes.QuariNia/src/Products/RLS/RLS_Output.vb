' Holds the results of an RLS quote: premium, both lives' sums assured and a form requirement
' flag, with a field-by-field equality check.
Namespace Products.RLS
Public Class RLS_Output

    Public Property Cobe As String
    Public Property RegularPremium As Decimal
    Public Property Life1SumAssured As Decimal
    Public Property Life2SumAssured As Decimal
    Public Property IsMoneyLaunderingFormRequired As Boolean

    ''' <summary>
    ''' True only when all five properties match; with the VB = operator a Nothing Cobe equals an
    ''' empty one, and a Nothing argument throws.
    ''' </summary>
    Public Function IsEqual(ByVal quoteOutput As RLS_Output) As Boolean
        Dim flag As Boolean = False
        If ((Me.Cobe = quoteOutput.Cobe) AndAlso (Me.RegularPremium = quoteOutput.RegularPremium) AndAlso (Me.Life1SumAssured = quoteOutput.Life1SumAssured) AndAlso (Me.Life2SumAssured = quoteOutput.Life2SumAssured) AndAlso (Me.IsMoneyLaunderingFormRequired = quoteOutput.IsMoneyLaunderingFormRequired)) Then
            flag = True
        End If
        Return flag
    End Function

End Class
End Namespace
