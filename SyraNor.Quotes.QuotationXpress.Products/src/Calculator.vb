Imports SyraNor.Quotes.QuariNia.Settings
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Products.SKV

Namespace Global.SyraNor.Quotes.QuotationXpress

    ''' <summary>
    ''' The calculation entry point of the quote system: the quote program's screens and BriroBex
    ''' hand a product's input here, and it goes to that product's handler (GFV_Input serves GFV
    ''' and GFP, GNB_Input the three GNB products, each told apart by its ProductId).
    ''' </summary>
    Public NotInheritable Class Calculator

        ''' <summary>
        ''' The constructor is private and empty, so the class cannot be instantiated; callers reach
        ''' every Calculate overload through the class name.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The compiler picks the overload from the declared type of quoteInput, so a literal
        ''' Nothing argument matches all nine overloads and does not compile without a cast.
        ''' </summary>
        Public Shared Function Calculate(ByVal quoteInput As BUS_Input, ByVal settings As ConfigSettings) As BUS_Quote
            ' Input and settings go to the handler unchanged and its quote is returned as is; this
            ' class adds no check or state of its own.
            Return Products.BUS.BUS_Handler.Calculate(quoteInput, settings)
        End Function

        ''' <summary>
        ''' Each overload returns the quote type of its own product, so the caller gets a typed
        ''' result and needs no cast.
        ''' </summary>
        Public Shared Function Calculate(ByVal quoteInput As FKP_Input, ByVal settings As ConfigSettings) As FKP_Quote
            Return Products.FKP.FKP_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As GFV_Input, ByVal settings As ConfigSettings) As GFV_Quote
            Return Products.GFV.GFV_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As GIR_Input, ByVal settings As ConfigSettings) As GIR_Quote
            Return Products.GIR.GIR_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As GNB_Input, ByVal settings As ConfigSettings) As GNB_Quote
            Return Products.GNB.GNB_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As GNP_Input, ByVal settings As ConfigSettings) As GNP_Quote
            Return Products.GNP.GNP_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As GNR_Input, ByVal settings As ConfigSettings) As GNR_Quote
            ' Settings are passed on every call rather than held in the class, so calls with
            ' different ConfigSettings share nothing here.
            Return Products.GNR.GNR_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As RLS_Input, ByVal settings As ConfigSettings) As RLS_Quote
            Return Products.RLS.RLS_Handler.Calculate(quoteInput, settings)
        End Function

        Public Shared Function Calculate(ByVal quoteInput As SKV_Input, ByVal settings As ConfigSettings) As SKV_Quote
            ' An input type with no overload here cannot be calculated through this class; a new
            ' product needs its own Calculate overload and a matching Print overload in Printer.
            Return Products.SKV.SKV_Handler.Calculate(quoteInput, settings)
        End Function

    End Class

End Namespace
