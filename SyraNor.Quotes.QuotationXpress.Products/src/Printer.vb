Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Printing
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
    ''' The print entry point of the quote system: the product's handler calculates the quote and,
    ''' when it is valid (or the business rules are off), prints it as the options ask.
    ''' </summary>
    Public NotInheritable Class Printer

        ''' <summary>
        ''' The constructor is private and empty, so the class cannot be instantiated; all Print
        ''' overloads are Shared and called through the class name.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The overload is chosen at compile time from the declared type of quoteInput, as in
        ''' Calculator, so a literal Nothing is ambiguous among the nine overloads.
        ''' </summary>
        Public Shared Function Print(ByVal quoteInput As BUS_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As BUS_PrintOutput
            ' The broker, options and settings reach the handler unchanged and in the same order,
            ' and the handler's print output is returned without further work here.
            Return Products.BUS.BUS_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As FKP_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As FKP_PrintOutput
            ' Each Print takes the same input type as the matching Calculate overload, so one
            ' input object can be both calculated and printed through the two classes.
            Return Products.FKP.FKP_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As GFV_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As GFV_PrintOutput
            Return Products.GFV.GFV_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As GIR_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As GIR_PrintOutput
            Return Products.GIR.GIR_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As GNB_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As GNB_PrintOutput
            Return Products.GNB.GNB_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As GNP_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As GNP_PrintOutput
            Return Products.GNP.GNP_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As GNR_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As GNR_PrintOutput
            ' This class keeps no state between calls, so each print depends only on the arguments
            ' given to that call.
            Return Products.GNR.GNR_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As RLS_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As RLS_PrintOutput
            Return Products.RLS.RLS_Handler.Print(quoteInput, broker, options, settings)
        End Function

        Public Shared Function Print(ByVal quoteInput As SKV_Input, ByVal broker As Broker, ByVal options As PrintOptions, ByVal settings As ConfigSettings) As SKV_PrintOutput
            ' The nine overloads cover BUS, FKP, GFV, GIR, GNB, GNP, GNR, RLS and SKV; any other
            ' input type has no print path through this class until an overload is added.
            Return Products.SKV.SKV_Handler.Print(quoteInput, broker, options, settings)
        End Function

    End Class

End Namespace
