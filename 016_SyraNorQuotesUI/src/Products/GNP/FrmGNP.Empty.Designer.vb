Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

End Class
End Namespace
