' Holds the figures returned for a GFV quote, along with critical illness and long-term care
' benefit objects. The constructor creates both benefit objects, so neither is Nothing on a new
' instance. IsEqual compares the result with another one.
Imports SyraNor.Quotes.QuariNia.Benefits
Imports SyraNor.Quotes.QuariNia.Interfaces

Namespace Products.GFV
    Public Class GFV_Output
        Public Property Cobe As String 'S1065C
        Public Property MonthlyBenefit As Decimal 'S729N9
        Public Property NetFreqPremium As Decimal 'S1034N7 -12  
        Public Property LoadFreqPremium As Decimal 'S1034N6F12  -12
        Public Property LoadMonthlyBenefit As Decimal 'S729N9F12  
        Public Property CriticalIllnessBenefit As CriticalIllnessBenefit
        Public Property LongTermCareBenefit As LongTermCareBenefit
        Public Property NetFreqPremiumLoad As Decimal 'S1034N6 -12 

        ''' <summary>
        ''' Only Cobe, the two monthly benefits and two of the premiums are compared.
        ''' NetFreqPremiumLoad and the benefit objects can differ while this still returns True.
        ''' </summary>
        Public Function IsEqual(ByVal quoteOutput As GFV_Output) As Boolean
            Dim result As Boolean = False
            If quoteOutput.Cobe <> Me.Cobe OrElse _
                quoteOutput.MonthlyBenefit <> Me.MonthlyBenefit OrElse _
                quoteOutput.NetFreqPremium <> Me.NetFreqPremium OrElse _
                quoteOutput.LoadFreqPremium <> Me.LoadFreqPremium OrElse _
                quoteOutput.LoadMonthlyBenefit <> Me.LoadMonthlyBenefit Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function

        Public Sub New()
            CriticalIllnessBenefit = New CriticalIllnessBenefit
            LongTermCareBenefit = New Benefits.LongTermCareBenefit
        End Sub
    End Class
End Namespace
