' Wraps one GFV quote: its input, its output and a validation result for each. All of them are
' Nothing until assigned.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Products.GFV
    Public Class GFV_Quote
        Implements IQuote
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Reports the input's product when an input exists, since GFV_Input takes its product from
        ''' its constructor; otherwise falls back to GFV.
        ''' </summary>
        Public ReadOnly Property ProductId As Calculator_Types Implements IQuote.ProductId
            Get
                If Input IsNot Nothing Then
                    Return Input.ProductId
                End If
                Return Calculator_Types.GFV
            End Get
        End Property
        Public Property Input As GFV_Input
        Public Property Output As GFV_Output
        Public Property InputValidationResult As ValidationResult Implements IQuote.InputValidationResult
        Public Property OutputValidationResult As ValidationResult Implements IQuote.OutputValidationResult
    End Class
End Namespace
