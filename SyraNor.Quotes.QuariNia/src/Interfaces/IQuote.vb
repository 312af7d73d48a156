' Quote contract: a read-only product identifier, plus separate validation results for the quote's
' inputs and for its outputs.
Imports SyraNor.Quotes.QuariNia.Enums

Imports SyraNor.Quotes.QuariNia.Validation

Namespace Interfaces
	
	Public Interface IQuote

        ReadOnly Property ProductId() As Calculator_Types
		
        Property InputValidationResult() As ValidationResult
		
        Property OutputValidationResult() As ValidationResult
    End Interface
	
End Namespace
