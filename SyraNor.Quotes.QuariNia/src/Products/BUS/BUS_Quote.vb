' Bundles a BUS quote's input and output with the validation result for each, and exposes them
' through IQuote.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Products.BUS

    Public Class BUS_Quote
        Implements IQuote

        Public ReadOnly Property ProductId As Calculator_Types Implements IQuote.ProductId
            Get
                ' Falls back to the BUS product type when no input is attached, so ProductId can
                ' be read before Input is set.
                If Input Is Nothing = False Then
                    Return Input.ProductId
                End If
                Return Calculator_Types.BUS
            End Get

        End Property

        Public Property Input As BUS_Input
        Public Property Output As BUS_Output
        Public Property InputValidationResult As ValidationResult Implements IQuote.InputValidationResult
        Public Property OutputValidationResult As ValidationResult Implements IQuote.OutputValidationResult
    End Class

End Namespace
