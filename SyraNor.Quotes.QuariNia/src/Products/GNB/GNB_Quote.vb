' Bundles a GNB quote's input, its computed output and the validation result for each, exposed
' through the IQuote interface.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces


Namespace Products.GNB
    Public Class GNB_Quote
        Implements IQuote

        ''' <summary>
        ''' Falls back to GNB_DV while no input is attached, so the product id can be read before
        ''' Input is set.
        ''' </summary>
        Public ReadOnly Property ProductId As Enums.Calculator_Types Implements IQuote.ProductId
            Get
                If Not Input Is Nothing Then
                    Return Input.ProductId
                Else
                    Return Calculator_Types.GNB_DV
                End If
            End Get
        End Property
        Public Property Input As GNB_Input
        Public Property Output As GNB_Output
        Public Property InputValidationResult As Validation.ValidationResult Implements IQuote.InputValidationResult
        Public Property OutputValidationResult As Validation.ValidationResult Implements IQuote.OutputValidationResult

    End Class
End Namespace
