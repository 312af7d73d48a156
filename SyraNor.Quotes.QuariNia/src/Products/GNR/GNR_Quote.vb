' Wraps a GNR quote's input, output and validation results behind the shared quote interface,
' taking the product id from the input when one is attached.
Option Strict On

Namespace Products.GNR
Public Class GNR_Quote
    Implements SyraNor.Quotes.QuariNia.Interfaces.IQuote

#Region " Public Properties "

    ''' <summary>
    ''' Falls back to GNR when Input is Nothing, so the id is readable before any input is attached.
    ''' </summary>
    Public ReadOnly Property ProductId As SyraNor.Quotes.QuariNia.Enums.Calculator_Types Implements Interfaces.IQuote.ProductId
        Get
            If (Input IsNot Nothing) Then
                Return Input.ProductId
            Else
                Return Enums.Calculator_Types.GNR
            End If
        End Get
    End Property
    Public Property Input As GNR_Input
    Public Property Output As GNR_Output
    Public Property InputValidationResult As Validation.ValidationResult Implements Interfaces.IQuote.InputValidationResult
    Public Property OutputValidationResult As Validation.ValidationResult Implements Interfaces.IQuote.OutputValidationResult

#End Region

End Class
End Namespace
