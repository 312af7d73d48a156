' Groups one FKP quote: its input, its calculated output and a validation result for each, all
' exposed through IQuote. FKP_PrintOutput pairs such a quote with a print file name.
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Interfaces

Namespace Products.FKP

    ''' <summary>
    ''' Used for the FutureKeeperPlus quote output for the web service only
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FKP_PrintOutput
        Public Property PrintFileName() As String
        Public Property Quote() As FKP_Quote
    End Class

    Public Class FKP_Quote
        Implements IQuote

        Public ReadOnly Property ProductId() As Calculator_Types Implements IQuote.ProductId
            Get
                ' Falls back to FKP while no input is attached, so ProductId can be read on a
                ' fresh quote without a null check.
                If Me.Input IsNot Nothing Then Return Me.Input.ProductId
                Return Calculator_Types.FKP
            End Get
        End Property

        Public Property Input() As FKP_Input
        Public Property Output() As FKP_Output
        Public Property InputValidationResult() As ValidationResult Implements IQuote.InputValidationResult
        Public Property OutputValidationResult() As ValidationResult Implements IQuote.OutputValidationResult
    End Class

End Namespace
