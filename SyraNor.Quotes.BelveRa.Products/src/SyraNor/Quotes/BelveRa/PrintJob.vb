' Turns a calculated insurance quote into an output document through Crystal Reports, with one
' public PrintQuote method per product. Each of these methods first fills in missing output
' settings with PrepareOptions. It then asks the product's print engine for a ReportDocument and
' passes it to OutputReport, which exports, previews or prints the report and then disposes it.
' For GNP, FKP and GIR, when IsMergingProdFundPdfs is set, the quote PDF is written without a
' preview. GetCombinedDocuments then finds matching product and fund PDFs in FundDocsPath by
' file-name pattern, and MergePdfs uses iTextSharp to build a "FundsDoc" file and then a "Final"
' file. The returned PrintOutput carries the quote and the output path.
Imports SyraNor.Quotes.BelveRa.Products
Imports System.ComponentModel
Imports SyraNor.Quotes.BelveRa
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports log4net
Imports System.Reflection
Imports System.Diagnostics
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Products.BUS
Imports SyraNor.Quotes.QuariNia.Products.FKP
Imports SyraNor.Quotes.QuariNia.Products.GIR
Imports SyraNor.Quotes.QuariNia.Products.RLS
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Products.GNB
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Products.GNR.GNR_PrintOutput
Imports SyraNor.Quotes.MivoTec
Imports SyraNor.Quotes.MivoTec.GNRCalcEngine
Imports SyraNor.Quotes.MivoTec.GNPCalcEngine
Imports SyraNor.Quotes.MivoTec.BUSCalcEngine
Imports SyraNor.Quotes.MivoTec.FKPCalcEngine
Imports SyraNor.Quotes.MivoTec.GIRCalcEngine
Imports SyraNor.Quotes.MivoTec.RLSCalcEngine
Imports SyraNor.Quotes.MivoTec.SKVCalcEngine
Imports SyraNor.Quotes.QuariNia.Products.GFV
Imports SyraNor.Quotes.MivoTec.GFVCalcEngine
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.BelveRa.Products.GNR
Imports SyraNor.Quotes.BelveRa.Products.GNP
Imports SyraNor.Quotes.BelveRa.Products.GNB
Imports SyraNor.Quotes.BelveRa.Products.BUS
Imports SyraNor.Quotes.BelveRa.Products.FKP
Imports SyraNor.Quotes.BelveRa.Products.GIR
Imports SyraNor.Quotes.BelveRa.Products.RLS
Imports SyraNor.Quotes.BelveRa.Products.SKV
Imports SyraNor.Quotes.BelveRa.Products.GFV
Imports System.Text
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports GnpFundSelection = SyraNor.Quotes.QuariNia.Products.GNP.FundSelection
Imports Fund = SyraNor.Quotes.QuariNia.Fund
Imports PremiumType = SyraNor.Quotes.QuariNia.Products.GNP.PremiumType


