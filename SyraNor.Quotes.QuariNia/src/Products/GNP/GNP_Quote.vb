' Wraps a GNP quote for the IQuote interface, holding the input, the calculated output, and a
' validation result for each. All of these are set by callers, and only ProductId is derived.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces
Imports SyraNor.Quotes.QuariNia.Validation

Namespace Products.GNP
Public Class GNP_Quote
    Implements IQuote

    ''' <summary>
    ''' Returns the product id carried by the input, and falls back to Calculator_Types.GNP while
    ''' Input is still Nothing so the property never needs an input to answer.
    ''' </summary>
    Public ReadOnly Property ProductId() As Calculator_Types Implements Interfaces.IQuote.ProductId
        Get
            If Input IsNot Nothing Then
                Return Input.ProductId
            End If

            Return Calculator_Types.GNP
        End Get
    End Property

    ''' <summary>
    ''' Input and Output are GNP-specific and implement no IQuote member, so code working through
    ''' the interface sees only ProductId and the two validation results.
    ''' </summary>
    Private _Input As GNP_Input
    Public Property Input() As GNP_Input
        Get
            Return _Input
        End Get
        Set(ByVal value As GNP_Input)
            _Input = value
        End Set
    End Property

    Private _Output As GNP_Output
    Public Property Output() As GNP_Output
        Get
            Return _Output
        End Get
        Set(ByVal value As GNP_Output)
            _Output = value
        End Set
    End Property

    Private _InputValidationResult As ValidationResult
    Public Property InputValidationResult() As ValidationResult Implements Interfaces.IQuote.InputValidationResult
        Get
            Return _InputValidationResult
        End Get
        Set(ByVal value As ValidationResult)
            _InputValidationResult = value
        End Set
    End Property

    Private _OutputValidationResult As ValidationResult
    Public Property OutputValidationResult() As ValidationResult Implements Interfaces.IQuote.OutputValidationResult
        Get
            Return _OutputValidationResult
        End Get
        Set(ByVal value As ValidationResult)
            _OutputValidationResult = value
        End Set
    End Property


End Class
End Namespace
