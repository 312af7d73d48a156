' Quote input contract: quote, broker and client references, the product, a name and a
' description, and an optional start date.
Imports SyraNor.Quotes.QuariNia.Enums

Namespace Interfaces

    Public Interface IQuoteInput
        
        Property QuoteRef() As Integer
        
        Property ProductId() As Calculator_Types
        
        Property BrokerId() As Integer
        
        Property ClientId() As Integer
        
        Property QuoteName() As String
        
        Property QuoteDescription() As String
        
        ''' <summary>
        ''' Nothing here means no policy start date was given.
        ''' </summary>
        Property PolicyStartDate() As Nullable(Of Date)
    End Interface
End Namespace
