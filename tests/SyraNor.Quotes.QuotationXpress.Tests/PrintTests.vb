Imports System.IO
Imports System.Text.RegularExpressions
Imports iTextSharp.text.pdf
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Printing

Public Class PrintTests
    Inherits QuoteTest

    ''' <summary>
    ''' Each instance gets a folder named with a fresh GUID in "N" form (32 hex digits, no hyphens).
    ''' xUnit builds a new instance for every test, so each test prints into its own empty folder.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "QuotationXpressTests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' The folder must exist before any test prints into it. RefusedQuoteIsReturnedUnprinted
        ' checks that nothing was written here.
        Directory.CreateDirectory(Folder)
    End Sub

    Public Overrides Sub Dispose()
        ' The base Dispose restores the thread culture first. The folder is then deleted
        ' recursively, taking every PDF the test printed with it.
        MyBase.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function NewBroker() As Broker
        Return New Broker With {.CompanyLine1 = "Finanzkontor Nord", .ContactPerAddresse = 1, .ContactPerFirstName = "Erika",
            .ContactPerSurname = "Brandt", .Street = "Hafenstrasse", .HouseNumber = "12", .PostCode = "20457", .Town = "Hamburg"}
    End Function

    ''' <summary>
    ''' The text shown on the PDF's pages, one line per text run (Helvetica text is written in
    ''' WinAnsi as "(...) Tj" runs).
    ''' </summary>
    Private Shared Function PdfText(file As String) As String
        Dim reader As New PdfReader(file)
        Dim text As New System.Text.StringBuilder
        For page = 1 To reader.NumberOfPages
            ' The content stream bytes are read as code page 1252 (WinAnsi), so the euro sign and
            ' umlauts in the asserted texts come back as the same characters.
            Dim content = System.Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(page))
            ' This captures the string operand of each "(...) Tj" operator. The group accepts any
            ' backslash pair, so an escaped parenthesis does not end the run: "(a\)b) Tj" captures
            ' "a\)b".
            For Each run As Match In Regex.Matches(content, "\(((?:\\.|[^\\)])*)\)\s*Tj")
                ' Each backslash and the character after it are reduced to that character, so
                ' "a\)b" is appended as "a)b", followed by a line feed.
                text.Append(Regex.Replace(run.Groups(1).Value, "\\(.)", "$1")).Append(vbLf)
            Next
        Next
        ' The reader is closed so the PDF is released before Dispose deletes the folder.
        reader.Close()
        Return text.ToString()
    End Function

    ''' <summary>
    ''' Prints the product's quote of its calculation test to a PDF in the test's folder, and gives
    ''' the file and the quote's tariff code.
    ''' </summary>
    Private Function Print(product As String, options As PrintOptions) As (File As String, Cobe As String)
        Dim broker = NewBroker()
        ' Each branch builds its own product's input type from that product's calculation test.
        ' Any product string not listed falls to the SKV branch.
        Select Case product
            Case "BUS"
                Dim output = QuotationXpress.Printer.Print(BusQuoteTests.NewInput(), broker, options, Settings())
                ' The tariff code comes from the quote the printer calculated itself. This lets
                ' the test look for the code of the very quote that was printed.
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "FKP"
                Dim output = QuotationXpress.Printer.Print(FkpQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "GFV"
                Dim output = QuotationXpress.Printer.Print(GfvQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "GIR"
                Dim output = QuotationXpress.Printer.Print(GirQuoteTests.NewInput(CommissionOptions.KP), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "GNB"
                Dim output = QuotationXpress.Printer.Print(GnbQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "GNP"
                Dim output = QuotationXpress.Printer.Print(GnpQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "GNR"
                Dim output = QuotationXpress.Printer.Print(GnrQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case "RLS"
                Dim output = QuotationXpress.Printer.Print(RlsQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
            Case Else
                Dim output = QuotationXpress.Printer.Print(SkvQuoteTests.NewInput(), broker, options, Settings())
                Return (output.PrintFileName, output.Quote.Output.Cobe)
        End Select
    End Function

    <Theory>
    <InlineData("BUS", "Premium: 40,72 €")>
    <InlineData("FKP", "SinglePrem: 10.000 €")>
    <InlineData("GFV", "GrossPrem: 31,00 €")>
    <InlineData("GIR", "InitialIncome: 404,17 €")>
    <InlineData("GNB", "MaturityValue_Projected_PremiumIndex: 25.434,86 €")>
    <InlineData("GNP", "MaturityValue_Projected_PremiumLevel: 25.775,09 €")>
    <InlineData("GNR", "SinglePrem: 10.000 €")>
    <InlineData("RLS", "Premium: 8,60 €")>
    <InlineData("SKV", "AnnualPremium: 910,90 €")>
    Public Sub QuoteIsCalculatedAndPrintedToAPdfWithItsFigures(product As String, figure As String)
        ' A text document is requested, written into this test's folder.
        Dim printed = Print(product, New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder})

        ' The file must land in the OutputPath given, with a ".pdf" ending.
        Assert.Equal(Folder, Path.GetDirectoryName(printed.File))
        Assert.EndsWith(".pdf", printed.File)
        Dim text = PdfText(printed.File)
        ' The figures are expected in de-DE form, set by QuoteTest. For example, the GIR income of
        ' 404.17 prints as "404,17 €", and 10000 prints as "10.000 €".
        Assert.Contains("InsuredName: Jonas Keller", text)
        Assert.Contains("COBE: " & printed.Cobe, text)
        Assert.Contains(figure, text)
    End Sub

    <Fact>
    Public Sub RefusedQuoteIsReturnedUnprinted()
        Dim input = BusQuoteTests.NewInput()
        ' A birth date one day after the start date gives the life assured no valid age, so input
        ' validation refuses the quote.
        input.LifeAssured.DateOfBirth = input.PolicyStartDate.Value.AddDays(1)

        Dim output = QuotationXpress.Printer.Print(input, NewBroker(), New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder}, Settings())

        ' A refused quote yields no file name, and nothing may appear in the folder.
        Assert.Null(output.PrintFileName)
        Assert.False(output.Quote.InputValidationResult.IsValid)
        Assert.Empty(Directory.GetFiles(Folder))
    End Sub

    <Fact>
    Public Sub GirQuoteIsMergedWithTheSheetsOfTheFundPdfRootFolder()
        ' The setting names the folder beside the program (here the tests), where it is run.
        Dim current = Environment.CurrentDirectory
        ' CurrentDirectory is process-wide, so it is put back in Finally. Otherwise later tests
        ' would run from the changed directory.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            ' The file name given is "gir.pdf", but the merged result is expected as
            ' "girFinal.pdf" in the same folder.
            Dim options As New PrintOptions With {.OutputType = OutputType.TextDocument, .OutputPath = Folder, .OutputFileName = "gir.pdf",
                .IsMergingProdFundPdfs = True}

            Dim output = QuotationXpress.Printer.Print(GirQuoteTests.NewInput(CommissionOptions.KP), NewBroker(), options, Settings())

            ' Five years of deferral fall in the 12J band of the first short-term fund.
            Assert.Equal(Path.Combine(Folder, "girFinal.pdf"), output.PrintFileName)
            ' The text must hold both the quote's own figure and the titles of the merged product
            ' and fund sheets.
            Dim text = PdfText(output.PrintFileName)
            Assert.Contains("InitialIncome: 404,17 €", text)
            Assert.Contains("Produktinformation GIR - EB 12J", text)
            Assert.Contains("Fondsinformation SHORT_TERM_ESTER_AUFSCHUB - EB 12J", text)
        Finally
            Environment.CurrentDirectory = current
        End Try
    End Sub
End Class