Namespace Global.SyraNor.Quotes.BelveRa

    Public Class PrintJob

        '##########################################################################################
        '##########################################################################################
        '### GNP Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteGNP(
          ByVal quote As GNP_Quote,
          ByVal broker As Broker,
          ByVal printOptions As PrintOptions,
          ByVal quoteCalculator As GNPCalcEngine.Calculator) As GNP_PrintOutput

            ' Entry, exit and elapsed time are logged. The exit and timing lines sit in the
            ' Finally block, so they are written even when printing throws.
            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                Dim gnpPrintOut As New GNP_PrintOutput()
                Dim fundDocs As New List(Of Fund)
                ' The quote object is returned inside the output object, next to the path of the
                ' produced document.
                gnpPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report
                Dim report As ReportDocument = GNP_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                ' Without merging, the report is exported, previewed or printed as the output type
                ' says, and the plain output file name is returned.
                If printOptions.IsMergingProdFundPdfs = False Then
                    ' If this flag is false then dont merge product/fund doc with the GNP quote.
                    OutputReport(report, printOptions)
                    ' This is the same path that OutputReport exported to, built from the values
                    ' PrepareOptions filled in.
                    gnpPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Else
                    ' This case is for when we need to attach product/fund doc with the GNP quote pdf 
                    ' which is to be shown to the customer to sign the .
                    ' First we dont show the product fund pdf.
                    OutputReport(report, printOptions, False)
                    ' OutputReport above ran with previewPdf False. For FilePreview it only
                    ' exports; for Printer it exports the PDF before printing. Either way the
                    ' quote file exists on disk for the merges below. The report object has been
                    ' disposed from this point on.
                    Dim productFundDocPdfs As ArrayList
                    Dim pdfFilesToMerge As ArrayList

                    ' The numeric premium type has two uses. Below, 0 picks the EB core fund and
                    ' any other value picks LB. In GetCombinedDocuments it sets the EB/LB part of
                    ' the document file patterns.
                    Dim premiumPeriod As Integer = Convert.ToInt32(quote.Input.PremiumType)
                    ' Core funds are inserted at positions 0 to 2 of the list returned by
                    ' CloneFunds, so they sit ahead of the user's funds. The list only decides
                    ' which documents match, because GetFundDocFiles orders its result by the
                    ' directory listing.
                    fundDocs = quote.Input.CloneFunds()
                    ' For GNP we need to add the core funds based on the user input for core 
                    ' fund selection.
                    Select Case quote.Input.FundSelection.Value

                        ' Any selection not handled in this Select, such as SelectedFunds, adds no
                        ' core fund and leaves the cloned list as it is.
                        Case GnpFundSelection.MinimumRentenGarantieFond
                            If premiumPeriod = 0 Then
                                fundDocs.Insert(0, New Fund(FundType.MINIMUM_RENTEN_GARANTIE_FOND_EB, 100))
                            Else
                                fundDocs.Insert(0, New Fund(FundType.MINIMUM_RENTEN_GARANTIE_FOND_LB, 100))
                            End If

                        ' APM brings two core funds at fixed positions 0 and 1, with no EB/LB
                        ' distinction.
                        Case GnpFundSelection.APM
                            fundDocs.Insert(0, New Fund(FundType.ANLAGEPOLITIK_MANAGEMENT, 100))
                            fundDocs.Insert(1, New Fund(FundType.ANLAGESTRATEGIE_GARANT, 100))

                        Case GnpFundSelection.MinimumRentenGarantieFondANDAPM
                            If premiumPeriod = 0 Then
                                fundDocs.Insert(0, New Fund(FundType.MINIMUM_RENTEN_GARANTIE_FOND_EB, 100))
                            Else
                                fundDocs.Insert(0, New Fund(FundType.MINIMUM_RENTEN_GARANTIE_FOND_LB, 100))
                            End If
                            fundDocs.Insert(1, New Fund(FundType.ANLAGEPOLITIK_MANAGEMENT, 100))
                            fundDocs.Insert(2, New Fund(FundType.ANLAGESTRATEGIE_GARANT, 100))

                        Case GnpFundSelection.MinimumRentenGarantieFondANDSelectedFunds
                            If premiumPeriod = 0 Then
                                fundDocs.Insert(0, New Fund(FundType.MINIMUM_RENTEN_GARANTIE_FOND_EB, 100))
                            Else
                                fundDocs.Insert(0, New Fund(FundType.MINIMUM_RENTEN_GARANTIE_FOND_LB, 100))
                            End If

                    End Select

                    ' PolicyTerm is multiplied by 12 because the pattern helpers take months. For
                    ' example, a 25-year term gives 300 months, which falls in the 30J band.
                    productFundDocPdfs = GetCombinedDocuments("GNP", fundDocs, premiumPeriod, quote.Input.PolicyTerm * 12, printOptions.FundDocsPath)
                    ' Inserting before the last four characters assumes a four-character extension
                    ' such as ".pdf", so "GNP_x.pdf" becomes "GNP_xFundsDoc.pdf". A name shorter
                    ' than four characters makes Insert throw ArgumentOutOfRangeException.
                    MergePdfs(productFundDocPdfs, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc")))

                    ' The second merge writes the quote pages first and the product and fund pages
                    ' after them into the "Final" file. The quote and FundsDoc files stay on disk
                    ' next to it.
                    pdfFilesToMerge = New ArrayList()
                    pdfFilesToMerge.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName))
                    pdfFilesToMerge.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc")))
                    MergePdfs(pdfFilesToMerge, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")))
                    ' The preview was held back in OutputReport so that only the merged Final file
                    ' is opened, and only for FilePreview. Other output types get no preview here.
                    If printOptions.OutputType = OutputType.FilePreview Then
                        ShowPreview(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")))
                    End If
                    ' Callers receive the Final file rather than the plain quote file.
                    gnpPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final"))
                End If

                Return gnpPrintOut
            Finally
                elapsedTimer.Stop()
                ' The log line reads "Perfstats : TOTAL_PRINT_TIME, GNP_P, <method signature>,
                ' <milliseconds>". The product tag travels inside the first format argument.
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, GNP_P",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try

        End Function

        '##########################################################################################
        '##########################################################################################
        '### GNR Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteGNR(
            ByVal quote As GNR_Quote,
            ByVal broker As Broker,
            ByVal printOptions As PrintOptions,
            ByVal quoteCalculator As GNRCalcEngine.Calculator) As GNR_PrintOutput


            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                ' Single-document products follow the plain path: defaults, report, export or
                ' print, then return of the combined output path. No fund documents are attached,
                ' even when IsMergingProdFundPdfs is set.
                Dim gnrPrintOut As New GNR_PrintOutput()
                gnrPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report.
                Dim report As ReportDocument = GNR_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                ' OutputReport closes and disposes the report, so this call must be the last use
                ' of it.
                OutputReport(report, printOptions)
                gnrPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Return gnrPrintOut
            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, GNR",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))

                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function


        '##########################################################################################
        '##########################################################################################
        '### GNB Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteGNB(
          ByVal quote As GNB_Quote,
          ByVal broker As Broker,
          ByVal printOptions As PrintOptions,
          ByVal quoteCalculator As GenCalcEngine.Calculator) As GNB_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                ' Same flow as PrintQuoteGNR. The calculator here is a GenCalcEngine.Calculator,
                ' passed straight to GNB_PrintEngine.
                Dim gnbPrintOut As New GNB_PrintOutput()
                gnbPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report.
                Dim report As ReportDocument = GNB_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                OutputReport(report, printOptions)
                gnbPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Return gnbPrintOut
            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, GNB",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try

        End Function

        '##########################################################################################
        '##########################################################################################
        '### BUS Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteBUS(
            ByVal quote As BUS_Quote,
            ByVal broker As Broker,
            ByVal printOptions As PrintOptions,
            ByVal quoteCalculator As BUSCalcEngine.BUSCalculator) As BUS_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                ' Same single-document flow as GNR; IsMergingProdFundPdfs is not read here.
                Dim busPrintOut As New BUS_PrintOutput()
                busPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report.
                Dim report As ReportDocument = BUS_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                OutputReport(report, printOptions)
                busPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Return busPrintOut
            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, BUS",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function

        '##########################################################################################
        '##########################################################################################
        '### FKP Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteFKP(
            ByVal quote As FKP_Quote,
            ByVal broker As Broker,
            ByVal printOptions As PrintOptions,
            ByVal quoteCalculator As FKPCalcEngine.Calculator) As FKP_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                Dim fkpPrintOut As New FKP_PrintOutput()
                ' fundDocs is assigned only in the merging branch.
                Dim fundDocs As List(Of Fund)
                fkpPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Gets the report.
                Dim report As ReportDocument = FKP_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)

                If printOptions.IsMergingProdFundPdfs = False Then
                    ' If this flag is false then dont merge product/fund doc with the FKP quote.
                    OutputReport(report, printOptions)
                    fkpPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Else
                    ' This case is for when we need to attach product/fund doc with the FKP quote pdf 
                    ' which is to be shown to the customer to sign the .
                    ' First we dont show the product fund pdf.
                    OutputReport(report, printOptions, False)
                    Dim productFundDocPdfs As ArrayList
                    Dim pdfFilesToMerge As ArrayList
                    ' FKP passes premium period 0. It yields "_EB_" or "_LB_" only if it equals
                    ' one of the PremiumType values compared in GetFundDocFiles; otherwise no
                    ' premium part is added to the pattern.
                    Dim premiumPeriod As Integer = 0

                    fundDocs = quote.Input.CloneFunds()
                    ' For FKP we need to add the core funds based on the user input for core
                    ' fund selection.
                    If quote.Input.FundSelection.Value = 1 Then     ' *** 1 maps to APM enum
                        fundDocs.Insert(0, New Fund(FundType.ANLAGEPOLITIK_MANAGEMENT, 100))
                        fundDocs.Insert(1, New Fund(FundType.ANLAGESTRATEGIE_GARANT, 100))
                    End If

                    ' PolicyTermMonths is already in months and needs no conversion. For example,
                    ' 150 months falls in the 20J band (145 to 240).
                    productFundDocPdfs = GetCombinedDocuments("FKP", fundDocs, premiumPeriod, quote.Input.PolicyTermMonths, printOptions.FundDocsPath)
                    MergePdfs(productFundDocPdfs, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc")))

                    pdfFilesToMerge = New ArrayList()
                    pdfFilesToMerge.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName))
                    pdfFilesToMerge.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc")))
                    ' As for GNP, the quote pages come first, then the product and fund pages,
                    ' written to the "Final" name that is returned below.
                    MergePdfs(pdfFilesToMerge, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")))
                    If printOptions.OutputType = OutputType.FilePreview Then
                        ShowPreview(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")))
                    End If
                    fkpPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final"))
                End If
                Return fkpPrintOut

            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, FKP",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function

        '##########################################################################################
        '##########################################################################################
        '### GIR Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteGIR(
             ByVal quote As GIR_Quote,
             ByVal broker As Broker,
             ByVal printOptions As PrintOptions,
             ByVal quoteCalculator As GIRCalcEngine.Calculator) As GIR_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                Dim girPrintOut As New GIR_PrintOutput()
                girPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Gets the report.
                Dim report As ReportDocument = GIR_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)

                If printOptions.IsMergingProdFundPdfs = False Then
                    ' If this flag is false then dont merge product/fund doc with the GIR quote.
                    OutputReport(report, printOptions)
                    girPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Else
                    ' This case is for when we need to attach product/fund doc with the GIR quote pdf 
                    ' which is to be shown to the customer to sign the .
                    ' First we dont show the product fund pdf.
                    OutputReport(report, printOptions, False)
                    Dim productFundDocPdfs As ArrayList
                    Dim pdfFilesToMerge As ArrayList
                    Dim premiumPeriod As Integer = 0

                    ' GIR documents come from a single short-term fund chosen by FundId, not from
                    ' a fund list on the quote.
                    Dim terminMonths As Integer
                    Dim fundDocs = New List(Of Fund)()
                    Dim selectedFund As Fund
                    'Gir has multiple short term funds based on the selection of input from the UI.
                    Select Case quote.Input.FundId
                        ' FundId 0, 1 and 2 each pick one short-term fund. Any other value leaves
                        ' selectedFund as Nothing. That Nothing is still added to the list, and
                        ' GetFundDocFiles later reads its type for each file that matches the
                        ' pattern.
                        Case 0
                            selectedFund = New Fund(FundType.SHORT_TERM_ESTER_AUFSCHUB, 100)
                            selectedFund.type = FundType.SHORT_TERM_ESTER_AUFSCHUB
                        Case 1
                            selectedFund = New Fund(FundType.SHORT_TERM_VARIABEL_AUFSCHUB, 100)
                            selectedFund.type = FundType.SHORT_TERM_VARIABEL_AUFSCHUB
                        Case 2
                            selectedFund = New Fund(FundType.SHORT_TERM_EURO_AUFSCHUB, 100)
                            selectedFund.type = FundType.SHORT_TERM_EURO_AUFSCHUB
                    End Select
                    fundDocs.Add(selectedFund)
                    ' The deferral period in months picks the term band. For example, 5 years and
                    ' 6 months give 66 months, which is the 12J band.
                    terminMonths = quote.Input.AufscubdauerYears * 12 + quote.Input.AufscubdauerMonths
                    ' Premium period 0 is passed, as for FKP.
                    productFundDocPdfs = GetCombinedDocuments("GIR", fundDocs, premiumPeriod, terminMonths, printOptions.FundDocsPath)
                    MergePdfs(productFundDocPdfs, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc")))

                    pdfFilesToMerge = New ArrayList()
                    pdfFilesToMerge.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName))
                    pdfFilesToMerge.Add(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "FundsDoc")))
                    MergePdfs(pdfFilesToMerge, Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")))
                    If printOptions.OutputType = OutputType.FilePreview Then
                        ShowPreview(Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final")))
                    End If
                    ' The returned name is the Final file, as for GNP and FKP.
                    girPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName.Insert(printOptions.OutputFileName.Length - 4, "Final"))
                End If

                Return girPrintOut

            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, GIR",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function


        '##########################################################################################
        '##########################################################################################
        '### RLS Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteRLS(
               ByVal quote As RLS_Quote,
               ByVal broker As Broker,
               ByVal printOptions As PrintOptions,
               ByVal quoteCalculator As RLSCalcEngine.RLSCalculator) As RLS_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                ' Same single-document flow as GNR.
                Dim rlsPrintOut As New RLS_PrintOutput()
                rlsPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report.
                Dim report As ReportDocument = RLS_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                OutputReport(report, printOptions)
                rlsPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Return rlsPrintOut
            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, RLS",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function


        ''' <summary>
        ''' Prints an SKV quote through SKV_PrintEngine along the single-document flow, with no fund
        ''' documents attached.
        ''' </summary>
        Public Function PrintQuoteSKV(
                ByVal quote As SKV_Quote,
                ByVal broker As Broker,
                ByVal printOptions As PrintOptions,
                ByVal quoteCalculator As SKVCalcEngine.Calculator) As SKV_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                Dim skvPrintOut As New SKV_PrintOutput()
                skvPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report.
                Dim report As ReportDocument = SKV_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                OutputReport(report, printOptions)
                skvPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Return skvPrintOut
            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, SKV",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function

        '##########################################################################################
        '##########################################################################################
        '### GFV Quote
        '##########################################################################################
        '##########################################################################################
        Public Function PrintQuoteGFV(
                ByVal quote As GFV_Quote,
                ByVal broker As Broker,
                ByVal printOptions As PrintOptions,
                ByVal quoteCalculator As GFVCalcEngine.GFVCalculator) As GFV_PrintOutput

            log.Debug("Enter: " & MethodBase.GetCurrentMethod().ToString())
            Dim elapsedTimer As Stopwatch = Stopwatch.StartNew

            Try
                ' Same single-document flow. Its perf log line carries the tag GFV/GFP.
                Dim gfvPrintOut As New GFV_PrintOutput()
                gfvPrintOut.Quote = quote
                ' Sets any missing print options to their defaults.
                PrepareOptions(printOptions, quote.Input.ProductId)
                ' Get the report.
                Dim report As ReportDocument = GFV_PrintEngine.GetReport(quote, broker, printOptions, quoteCalculator)
                OutputReport(report, printOptions)
                gfvPrintOut.PrintFileName = Path.Combine(printOptions.OutputPath, printOptions.OutputFileName)
                Return gfvPrintOut
            Finally
                elapsedTimer.Stop()
                log.Info(String.Format("Perfstats : {0}, {1}, {2}", "TOTAL_PRINT_TIME, GFV/GFP",
                    MethodBase.GetCurrentMethod().ToString(), elapsedTimer.ElapsedMilliseconds))
                log.Debug("Exit: " & MethodBase.GetCurrentMethod().ToString())
            End Try
        End Function

        '##########################################################################################
        '##########################################################################################
        '### OutputReport
        '##########################################################################################
        '##########################################################################################
        Private Sub OutputReport(ByVal report As ReportDocument, ByVal printSettings As PrintOptions, Optional ByVal previewPdf As Boolean = True)
            'Sets up the export options to be used for pdf creations.
            Dim options As ExportOptions = report.ExportOptions
            ' The report's own ExportOptions are changed in place, so the destination set here is
            ' what report.Export uses in every case below: the file OutputPath combined with
            ' OutputFileName.
            Dim destinationOptions As New DiskFileDestinationOptions()
            destinationOptions.DiskFileName = Path.Combine(printSettings.OutputPath, printSettings.OutputFileName)
            options.ExportDestinationType = ExportDestinationType.DiskFile
            options.DestinationOptions = destinationOptions
            Dim formatOptions As New PdfRtfWordFormatOptions
            options.FormatOptions = formatOptions
            ' A4 paper applies to both exported and printed output.
            report.PrintOptions.PaperSize = PaperSize.PaperA4

            Try
            ' The output type decides the format. TextDocument, FilePreview and any unlisted type
            ' give PDF. Excel gives a Word document, which PrepareOptions names .doc. Printer
            ' sends the report to SelectedPrinter.
            Select Case printSettings.OutputType
                Case OutputType.TextDocument
                    ' Text documents are also exported as PDF
                    options.ExportFormatType = ExportFormatType.PortableDocFormat
                    report.Export()

                Case OutputType.Excel
                    options.ExportFormatType = ExportFormatType.WordForWindows
                    report.Export()

                ' previewPdf False comes from the merging callers, which preview the merged file
                ' instead.
                Case OutputType.FilePreview
                    options.ExportFormatType = ExportFormatType.PortableDocFormat
                    report.Export()
                    If previewPdf = True Then
                        ShowPreview(Path.Combine(printSettings.OutputPath, printSettings.OutputFileName))

                    End If

                Case OutputType.Printer
                    ' When the caller merges, a PDF is exported first so that MergePdfs has a
                    ' quote file to read; the report is then still printed.
                    If previewPdf = False Then
                        options.ExportFormatType = ExportFormatType.PortableDocFormat
                        report.Export()
                    End If
                    Try
                        report.PrintOptions.PrinterName = printSettings.SelectedPrinter
                        ' This prints one copy, uncollated, and start and end page 0 print the
                        ' whole report. Unless the caller merges this file, nothing is exported,
                        ' so no file exists at the output path afterwards.
                        report.PrintToPrinter(1, False, 0, 0)
                    Catch ex As Win32Exception
                        Throw
                    End Try
                ' Unlisted output types behave like FilePreview: they export a PDF and open it
                ' unless previewPdf is False.
                Case Else
                    'Default settings for PDF.
                    options.ExportFormatType = ExportFormatType.PortableDocFormat
                    report.Export()
                    If previewPdf = True Then
                        ShowPreview(Path.Combine(printSettings.OutputPath, printSettings.OutputFileName))
                    End If

            End Select

            Finally
            ' Closing and disposing in Finally frees the report whether or not export or printing
            ' failed. Callers must not touch the ReportDocument after this call.
            report.Close()
            report.Dispose()
            End Try
        End Sub
        '### PrepareOptions -- The PrintOptions object can only have the output path or the
        '###                   output filename set, or it can have both set.  This routine
        '###                   assumes one is set and will use that to compute the other
        Private Sub PrepareOptions(ByVal printSettings As PrintOptions, ByVal productId As Calculator_Types)
            ' With no file name, one is built from the product enum name and a GUID in "N" format
            ' (32 hex digits, no hyphens), giving for example "GNP_<32 hex digits>.pdf". Separate
            ' runs therefore write to distinct files.
            If String.IsNullOrEmpty(printSettings.OutputFileName) Then
                'set the filename to be the product type
                printSettings.OutputFileName = [Enum].GetName(GetType(Calculator_Types), productId) & "_" & Guid.NewGuid().ToString("N")
                ' Only these three types get ".pdf", and Excel gets ".doc". Any other output type
                ' leaves the generated name without an extension.
                If printSettings.OutputType = OutputType.TextDocument _
                    OrElse printSettings.OutputType = OutputType.FilePreview _
                    OrElse printSettings.OutputType = OutputType.Printer Then

                    printSettings.OutputFileName = printSettings.OutputFileName & ".pdf"
                ElseIf printSettings.OutputType = OutputType.Excel Then
                    printSettings.OutputFileName = printSettings.OutputFileName & ".doc"
                End If
            Else
                ' A given file name keeps its directory part, and that directory becomes
                ' OutputPath. For an absolute name such as C:\q\x.pdf, OutputPath becomes C:\q,
                ' and the callers' Path.Combine calls return the rooted name unchanged.
                Dim dirPath = System.IO.Path.GetDirectoryName(printSettings.OutputFileName)
                If Not String.IsNullOrEmpty(dirPath) Then
                    printSettings.OutputPath = dirPath
                End If
            End If

            ' In either branch, an empty OutputPath falls back to the user's temp folder, so the
            ' callers' Path.Combine calls get a directory.
            If String.IsNullOrEmpty(printSettings.OutputPath) Then
                printSettings.OutputPath = System.IO.Path.GetTempPath()
            End If
        End Sub
        Private Sub ShowPreview(ByVal reportPath As String)
            If System.Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Mono's shell start runs only programs: the document goes to the desktop's opener.
                Process.Start("xdg-open", """" & reportPath & """")
            Else
                ' Elsewhere the path goes straight to Process.Start, relying on the shell to open
                ' the document with the program associated with its extension.
                Process.Start(reportPath)
            End If
        End Sub

        ''' <summary>
        ''' Builds the expected GNP fund document paths from fixed names instead of a directory
        ''' search. fundDocPath is concatenated without a separator, so it must end in one. The
        ''' premium part, the term band in years and one suffix per document follow.
        ''' </summary>
        Private Function GetFundDocNames(ByVal quoteInput As GNP_Input, ByVal fundDocPath As String) As ArrayList
            Dim fundDocFiles As New ArrayList
            Dim filename As String
            filename = fundDocPath & "Blah_112017"
            Select Case quoteInput.PremiumType
                Case PremiumType.Einmalbeitrag
                    filename += "_EB_"
                Case PremiumType.Laufendebeitraege
                    filename += "_LB_"
            End Select


            ' Bands in years mirror the month bands of GetFundDocFiles: 12 or less gives 12J, 13
            ' to 20 gives 20J, 21 to 30 gives 30J, and above 30 gives 40J. For example, 25 gives
            ' 30J.
            Select Case quoteInput.PolicyTerm
                Case Is > 30
                    filename += "40J"
                Case Is > 20
                    filename += "30J"
                Case Is > 12
                    filename += "20J"
                Case Else
                    filename += "12J"
            End Select

            ' Core funds use the FENTATIA and APM suffixes, and each chosen fund adds one file
            ' named by its fund type, such as "..._EB_20J_<FundType name>.pdf". A selection not
            ' listed here returns an empty list.
            Select Case quoteInput.FundSelection.Value
                Case GnpFundSelection.MinimumRentenGarantieFond
                    fundDocFiles.Add(filename & "_FENTATIA.pdf")
                Case GnpFundSelection.APM
                    fundDocFiles.Add(filename & "_APM.pdf")
                Case GnpFundSelection.MinimumRentenGarantieFondANDAPM
                    fundDocFiles.Add(filename & "_APM.pdf")
                    fundDocFiles.Add(filename & "_FENTATIA.pdf")
                Case GnpFundSelection.MinimumRentenGarantieFondANDSelectedFunds
                    fundDocFiles.Add(filename & "_FENTATIA.pdf")
                    For Each fundItem As Fund In quoteInput.Funds
                        fundDocFiles.Add(filename & "_" & fundItem.type.ToString() & ".pdf")
                    Next
                Case GnpFundSelection.SelectedFunds
                    For Each fundItem As Fund In quoteInput.Funds
                        fundDocFiles.Add(filename & "_" & fundItem.type.ToString() & ".pdf")
                    Next

            End Select

            Return fundDocFiles
        End Function

        'Pass fund list as input parameter instead of quoteInput
        Private Function GetFundDocFiles(ByVal funds As List(Of Fund), ByVal premiumPeriod As Integer, ByVal policyTermMths As Integer, ByVal fundDocPath As String) As String()
            'File name pattern "*_EB_12J_*.pdf"
            Dim fileType As String = "*"
            Dim resultFiles As String()

            ' A premium period equal to neither PremiumType value adds nothing. That gives a
            ' pattern such as "*12J_*.pdf", which matches files of any premium kind.
            Select Case premiumPeriod
                Case PremiumType.EINMALBEITRAG
                    fileType += "_EB_"
                Case PremiumType.LAUFENDEBEITRAEGE
                    fileType += "_LB_"
            End Select

            ' Term bands in months: up to 144 gives 12J, 145 to 240 gives 20J, 241 to 360 gives
            ' 30J, and more gives 40J. Zero or negative months fall into 12J. For example, 180
            ' months with EB gives "*_EB_20J_*.pdf".
            Select Case policyTermMths
                Case Is <= 144
                    fileType += "12J"
                Case Is <= 240
                    fileType += "20J"
                Case Is <= 360
                    fileType += "30J"
                Case Else
                    fileType += "40J"
            End Select
            fileType += "_*.pdf"

            ' Directory.GetFiles searches only the top folder, returns full paths and throws if
            ' fundDocPath does not exist.
            Dim docFiles As String() = Directory.GetFiles(fundDocPath, fileType)
            Dim tempFiles As New List(Of String)
            Dim fundTypeName As String

            ' A file is kept once per fund whose type name occurs anywhere in its full path
            ' (case-sensitive). A file matching two funds therefore appears twice, and a type name
            ' contained in a longer one also matches. Result order follows the directory listing,
            ' not the fund list.
            For Each docFile In docFiles
                For Each fundItem In funds
                    fundTypeName = fundItem.type.ToString()
                    If docFile.Contains(fundTypeName) Then
                        tempFiles.Add(docFile)
                    End If
                Next
            Next

            resultFiles = tempFiles.ToArray

            Return resultFiles

        End Function

        'Pass product as input parameter instead of quoteInput
        Private Function GetProductDocFiles(ByVal premiumPeriod As Integer, ByVal policyTermMths As Integer, ByVal product As String, ByVal fundDocPath As String) As String()
            'File name pattern "*_EB_12J_<product>.pdf"
            Dim fileType As String = "*"
            Dim resultFiles As String()

            Select Case premiumPeriod
                Case PremiumType.EINMALBEITRAG
                    fileType += "_EB_"
                Case PremiumType.LAUFENDEBEITRAEGE
                    fileType += "_LB_"
            End Select

            Select Case policyTermMths
                Case Is <= 144
                    fileType += "12J"
                Case Is <= 240
                    fileType += "20J"
                Case Is <= 360
                    fileType += "30J"
                Case Else
                    fileType += "40J"
            End Select

            ' The product code ends the name, as in "*_LB_30J_GNP.pdf", so only that product's
            ' document for this premium and term band matches. The premium and term rules are the
            ' same as in GetFundDocFiles.
            fileType = fileType & "_" & product
            fileType += ".pdf"

            resultFiles = Directory.GetFiles(fundDocPath, fileType)

            Return resultFiles

        End Function

        ''' <summary>
        ''' Lists product documents ahead of fund documents, which becomes the page order of the
        ''' FundsDoc file in MergePdfs. Both lists use the same premium and term bands. The result
        ''' is empty when no file in fundDocPath matches.
        ''' </summary>
        Private Function GetCombinedDocuments(ByVal product As String, ByVal funds As List(Of Fund), ByVal premiumType As Integer, ByVal policyTermMths As Integer, ByVal fundDocPath As String) As ArrayList

            Dim combinedDocuments As New ArrayList
            Dim productDocPaths As String()
            Dim fundDocPaths As String()

            productDocPaths = GetProductDocFiles(premiumType, policyTermMths, product, fundDocPath)
            fundDocPaths = GetFundDocFiles(funds, premiumType, policyTermMths, fundDocPath)

            For Each filepath As String In productDocPaths
                combinedDocuments.Add(filepath)
            Next

            For Each filepath As String In fundDocPaths
                combinedDocuments.Add(filepath)
            Next

            Return combinedDocuments

        End Function

        ''' <summary>
        ''' Copies every page of each input PDF into OutFile with iTextSharp PdfCopy, keeping the
        ''' order of InFiles and, within each file, the page order.
        ''' </summary>
        Private Sub MergePdfs(ByVal InFiles As ArrayList, ByVal OutFile As String)

            Dim doc As Document = Nothing
            Dim pageOfCurrentReader As Integer = 0
            Dim Key As String = "<pdf-owner-password>"
            ' Password used to open each source document
            Dim Bin() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(Key)
            Dim copy As PdfCopy = Nothing
            ' FileMode.Create overwrites an existing OutFile, so rerunning with the same output
            ' name replaces the earlier merge.
            Dim workingFileStream As New FileStream(OutFile, FileMode.Create)
            doc = New Document()
            copy = New PdfCopy(doc, workingFileStream)
            doc.Open()
            Dim inputPdfFile As iTextSharp.text.pdf.PdfReader = Nothing
            Dim importedPage As iTextSharp.text.pdf.PdfImportedPage

            Try

            ' Add documents in order
            For Each strFile As String In InFiles
                inputPdfFile = New iTextSharp.text.pdf.PdfReader(strFile, Bin)

                ' Loop through pages of input file
                Dim n As Integer = inputPdfFile.NumberOfPages
                ' PdfReader pages are numbered from 1, so the loop runs from 1 to NumberOfPages
                ' inclusive.
                For pageOfCurrentReader = 1 To n
                    importedPage = copy.GetImportedPage(inputPdfFile, pageOfCurrentReader)
                    copy.AddPage(importedPage)
                Next
                ' FreeReader releases the copy's hold on this reader before it is closed, so only
                ' one source is held open at a time.
                copy.FreeReader(inputPdfFile)
                inputPdfFile.Close()
                inputPdfFile = Nothing
            Next

            ' Closing PdfCopy and the document finishes the output and runs only after every input
            ' has been copied. The Finally block closes the last open reader and the file stream
            ' in any case.
            copy.Close()
            doc.Close()
            Finally
                If inputPdfFile IsNot Nothing Then inputPdfFile.Close()
                workingFileStream.Close()
            End Try
            workingFileStream.Dispose()
            copy = Nothing
            workingFileStream = Nothing
            doc = Nothing
            importedPage = Nothing
        End Sub

        ''' <summary>
        ''' One logger is shared by all instances and named after PrintJob. Every print method
        ''' writes its Enter, Exit and Perfstats lines through it.
        ''' </summary>
        Protected Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    End Class

End Namespace
