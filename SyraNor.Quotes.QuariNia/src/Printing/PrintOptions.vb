' Carries the settings for printing a quote and the result of a print. PrintOptions holds the
' printer, copy count, layout, output destination and which sections to include. PrintOutput pairs
' the produced file name with the quote it came from.
Namespace Printing
    Public Class PrintOptions

        ''' <summary>
        ''' NumberOfCopies is typed Object, so any value can be assigned and nothing here converts
        ''' or checks it.
        ''' </summary>
        Public Property NumberOfCopies As Object
        Public Property SelectedPrinter As String
        Public Property PrintoutType As PrintoutType
        Public Property PrintPreview As Boolean
        Public Property PrintBroker As Boolean
        Public Property ReportLayout As ReportLayout
        Public Property OutputType As OutputType
        Public Property OutputPath As String
        Public Property OutputFileName As String
        Public Property CobeLabelOverride As String


        ''' <summary>
        ''' These four section flags start as True, so a new options object prints every section
        ''' until a caller turns one off.
        ''' </summary>
        Public Property IsPrintingPIB As Boolean = True
        Public Property IsPrintingCoverPage As Boolean = True
        Public Property IsPrintingPI As Boolean = True
        Public Property IsPrintingBI As Boolean = True
        Public Property FundDocsPath As String
        Public Property IsMergingProdFundPdfs As Boolean

    End Class

    Public Class PrintOutput
        Public Property PrintFileName As String
        Public Property Quote As SyraNor.Quotes.QuariNia.Interfaces.IQuote
    End Class

End Namespace
