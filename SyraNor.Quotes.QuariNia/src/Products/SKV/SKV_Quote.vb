' Groups one SKV quote's input, its calculated output and the validation result for each, and
' exposes them through IQuote.
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Products.SKV
Public Class SKV_Quote
    Implements IQuote

    ''' <summary>
    ''' Falls back to SKV when no input is attached; otherwise returns the input's ProductId, which
    ''' the SKV_Input constructor sets to SKV but callers may overwrite.
    ''' </summary>
    Public ReadOnly Property ProductId() As Calculator_Types Implements IQuote.ProductId
        Get

            If Input Is Nothing Then
                Return Calculator_Types.SKV
            Else
                Return Input.ProductId
            End If
        End Get
    End Property

    Public Property Input() As SKV_Input
    Public Property Output() As SKV_Output
    Public Property InputValidationResult As ValidationResult Implements IQuote.InputValidationResult
    Public Property OutputValidationResult As ValidationResult Implements IQuote.OutputValidationResult


End Class

End Namespace
