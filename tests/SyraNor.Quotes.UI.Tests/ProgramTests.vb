Imports System.IO
Imports System.Net
Imports SyraNor.Quotes.QuariNia.Contacts
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.Products.BUS

''' <summary>
''' The program's jobs behind its expiry check, each reached as a user's clicks reach it: menu
''' items and buttons of the main window, and the dialogs they open.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' The active MDI child is the screen currently shown. Tests read it afresh after each action,
    ''' because actions replace it.
    ''' </summary>
    Private Shared Function Screen() As Form
        Return QuoteProgram.Main.ActiveMdiChild
    End Function

    ''' <summary>Closes an open quote (without saving), as Quote, Close does, back to the product selection.</summary>
    Private Shared Sub Home()
        ' Clicking Close only when it is enabled lets Home be called from any state. The assertion
        ' then requires the product selection, so a close held open by a prompt fails here.
        If QuoteProgram.Item("mnuQuoteClose").Enabled Then QuoteProgram.MenuClick("mnuQuoteClose")
        Assert.Equal("FrmProductSelection", Screen().GetType().Name)
    End Sub

    Private Shared Function Brokers() As List(Of Broker)
        ' Reads the stored brokers, so tests check what was saved rather than what a screen shows.
        Return CType(QuoteProgram.CallModule("modDataAccess", "BrokersGet"), List(Of Broker))
    End Function

    Private Shared Function StatusBroker() As String
        ' This status bar panel shows the signed-on broker's name, so tests read it to see which
        ' broker is chosen.
        Return QuoteProgram.Item("_StatusBar_Panel3").Text
    End Function

    <Fact>
    Public Sub StartUpUpgradesTheUsersQuotesDatabaseAndShowsTheModesProducts()
        QuoteProgram.Run(
            Sub()
                Home()
                ' Start-up must leave the user's quotes database at version 23.0.1.
                Assert.Equal("23.0.1", QuoteProgram.CallModule("modDataAccess", "GetQuotesDBVersionNo"))
                Assert.True(File.Exists(Path.Combine(QuoteProgram.UserFolder, "SyraNorData", "QDD_MASTER")))
                ' The product name is passed as the assertion message, so a failure names the
                ' hidden button.
                For Each product In {"cmdGNR", "cmdGNB_DV", "cmdGNP", "cmdFKP", "cmdGIR", "cmdSKV", "cmdGFV", "cmdRLO", "cmdRLK", "cmdBUS"}
                    Assert.True(QuoteProgram.Find(Of Button)(Screen(), product).Visible, product)
                Next
                Assert.True(QuoteProgram.Item("mnuPDFFiles").Visible)
                Assert.Equal("Muster", StatusBroker())
            End Sub)
    End Sub

    <Fact>
    Public Sub SignOnAddsAndChoosesABrokerAndDeletesAnother()
        QuoteProgram.Run(
            Sub()
                Home()
                ' Dialog handlers are queued before the click that opens the dialog. Sign-on's Add
                ' opens the broker dialog, which the second handler fills.
                QuoteProgram.Answer("frmSignOn", Sub(signOn) QuoteProgram.Click(signOn, "cmdAdd"))
                QuoteProgram.Answer("frmBroker", Sub(broker) QuoteProgram.FillBroker(broker, "Zweitmakler AG", "Berger", "Bonn"))
                QuoteProgram.MenuClick("mnuSettingsChangeBroker")
                ' The added broker becomes the signed-on one.
                Assert.Equal("Berger", StatusBroker())

                ' Entering a broker name and pressing OK signs that broker on again.
                QuoteProgram.Answer("frmSignOn",
                    Sub(signOn)
                        QuoteProgram.Enter(signOn, "txtBrokerName", "must")
                        QuoteProgram.Click(signOn, "cmdOK")
                    End Sub)
                QuoteProgram.MenuClick("mnuSettingsChangeBroker")
                Assert.Equal("Muster", StatusBroker())

                ' The listed names are captured inside the handler so they can be checked after
                ' the dialog has closed.
                Dim listed As New List(Of String)
                QuoteProgram.Answer("frmBrokerDelete",
                    Sub(dialog)
                        Dim list = QuoteProgram.Find(Of ListView)(dialog, "lvwBroker")
                        listed.AddRange(list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                        ' The first item is selected, and the assertion below shows it is the only
                        ' one.
                        list.Items(0).Selected = True
                        QuoteProgram.Click(dialog, "cmdDelete")
                        QuoteProgram.Click(dialog, "cmdClose")
                    End Sub)
                QuoteProgram.MenuClick("mnuSettingsDeleteBroker")
                ' Only the added broker is listed, so the signed-on broker is not offered for
                ' deletion.
                Assert.Equal({"Berger"}, listed)
                ' The deletion is checked in the stored brokers, not in the dialog.
                Assert.DoesNotContain(Brokers(), Function(b) b.CompanyLine1 = "Zweitmakler AG")
            End Sub)
    End Sub

    <Fact>
    Public Sub BrokerDetailsAreEditedAndSaved()
        QuoteProgram.Run(
            Sub()
                Home()
                QuoteProgram.Answer("frmBroker",
                    Sub(dialog)
                        QuoteProgram.Enter(dialog, "txtStreet", "Domstraße 1")
                        QuoteProgram.Enter(dialog, "txtTown", "Köln")
                        QuoteProgram.Click(dialog, "cmdOK")
                    End Sub)
                QuoteProgram.MenuClick("mnuSettingsEditBroker")
                ' The edit must reach storage: the stored broker, found by its company line,
                ' carries the new street.
                Assert.Equal("Domstraße 1", Brokers().Single(Function(b) b.CompanyLine1 = "Testmakler GmbH").Street)
            End Sub)
    End Sub

    <Fact>
    Public Sub ProductSelectionAndProductMenuOpenTheProductsScreen()
        QuoteProgram.Run(
            Sub()
                Home()
                QuoteProgram.Find(Of Button)(Screen(), "cmdBUS").PerformClick()
                Assert.Equal("FrmBUS", Screen().GetType().Name)
                ' The product menu marks the open product. Opening another product through the
                ' menu clears the earlier mark.
                Assert.True(CType(QuoteProgram.Item("mnuBUS"), ToolStripMenuItem).Checked)
                Assert.NotEmpty(QuoteProgram.Find(Of Label)(QuoteProgram.Main, "lblProductSelected").Text)
                QuoteProgram.MenuClick("mnuRLK")
                Assert.Equal("FrmRLS", Screen().GetType().Name)
                Assert.False(CType(QuoteProgram.Item("mnuBUS"), ToolStripMenuItem).Checked)
                Home()
                ' After closing, the main window no longer names a selected product.
                Assert.Empty(QuoteProgram.Find(Of Label)(QuoteProgram.Main, "lblProductSelected").Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Each product's screen opens with no message and closes (a GIR quote without its dates too)
    ''' with at most the offer to save it: Mono checks the focused field as it activates a screen and
    ''' every field as it closes one.
    ''' </summary>
    <Fact>
    Public Sub ProductScreensOpenAndCloseWithoutAFieldsMessage()
        QuoteProgram.Run(
            Sub()
                For Each product In {Calculator_Types.BUS, Calculator_Types.FKP, Calculator_Types.GFV, Calculator_Types.GIR, Calculator_Types.GNB_DV,
                                     Calculator_Types.GNP, Calculator_Types.GNR, Calculator_Types.RLO, Calculator_Types.SKV}
                    Home()
                    ' Dialogs is cleared so that only messages raised while opening the screen
                    ' count.
                    QuoteProgram.Dialogs.Clear()
                    QuoteProgram.ShowQuote(product)
                    Assert.Empty(QuoteProgram.Dialogs)
                    Home()
                    ' An empty list also passes here, so closing shows either nothing or the offer
                    ' to save.
                    Assert.All(QuoteProgram.Dialogs, Sub(d) Assert.EndsWith("vor dem Schließen speichern?", d))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub CommissionChoiceClearsTheResultAndChangesThePremium()
        QuoteProgram.Run(
            Sub()
                Dim form = CalculateTests.Calculate(Calculator_Types.BUS, CalculateTests.BUSInput)
                Dim premium = QuoteProgram.Find(Of Label)(form, "lblPremiumValue")
                Dim standard As Decimal = QuoteProgram.Amount(premium)
                ' The VP commission is the one chosen at the start.
                Assert.True(CType(QuoteProgram.Item("mnuBrokerCommissionVP"), ToolStripMenuItem).Checked)

                ' Switching commission checks KP, unchecks VP and disables printing, because the
                ' shown result no longer applies.
                QuoteProgram.MenuClick("mnuBrokerCommissionKP")
                Assert.True(CType(QuoteProgram.Item("mnuBrokerCommissionKP"), ToolStripMenuItem).Checked)
                Assert.False(CType(QuoteProgram.Item("mnuBrokerCommissionVP"), ToolStripMenuItem).Checked)
                Assert.False(QuoteProgram.Item("cmdPrintQuote").Enabled)
                QuoteProgram.Calculate()
                ' A new calculation under the other commission must give a different premium.
                Assert.NotEqual(standard, QuoteProgram.Amount(premium))

                QuoteProgram.MenuClick("mnuBrokerCommissionVP")
                QuoteProgram.Calculate()
                ' Switching back and recalculating gives exactly the first premium, so the
                ' commission choice leaves no other trace.
                Assert.Equal(standard, QuoteProgram.Amount(premium))
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintPreviewWritesTheQuoteAsPdfAndOpensIt()
        QuoteProgram.Run(
            Sub()
                CalculateTests.Calculate(Calculator_Types.BUS, CalculateTests.BUSInput)
                QuoteProgram.Answer("frmPrintOptions",
                    Sub(dialog)
                        ' Preview is the option preselected in the print options.
                        Assert.True(QuoteProgram.Find(Of RadioButton)(dialog, "OptPreview").Checked)
                        QuoteProgram.Click(dialog, "cmdOK")
                    End Sub)
                QuoteProgram.MenuClick("cmdPrintQuote")
                Dim document As String = QuoteProgram.Opened()
                ' The preview is written under the temporary folder.
                Assert.StartsWith(Path.GetTempPath(), document)
                ' The file must begin with the PDF header.
                Assert.StartsWith("%PDF", File.ReadAllText(document).Substring(0, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub QuoteIsSavedSavedAsOpenedAndClosedWithTheUnsavedChangesPrompt()
        QuoteProgram.Run(
            Sub()
                Dim form = CalculateTests.Calculate(Calculator_Types.BUS, CalculateTests.BUSInput)
                ' Saving a quote never saved before asks for a name and a description. The window
                ' title then shows "name - description".
                QuoteProgram.Answer("frmOpen", Sub(dialog) SaveAs(dialog, "Familie Muster", "Variante 1"))
                QuoteProgram.MenuClick("mnuQuoteSave")
                Assert.Equal("Familie Muster - Variante 1", form.Text)

                ' The change makes the quote unsaved, so closing now prompts.
                QuoteProgram.Enter(form, "txtCalculationBasisAmount", "1500")
                ' Cancel at the prompt keeps the quote open.
                QuoteProgram.Answer("Cancel")
                QuoteProgram.MenuClick("mnuQuoteClose")
                Assert.Same(form, Screen())
                ' Yes, then No to overwriting: nothing is saved, so the quote stays open.
                QuoteProgram.Answer("Yes")
                QuoteProgram.Answer("No")
                QuoteProgram.MenuClick("mnuQuoteClose")
                Assert.Same(form, Screen())

                ' Saved As under a second description, the quote then closes straight to the
                ' product selection.
                QuoteProgram.Answer("frmOpen", Sub(dialog) SaveAs(dialog, "Familie Muster", "Variante 2"))
                QuoteProgram.MenuClick("mnuQuoteSaveAs")
                QuoteProgram.MenuClick("mnuQuoteClose")
                Assert.Equal("FrmProductSelection", Screen().GetType().Name)

                Dim versions As New List(Of String)
                QuoteProgram.Answer("frmOpen",
                    Sub(dialog)
                        Dim tree = QuoteProgram.Find(Of TreeView)(dialog, "tvwQuotes")
                        ' Saved quotes hang under a tree node keyed "Q" followed by the name, with
                        ' one child per description.
                        versions.AddRange(tree.Nodes("QFamilie Muster").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                        QuoteProgram.Enter(dialog, "txtName", "Familie Muster")
                        QuoteProgram.Enter(dialog, "txtExtra", "Variante 1")
                        QuoteProgram.Click(dialog, "cmdOK")
                    End Sub)
                QuoteProgram.MenuClick("mnuQuoteOpen")
                ' The versions are sorted first, so the order of the tree does not matter.
                Assert.Equal({"Variante 1", "Variante 2"}, versions.OrderBy(Function(v) v))
                Assert.Equal("FrmBUS", Screen().GetType().Name)
                ' The opened first version holds the amount 1000 from BUSInput. The later 1500 was
                ' never saved under it.
                Assert.Equal(1000D, CType(QuoteProgram.Invoke(Screen(), "GetQuoteInput"), BUS_Input).CalculationBasisAmount)
                ' Printing is enabled for an opened quote.
                Assert.True(QuoteProgram.Item("cmdPrintQuote").Enabled)
            End Sub)
    End Sub

    ''' <summary>
    ''' Fills the save dialog's name and description and confirms it.
    ''' </summary>
    Private Shared Sub SaveAs(dialog As Form, name As String, description As String)
        QuoteProgram.Enter(dialog, "txtName", name)
        QuoteProgram.Enter(dialog, "txtExtra", description)
        QuoteProgram.Click(dialog, "cmdOK")
    End Sub

    <Fact>
    Public Sub ClientIsEditedForTheQuoteAndDeleted()
        QuoteProgram.Run(
            Sub()
                Home()
                QuoteProgram.Find(Of Button)(Screen(), "cmdGFV").PerformClick()
                QuoteProgram.Answer("frmClient",
                    Sub(dialog)
                        QuoteProgram.Enter(dialog, "txtSurname", "Kundenfrau")
                        QuoteProgram.Enter(dialog, "txtTown", "Aachen")
                        ' The street is cleared, and the client is still saved.
                        QuoteProgram.Enter(dialog, "txtStreet", "")
                        QuoteProgram.Click(dialog, "cmdOk")
                    End Sub)
                QuoteProgram.MenuClick("mnuSettingsEditClient")
                ' The edit is checked in the stored clients.
                Dim clients = CType(QuoteProgram.CallModule("modDataAccess", "ClientsGetForSearch"), List(Of SyraNor.Quotes.QuariNia.Contacts.Client))
                Assert.Contains(clients, Function(c) c.Surname = "Kundenfrau" AndAlso c.Town = "Aachen")

                ' The policy owner of the open quote is not offered for deletion: a new quote is opened.
                Home()
                QuoteProgram.Find(Of Button)(Screen(), "cmdGFV").PerformClick()
                QuoteProgram.Answer("frmClientDelete",
                    Sub(dialog)
                        QuoteProgram.Enter(dialog, "txtClient", "Kundenfrau")
                        QuoteProgram.Click(dialog, "cmdFind")
                        Dim list = QuoteProgram.Find(Of ListView)(dialog, "lvwClient")
                        ' Exactly one client matches the search, so item 0 is the edited one.
                        Assert.Equal(1, list.Items.Count)
                        list.Items(0).Selected = True
                        QuoteProgram.Click(dialog, "cmdDelete")
                        ' Cancel closes the dialog after the deletion.
                        QuoteProgram.Click(dialog, "cmdCancel")
                    End Sub)
                QuoteProgram.MenuClick("mnuSettingsDeleteClient")
                clients = CType(QuoteProgram.CallModule("modDataAccess", "ClientsGetForSearch"), List(Of SyraNor.Quotes.QuariNia.Contacts.Client))
                Assert.DoesNotContain(clients, Function(c) c.Surname = "Kundenfrau")
            End Sub)
    End Sub

    ''' <summary>
    ''' The quote goes to the ClientLink stand-in on this machine; the link it answers is opened and
    ''' leads to the quote as received, and the retrieval dialog shows code and link.
    ''' </summary>
    <Fact>
    Public Sub TransferToOnlineSendsTheQuoteToClientLink()
        Using server As New ClientLinkService.ClientLinkServer(0)
            ' Both endpoints point at the local server, so the transfer and its sign-in go there.
            QuoteProgram.Setting("SecurityTokenServiceEndpoint", server.Url & "sts")
            QuoteProgram.Setting("ClientLinkServiceEndpoint", server.Url & "clientlink")
            ' Each product reuses its input from CalculateTests. RLS is opened through RLO.
            For Each product In {New With {.Id = Calculator_Types.BUS, .Input = CalculateTests.BUSInput},
                                 New With {.Id = Calculator_Types.GFV, .Input = CalculateTests.GFVInput},
                                 New With {.Id = Calculator_Types.SKV, .Input = CalculateTests.SKVInput},
                                 New With {.Id = Calculator_Types.RLO, .Input = CalculateTests.RLSInput}}
                ' These are declared outside Run so the values the handler captures can be checked
                ' after Run returns.
                Dim code As String = Nothing, link As String = Nothing
                QuoteProgram.Run(
                    Sub()
                        CalculateTests.Calculate(product.Id, product.Input)
                        ' Yes answers the confirmation that comes before the retrieval dialog.
                        QuoteProgram.Answer("Yes")
                        QuoteProgram.Answer("frmRetrieval",
                            Sub(dialog)
                                code = QuoteProgram.Find(Of TextBox)(dialog, "txtRetrieval").Text
                                link = QuoteProgram.Find(Of TextBox)(dialog, "txtLink").Text
                                QuoteProgram.Click(dialog, "cmdOk")
                            End Sub)
                        QuoteProgram.MenuClick("cmdTransferToOnline")
                    End Sub)
                ' The link is the server address followed by "online/" and the retrieval code.
                Assert.Equal(server.Url & "online/" & code, link)
                Assert.Equal(link, QuoteProgram.Opened())
                ' Every input used here enters the birth date 15-03-1980. The quote as received
                ' must carry it in the form 1980-03-15.
                Assert.Contains("1980-03-15", New WebClient().DownloadString(link))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The settings file is shared by all users of the machine: the proxy password is kept in it
    ''' only in a form that the user who saved it reads back.
    ''' </summary>
    <Fact>
    Public Sub LanSettingsAreSavedAndReadBack()
        ' This settings file lies in the folder shared by all users of the machine.
        Dim file As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "SyraNor", "ProxySettings.xml")
        ' A password saved in clear before is read as it stands.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' The file starts with a password written in clear, so the test can check that such a
        ' password is read as written.
        IO.File.WriteAllText(file, "<ProxySettings><UseProxy>false</UseProxy><ProxyIP /><ProxyPort /><ProxyUser /><ProxyPassword>alt</ProxyPassword></ProxySettings>")
        Dim saved As String = Nothing
        QuoteProgram.Run(
            Sub()
                QuoteProgram.Answer("frmLANSettings",
                    Sub(dialog)
                        ' The shown password is captured before it is overwritten.
                        saved = QuoteProgram.Find(Of TextBox)(dialog, "txtPassword").Text
                        QuoteProgram.Enter(dialog, "chkProxyServer", "x")
                        QuoteProgram.Enter(dialog, "txtProxyIP", "127.0.0.1")
                        QuoteProgram.Enter(dialog, "txtProxyPort", "3128")
                        QuoteProgram.Enter(dialog, "txtUsername", "proxyuser")
                        QuoteProgram.Enter(dialog, "txtPassword", "geheim42")
                        QuoteProgram.Click(dialog, "cmdOk")
                    End Sub)
                QuoteProgram.MenuClick("mnuLANSettings")
                ' The new password must not appear in clear in the shared file.
                Assert.DoesNotContain("geheim42", IO.File.ReadAllText(file))
                Dim shown As String() = Nothing
                QuoteProgram.Answer("frmLANSettings",
                    Sub(dialog)
                        ' Reopening the dialog reads back every saved field.
                        shown = {"txtProxyIP", "txtProxyPort", "txtUsername", "txtPassword"}.Select(Function(n) QuoteProgram.Find(Of TextBox)(dialog, n).Text).ToArray()
                        Assert.True(QuoteProgram.Find(Of CheckBox)(dialog, "chkProxyServer").Checked)
                        ' No proxy again, for the other jobs on this machine.
                        QuoteProgram.Enter(dialog, "chkProxyServer", "")
                        QuoteProgram.Click(dialog, "cmdOk")
                    End Sub)
                QuoteProgram.MenuClick("mnuLANSettings")
                Assert.Equal({"127.0.0.1", "3128", "proxyuser", "geheim42"}, shown)
                ' The password written in clear before was shown as it was written.
                Assert.Equal("alt", saved)
            End Sub)
    End Sub

    <Fact>
    Public Sub DocumentMenuOpensTheDocumentUnderTheConfiguredAddress()
        QuoteProgram.Run(
            Sub()
                QuoteProgram.MenuClick("_itmHighlightsSub_1")
                ' Each document item opens exactly the address configured for it.
                Assert.Equal("file:///dokumente/10615", QuoteProgram.Opened())
                QuoteProgram.MenuClick("GENERATIONBasicPlusGNRToolStripMenuItem")
                Assert.Equal("file:///web/as-generation-basic-plus", QuoteProgram.Opened())
            End Sub)
    End Sub

    <Fact>
    Public Sub VersionAndContactDialogsShow()
        QuoteProgram.Run(
            Sub()
                Dim versions As String() = Nothing
                QuoteProgram.Answer("frmVersion",
                    Sub(dialog)
                        ' Reads the three version labels before closing the dialog.
                        versions = {"lblQuotesInfo", "LblResourceInfo", "lblRatesInfo"}.Select(Function(n) QuoteProgram.Find(Of Label)(dialog, n).Text).ToArray()
                        dialog.Close()
                    End Sub)
                QuoteProgram.MenuClick("mnuHelpVersion")
                ' The first label ends with the database version. The other two end with ": " and
                ' three dot-separated numbers, as in ": 1.2.3".
                Assert.EndsWith(": 23.0.1", versions(0))
                Assert.Matches(": \d+\.\d+\.\d+$", versions(1))
                Assert.Matches(": \d+\.\d+\.\d+$", versions(2))
                ' The contact dialog must open, and its handler closes it.
                QuoteProgram.Answer("frmContact", Sub(dialog) dialog.Close())
                QuoteProgram.MenuClick("mnuHelpContact")
            End Sub)
    End Sub

    ''' <summary>
    ''' The refresh Main starts in the background fetches a document the fund documents list names
    ''' into FundPdfRoot, replacing its older copy, and then waits for the configured interval.
    ''' </summary>
    <Fact>
    Public Sub FundDocumentsAreRefreshedFromTheListOnceADay()
        Dim web As String = Path.Combine(QuoteProgram.UserFolder, "web")
        Dim local As String = Path.Combine(QuoteProgram.UserFolder, "FundPdfs")
        Directory.CreateDirectory(web)
        Directory.CreateDirectory(local)
        ' An older copy, with an earlier date in its name, lies locally, and the newer one sits at
        ' the listed address.
        File.WriteAllText(Path.Combine(local, "Info_20200101_EB_12J_ALPHA.pdf"), "%PDF old")
        File.WriteAllText(Path.Combine(web, "Info_20261201_EB_12J_ALPHA.pdf"), "%PDF new")
        File.WriteAllText(Path.Combine(web, "FundDocs.xml"), "<Files><File><Name>Info_20261201_EB_12J_ALPHA.pdf</Name><Path>" &
                          New Uri(Path.Combine(web, "Info_20261201_EB_12J_ALPHA.pdf")).AbsoluteUri & "</Path></File></Files>")
        ' Both the list address and the local folder are given as settings for the refresh to
        ' read.
        QuoteProgram.Setting("WebXMLPath", New Uri(Path.Combine(web, "FundDocs.xml")).AbsoluteUri)
        QuoteProgram.Setting("FundPdfRoot", local)
        ' The upgraded database was last checked at installation: a day has passed since.
        QuoteProgram.Run(Sub() QuoteProgram.CallModule("modDataAccess", "SetQuotesDBConfigSetting", "WEBDOCSLASTCHECKED", Today.AddDays(-1).ToString("dd/MM/yyyy")))
        Try
            ' The first refresh fetches the listed document and removes the older copy.
            RefreshInBackground()
            Assert.Equal("%PDF new", File.ReadAllText(Path.Combine(local, "Info_20261201_EB_12J_ALPHA.pdf")))
            Assert.False(File.Exists(Path.Combine(local, "Info_20200101_EB_12J_ALPHA.pdf")))

            ' The document is deleted, and a second refresh on the same day must not fetch it
            ' again, because the check was made today.
            File.Delete(Path.Combine(local, "Info_20261201_EB_12J_ALPHA.pdf"))
            RefreshInBackground()
            Assert.False(File.Exists(Path.Combine(local, "Info_20261201_EB_12J_ALPHA.pdf")))
        Finally
            ' The shipped root is restored even on failure, so later tests see it.
            QuoteProgram.Setting("FundPdfRoot", "FundPdfs")
        End Try
    End Sub

    ''' <summary>A last-checked date that cannot be read ends the refresh, not the program.</summary>
    <Fact>
    Public Sub FundDocumentsRefreshWithAnUnreadableLastCheckedDateEndsQuietly()
        ' A last-checked value that is not a date is stored.
        QuoteProgram.Run(Sub() QuoteProgram.CallModule("modDataAccess", "SetQuotesDBConfigSetting", "WEBDOCSLASTCHECKED", "unbekannt"))
        ' The refresh must end without an exception reaching its thread.
        RefreshInBackground()
    End Sub

    Private Shared Sub RefreshInBackground()
        ' Captured in the closure, so the exception can be checked on the test's thread after
        ' Join.
        Dim failure As Exception = Nothing
        ' What escapes the worker's thread would end the program (and this run) instead.
        Dim worker As New Threading.Thread(Sub()
                                               Try
                                                   QuoteProgram.CallModule("modMain", "UpdateFundDocsInBackground")
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        ' The worker runs under the German culture, so culture-dependent handling in the refresh
        ' does not depend on the test machine's culture.
        worker.CurrentCulture = New Globalization.CultureInfo("de-DE")
        worker.Start()
        ' Join waits for the refresh to finish before anything is checked.
        worker.Join()
        Assert.Null(failure)
    End Sub

    <Fact>
    Public Sub ErrorIsLoggedAndShown()
        QuoteProgram.Run(
            Sub()
                ' The handler is called directly with an invented exception, as the application
                ' would raise it.
                QuoteProgram.CallModule("modMain", "ThreadlExceptionHandler", QuoteProgram.Main,
                                        New Threading.ThreadExceptionEventArgs(New InvalidOperationException("Testfehler 4711")))
                ' A message must name the error log's path, and the log must hold the exception
                ' text.
                Assert.Contains(QuoteProgram.Dialogs, Function(d) d.Contains(Path.Combine(QuoteProgram.UserFolder, "SyraNor", "ErrorLog.txt")))
                Assert.Contains("Testfehler 4711", File.ReadAllText(Path.Combine(QuoteProgram.UserFolder, "SyraNor", "ErrorLog.txt")))
            End Sub)
    End Sub

    ''' <summary>After an error the main window's status is ready again.</summary>
    <Fact>
    Public Sub ErrorResetsTheMainWindowsStatus()
        QuoteProgram.Run(
            Sub()
                QuoteProgram.Invoke(QuoteProgram.Main, "UpdateStatusNormal")
                ' The ready text is captured first, then the status is set to busy.
                Dim ready As String = QuoteProgram.Item("_StatusBar_Panel1").Text
                QuoteProgram.Invoke(QuoteProgram.Main, "UpdateStatusBusy")
                QuoteProgram.CallModule("modMain", "ThreadlExceptionHandler", QuoteProgram.Main,
                                        New Threading.ThreadExceptionEventArgs(New InvalidOperationException("Testfehler 4712")))
                ' After the handler has run, the status shows the ready text again.
                Assert.Equal(ready, QuoteProgram.Item("_StatusBar_Panel1").Text)
            End Sub)
    End Sub

End Class
