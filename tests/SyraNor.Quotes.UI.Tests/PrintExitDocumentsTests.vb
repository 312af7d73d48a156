Imports System.IO
Imports SyraNor.Quotes.QuariNia.Enums

''' <summary>
''' GIR print, Exit, the fund-document refresh with the shipped settings and the documents of the
''' PDF menus, each reached as a user's clicks reach it behind the expiry check.
''' </summary>
Public Class PrintExitDocumentsTests

    Private Shared ReadOnly Here As String = Path.GetDirectoryName(GetType(PrintExitDocumentsTests).Assembly.Location)

    ''' <summary>The print names the fund the screen lists at the chosen place (GIR Chance first).</summary>
    <Fact>
    Public Sub GirPrintNamesTheFundChosenOnTheScreen()
        QuoteProgram.Run(
            Sub()
                For Each fund In {"#0", "#2"}
                    Dim screen = CalculateTests.Calculate(Calculator_Types.GIR, "txtPolicyStartDate", CalculateTests.NextMonth, "txtDateofBirth", "15-03-1960",
                                                          "cmbGender", "#0", "cmbCalculationBasis", "#0", "txtCalculationBasisAmount", "50000",
                                                          "cmbFrequency", "#0", "cmbFunds", fund)
                    QuoteProgram.Answer("frmPrintOptions", Sub(dialog) QuoteProgram.Click(dialog, "cmdOK"))
                    QuoteProgram.MenuClick("cmdPrintQuote")
                    Dim reader As New iTextSharp.text.pdf.PdfReader(QuoteProgram.Opened())
                    Dim page = Text.Encoding.GetEncoding(1252).GetString(reader.GetPageContent(1))
                    reader.Close()
                    Assert.Contains("(FundName: " & QuoteProgram.Find(Of ComboBox)(screen, "cmbFunds").Text & ")", page)
                    QuoteProgram.MenuClick("mnuQuoteClose")
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' Quote, Exit and Yes close a main window of the program and its screens without an error, with
    ''' no quote and with a quote open: a second window is used, as the one of the other tests stays.
    ''' </summary>
    <Fact>
    Public Sub ExitClosesTheMainWindowWithAndWithoutAQuote()
        QuoteProgram.Run(
            Sub()
                For Each quote In {False, True}
                    Dim window = CType(Activator.CreateInstance(QuoteProgram.Program.GetType("SyraNor.Quotes.UI.MDIMain"), True), Form)
                    window.Show()
                    QuoteProgram.Answer("frmSignOn",
                        Sub(signOn)
                            QuoteProgram.Enter(signOn, "txtBrokerName", "must")
                            QuoteProgram.Click(signOn, "cmdOK")
                        End Sub)
                    QuoteProgram.Invoke(window, "SignOn")
                    If quote Then window.GetType().GetMethod("ShowQuote").Invoke(window, New Object() {Calculator_Types.BUS, 0})
                    Dim children = window.MdiChildren
                    QuoteProgram.Answer("Yes")
                    Dim menu = CType(CType(window.Controls.Find("MainMenu1", True)(0), MenuStrip).Items("mnuQuote"), ToolStripMenuItem)
                    menu.DropDownItems("mnuQuoteExit").PerformClick()
                    Application.DoEvents()
                    Assert.True(window.IsDisposed)
                    Assert.All(children, Sub(child) Assert.True(child.IsDisposed))
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' With FundPdfRoot as shipped ("FundPdfs", beside the program) the refresh fetches the listed
    ''' document and removes its older copy.
    ''' </summary>
    <Fact>
    Public Sub FundDocumentsAreRefreshedIntoTheShippedFolder()
        Dim web As String = Path.Combine(QuoteProgram.UserFolder, "web-shipped")
        Directory.CreateDirectory(web)
        File.WriteAllText(Path.Combine(web, "Info_20261201_EB_12J_TESTFONDS.pdf"), "%PDF new")
        File.WriteAllText(Path.Combine(web, "FundDocs.xml"), "<Files><File><Name>Info_20261201_EB_12J_TESTFONDS.pdf</Name><Path>" &
                          New Uri(Path.Combine(web, "Info_20261201_EB_12J_TESTFONDS.pdf")).AbsoluteUri & "</Path></File></Files>")
        QuoteProgram.Run(Sub() QuoteProgram.CallModule("modDataAccess", "SetQuotesDBConfigSetting", "WEBDOCSLASTCHECKED", Today.AddDays(-1).ToString("dd/MM/yyyy")))
        QuoteProgram.Setting("WebXMLPath", New Uri(Path.Combine(web, "FundDocs.xml")).AbsoluteUri)
        QuoteProgram.Setting("FundPdfRoot", "FundPdfs")
        Dim local As String = Path.Combine(Here, "FundPdfs")
        File.WriteAllText(Path.Combine(local, "Info_20200101_EB_12J_TESTFONDS.pdf"), "%PDF old")
        Try
            Dim worker As New Threading.Thread(Sub() QuoteProgram.CallModule("modMain", "UpdateFundDocs"))
            worker.CurrentCulture = New Globalization.CultureInfo("de-DE")
            worker.Start()
            worker.Join()
            Assert.Equal("%PDF new", File.ReadAllText(Path.Combine(local, "Info_20261201_EB_12J_TESTFONDS.pdf")))
            Assert.False(File.Exists(Path.Combine(local, "Info_20200101_EB_12J_TESTFONDS.pdf")))
        Finally
            For Each copy In Directory.GetFiles(local, "*_TESTFONDS.pdf")
                File.Delete(copy)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Every document item of the PDF and fund-information menus opens a document that ships in
    ''' SyraNorData/Dokumente under the name its address ends in, as a PDF.
    ''' </summary>
    <Fact>
    Public Sub DocumentMenusOpenDocumentsThatShip()
        Dim opened As New List(Of String)
        QuoteProgram.Run(
            Sub()
                Dim items = {"mnuPDFFiles", "FondsinformationenToolStripMenuItem"}.SelectMany(Function(m) Leaves(CType(QuoteProgram.Item(m), ToolStripMenuItem)))
                Dim documents = items.Where(Function(i) i.Available AndAlso Not String.IsNullOrEmpty(CStr(i.Tag)) AndAlso Not CStr(i.Tag).StartsWith("LINK=")).ToList()
                Assert.True(documents.Count > 50)
                For Each item In documents
                    item.PerformClick()
                    opened.Add(QuoteProgram.Opened())
                Next
            End Sub)
        Assert.All(opened,
            Sub(address)
                Dim shipped As String = Path.Combine(Here, "SyraNorData", "Dokumente", Path.GetFileName(New Uri(address).AbsolutePath))
                Assert.True(File.Exists(shipped), address)
                Assert.StartsWith("%PDF", File.ReadAllText(shipped))
            End Sub)
    End Sub

    Private Shared Function Leaves(menu As ToolStripMenuItem) As IEnumerable(Of ToolStripMenuItem)
        Return menu.DropDownItems.OfType(Of ToolStripMenuItem).SelectMany(Function(i) If(i.HasDropDownItems, Leaves(i), {i}))
    End Function

End Class
