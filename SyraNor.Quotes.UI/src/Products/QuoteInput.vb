Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Interfaces

Namespace Products

    ''' <summary>
    ''' One saved quote's QuoteRef row, as the open dialog lists it.
    ''' </summary>
    Public Class QuoteInput
        Implements IQuoteInput

        ''' <summary>
        ''' Each property is bound to its IQuoteInput member by its Implements clause, so renaming
        ''' an interface member means changing the matching clause here.
        ''' </summary>
        Public Property QuoteRef As Integer Implements IQuoteInput.QuoteRef
        Public Property ProductId As Calculator_Types Implements IQuoteInput.ProductId
        Public Property BrokerId As Integer Implements IQuoteInput.BrokerId
        Public Property ClientId As Integer Implements IQuoteInput.ClientId
        Public Property QuoteName As String Implements IQuoteInput.QuoteName
        Public Property QuoteDescription As String Implements IQuoteInput.QuoteDescription
        ''' <summary>
        ''' Nullable, so a row can have no start date; callers must check HasValue before reading
        ''' Value.
        ''' </summary>
        Public Property PolicyStartDate As Date? Implements IQuoteInput.PolicyStartDate
    End Class

End Namespace
