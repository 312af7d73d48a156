' Drives the main MDI window's menus, toolbar and status bar around one open quote, held in
' _currentQuoteController. On load, the form localizes itself, shapes the menus for the configured
' _appMode, reads the document base URLs from app settings and shows the product selection form.
' Product menu items open a quote through ShowQuote. Toolbar and menu commands then pass through
' shared helpers such as CloseQuote, CalculateQuote, PrintQuote and TransferToOnline, which call
' the controller and then enable or disable the matching controls. A quote is dropped only after
' the controller's CloseQuoteForm agrees, and ResetMenuButtons runs before ConfigurePDFMenu so
' that the second decides whether the PDF menu is visible.
Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.TalriLia.QuoteBases
Imports SyraNor.Quotes.VALBERELDataAccess
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.CalculationFactors
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.QuariNia.PublicTypeConstants
Imports SyraNor.Quotes.MelvaVel
Imports System.ComponentModel
Imports System.Configuration
Imports SyraNor.Quotes.UI.RTF

Partial Friend Class MDIMain
    Inherits Form

#Region "Public subs"

    ''' <summary>
    ''' Keeps the KBP and SAB commission items consistent after KBP changes. While KBP is checked,
    ''' SAB is disabled. If SAB was already checked, it is swapped for VP, and the controller is
    ''' told about the change so the quote matches the menu. The KBP click handler calls this after
    ''' it flips KBP.
    ''' </summary>
    Public Sub BrokerTrailerSelect()
        ' SAB is re-enabled as soon as KBP is unchecked, but its checked state is left as it is.
        mnuBrokerCommissionSAB.Enabled = Not mnuBrokerCommissionKBP.Checked
        If mnuBrokerCommissionKBP.Checked Then
            If mnuBrokerCommissionSAB.Checked Then
                mnuBrokerCommissionSAB.Checked = False
                mnuBrokerCommissionVP.Checked = True
                ' Dereferences the controller, so this branch assumes a quote is open whenever
                ' both KBP and SAB end up checked.
                _currentQuoteController.SetBrokerCommission(Enums.CommissionOptions.Commission_Vormals_Prov)
            End If
        End If
    End Sub

    Public Sub ShowProductsHeaderMenuItem(enable As Boolean)
        mnuProductsHeader.Visible = enable
    End Sub

    ''' <summary>
    ''' Called when the quote output is cleared. Printing and transfer are disabled, but the
    ''' transfer button keeps its current visibility, so a product that shows it still shows it
    ''' greyed out.
    ''' </summary>
    Public Sub QuoteOutputCleared()
        EnablePrinting(False)
        EnableTransferToOnline(False, cmdTransferToOnline.Visible)
    End Sub

    ''' <summary>
    ''' Calculate, save, save-as and both results menus always move together, so a quote can be
    ''' saved only when it can also be calculated.
    ''' </summary>
    Public Sub EnableCalculation(enable As Boolean)
        cmdCalculateQuote.Enabled = enable
        cmdSavePolicy.Enabled = enable
        mnuResults.Enabled = enable
        mnuResultsQuickResult.Enabled = enable
        mnuQuoteSave.Enabled = enable
        mnuQuoteSaveAs.Enabled = enable
    End Sub

    ''' <summary>
    ''' Enabled and visible are set separately so a product can show the transfer button while it is
    ''' not yet usable. The toolbar separator follows the button's visibility.
    ''' </summary>
    Public Sub EnableTransferToOnline(enable As Boolean, visible As Boolean)
        cmdTransferToOnline.Enabled = enable
        cmdTransferToOnline.Visible = visible
        TSSeparator9.Visible = visible
    End Sub

    Public Sub ShowBusyGIF(visible As Boolean)
        lblBusyGif.Visible = visible
    End Sub

#End Region

#Region "Private subs"

    ''' <summary>
    ''' Asks the user whether to quit and returns True for Yes. The result starts as True, so any
    ''' answer other than No would allow closing.
    ''' </summary>
    Private Function CanCloseQuestion() As Boolean
        Dim tReturn As Boolean = True
        Dim cMessage As String = "Möchten Sie die Berechnungssoftware beenden?"

        Select Case MessageBox.Show(cMessage, "SyraNor", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case DialogResult.Yes
                tReturn = True
            Case DialogResult.No
                tReturn = False
        End Select

        Return tReturn
    End Function

    ''' <summary>
    ''' The product selection child form is created once and reused. Later calls show the same
    ''' instance again and put its tag label in the status bar.
    ''' </summary>
    Private Sub ShowProductSelection()
        If _productSelectionForm Is Nothing Then
            _productSelectionForm = New FrmProductSelection() With {.MdiParent = Me, .MainForm = Me}
        End If
        UpdateStatusMessage(GetLabelForTag(_productSelectionForm.Tag))
        _productSelectionForm.Show()
    End Sub

    ''' <summary>
    ''' Puts menus and toolbar back to their defaults and then applies the differences for the
    ''' current _appMode. The defaults are all menus visible, open and broker enabled, and new,
    ''' calculate and print disabled. Modes not listed keep the defaults exactly.
    ''' </summary>
    Private Sub ResetMenuButtons()
        Me.mnuSettings.Visible = True
        Me.mnuQuote.Visible = True
        Me.mnuPDFFiles.Visible = True
        Me.cmdNewPolicy.Enabled = False
        Me.cmdOpenPolicy.Enabled = True
        Me.cmdBrokerDetails.Enabled = True
        Me.cmdCalculateQuote.Enabled = False
        Me.cmdPrintQuote.Enabled = False
        ' Also disables save, save-as and the results menus through the shared helper, so no stale
        ' quote action stays available.
        EnableCalculation(False)
        Select Case _appMode
            ' The error mode leaves only exit-style actions available: the settings, quote and PDF
            ' menus are hidden and opening a quote or editing the broker is blocked.
            Case "ERROR"
                Me.mnuSettings.Visible = False
                Me.mnuQuote.Visible = False
                Me.mnuPDFFiles.Visible = False
                Me.cmdNewPolicy.Enabled = False
                Me.cmdOpenPolicy.Enabled = False
                Me.cmdBrokerDetails.Enabled = False
            Case "OVB"
                ' Each product-restricted mode first hides every product item, then shows only its
                ' own set, so items from an earlier mode cannot remain.
                HideProductMenus()
                Me.mnuSKV.Visible = True
                Me.mnuGFV.Visible = True
                Me.mnuGFP.Visible = True
                Me.mnuGNBDV.Visible = True
                Me.MnuGNBUkasse.Visible = True
            Case "KA_BF"
                HideProductMenus()
                Me.mnuSKV.Visible = True
                Me.mnuGFV.Visible = True
                Me.mnuGFP.Visible = True
            Case "KA_VA"
                HideProductMenus()
                Me.mnuPDFFiles.Visible = False
                Me.mnuSKV.Visible = True
                Me.mnuGNBDV.Visible = True
                Me.mnuGNP.Visible = True
                Me.mnuRLK.Visible = True
                Me.mnuRLO.Visible = True
                Me.mnuBUS.Visible = True
                ' This mode also hides the commission information item and the separator next to
                ' it.
                Me.InformationToolStripMenuItem.Visible = False
                Me.ToolStripSeparator1.Visible = False
            ' These modes keep all product items and only hide the PDF menu.
            Case "SKV_NC", "SKV_HV"
                Me.mnuPDFFiles.Visible = False
            Case "IRE01"
                Me.mnuSKS.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Decides whether the PDF documents menu is visible for _appMode and, for KA_BF, which
    ''' documents are offered. Because it runs after ResetMenuButtons, its choice wins. For example,
    ''' in OVB mode ResetMenuButtons shows the PDF menu, but the Case Else here hides it again.
    ''' </summary>
    Private Sub ConfigurePDFMenu()
        Select Case _appMode
            Case "ERROR"
                Me.mnuPDFFiles.Visible = False
            Case "GER01"
                Me.mnuPDFFiles.Visible = True
            Case "IRE01"
                Me.mnuPDFFiles.Visible = True
            Case "KA_BF"
                Me.mnuPDFFiles.Visible = True
                ' KA_BF hides each document group and then shows back a fixed subset: two
                ' underwriting items, four general items and two highlight items.
                ShowUnderwritingPDFsMenuItems(False)
                _itmUnderwritingManualSKV_0.Visible = True
                _itmAnnahmerichtlinienGFV_0.Visible = True
                ShowGeneralPDFsMenuItems(False)
                _itmAllgemeinSub_1.Visible = True
                _itmAllgemeinSub_2.Visible = True
                _itmAllgemeinSub_4.Visible = True
                _itmAllgemeinSub_6.Visible = True
                ShowApplicationPDFsMenuItems(False)
                ShowProductHighlightsPDFsMenuItems(False)
                _itmHighlightsSub_8.Visible = True
                _itmHighlightsSub_11.Visible = True
            Case "KA_VA"
                Me.mnuPDFFiles.Visible = False
            Case Else
                ' Any mode not named above, including OVB and the SKV modes, gets no PDF menu.
                Me.mnuPDFFiles.Visible = False
        End Select
    End Sub

    Private Sub HideProductMenus()
        ' Every drop-down entry of the products header is treated as a ToolStripMenuItem and
        ' hidden. ResetMenuButtons shows the wanted ones again afterwards.
        For Each item As ToolStripMenuItem In Me.mnuProductsHeader.DropDownItems
            item.Visible = False
        Next
    End Sub

    Private Sub ClearProductMenus()
        ' Unchecks every product item so no earlier product stays marked after a quote is closed.
        For Each item As ToolStripMenuItem In Me.mnuProductsHeader.DropDownItems
            item.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Sets the checkmark on the menu item for the given product. It never unchecks the others;
    ''' ClearProductMenus does that. GFP and the IRE ids match no item, so they leave every check
    ''' unchanged.
    ''' </summary>
    Private Sub SelectProductMenu(productId As Calculator_Types)
        Select Case productId
            Case Calculator_Types.FKP
                mnuFKP.Checked = True
            Case Calculator_Types.GFV
                mnuGFV.Checked = True
            Case Calculator_Types.GIR
                mnuGIR.Checked = True
            Case Calculator_Types.GNB_Vorsorge
                mnuGNBDV.Checked = True
            Case Calculator_Types.GNBZ
                MnuGNBDZ.Checked = True
            Case Calculator_Types.GNB_Kapital
                MnuGNBUkasse.Checked = True
            Case Calculator_Types.GNP
                mnuGNP.Checked = True
            Case Calculator_Types.GNR
                MnuGNR.Checked = True
            Case Calculator_Types.SKV
                mnuSKV.Checked = True
            Case Calculator_Types.RLK
                mnuRLK.Checked = True
            Case Calculator_Types.RLO
                mnuRLO.Checked = True
            Case Calculator_Types.BUS
                mnuBUS.Checked = True
            Case Calculator_Types.IRE1
            Case Calculator_Types.IRE2
            Case Calculator_Types.IRE3
            Case Calculator_Types.IRE4
            Case Calculator_Types.IRE5
        End Select
    End Sub

    Private Sub DisplayBrokerName()
        ' Status bar panel 3 shows the current broker's display name. It is refreshed after a
        ' successful broker edit.
        _StatusBar_Panel3.Text = CurrentBroker.DisplayName
    End Sub

    ''' <summary>
    ''' Opens the broker dialog on the current broker object and refreshes the status bar name only
    ''' when the dialog's LastAction is OK.
    ''' </summary>
    Private Sub EditCurrentBroker()
        With New frmBroker()
            .MainForm = Me
            .Broker = CurrentBroker
            .ShowDialog()
            If .LastAction = DialogResult.OK Then
                DisplayBrokerName()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Hands the quote's policy owner and both lives assured to the client dialog. Without an open
    ''' quote, nothing happens.
    ''' </summary>
    Private Sub EditCurrentClients()
        If _currentQuoteController IsNot Nothing Then
            With New frmClient
                .PolicyOwner = _currentQuoteController.PolicyOwner
                .LifeAssured_1 = _currentQuoteController.LifeAssured_1
                .LifeAssured_2 = _currentQuoteController.LifeAssured_2
                .MainForm = Me
                .ShowDialog()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Closes the current quote and resets the quote-related UI. The controller's CloseQuoteForm
    ''' may refuse, for example to keep unsaved work, and then nothing is reset and False is
    ''' returned. With no quote open, the reset still runs and True is returned.
    ''' </summary>
    Private Function CloseQuote() As Boolean
        Dim tReturn As Boolean = True

        If (Me._currentQuoteController IsNot Nothing) Then
            tReturn = _currentQuoteController.CloseQuoteForm()
        End If

        If (tReturn) Then
            ' The controller reference is dropped first, so the later helpers and any null checks
            ' elsewhere treat the form as having no quote.
            Me._currentQuoteController = Nothing
            Me.BrokerCommissionConfig(False)
            SetQuoteOptions(False)
            ClearProductMenus()
            EnableCalculation(False)
            EnablePrinting(False)
            ' Hides the transfer button as well as disabling it, unlike QuoteOutputCleared.
            EnableTransferToOnline(False, False)
            Me.lblProductSelected.Text = String.Empty
        End If

        Return tReturn
    End Function

    ''' <summary>
    ''' Closes any open quote first and stops if that close is refused. The open dialog then returns
    ''' a product id and quote reference. On LastAction 1 the quote is shown and calculated at once;
    ''' any other result goes back to product selection.
    ''' </summary>
    Private Sub OpenQuote()
        Dim tCloseQuoteOk As Boolean = True
        If (Me._currentQuoteController IsNot Nothing) Then
            tCloseQuoteOk = CloseQuote()
        End If

        If (tCloseQuoteOk) Then
            With New frmOpen
                .FormMode = MODE.OPENFORM
                .MainForm = Me
                .Init()
                .ShowDialog()
                If (.LastAction = 1) Then
                    ' Calculating right after ShowQuote sets the print and transfer buttons from
                    ' the loaded data.
                    Me.ShowQuote(.ProductId, .QuoteRef)
                    Me.CalculateQuote()
                Else
                    ShowProductSelection()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Switches the quote-level commands on or off together. Changing the broker is the reverse, so
    ''' it is only possible while no quote is open.
    ''' </summary>
    Private Sub SetQuoteOptions(enable As Boolean)
        mnuQuoteNew.Enabled = enable
        mnuQuoteClose.Enabled = enable
        mnuQuotePrintSettings.Enabled = enable
        mnuSettingsEditClient.Enabled = enable
        mnuSettingsChangeBroker.Enabled = Not enable
        mnuSettingsDeleteClient.Enabled = enable
        cmdNewPolicy.Enabled = enable
        cmdClientDetails.Enabled = enable
    End Sub

    ''' <summary>
    ''' Runs the calculation with messages shown to the user and sets the print and transfer buttons
    ''' from the result. The status bar is busy for the whole call and returns to ready even when no
    ''' quote is open.
    ''' </summary>
    Private Sub CalculateQuote()
        UpdateStatusBusy()
        If _currentQuoteController IsNot Nothing Then
            _currentQuoteController.DisplayMessages = True
            If _currentQuoteController.CalculateQuote() Then
                Me.EnablePrinting(_currentQuoteController.IsPrintingAllowed())
                ' After a successful calculation, transfer is both enabled and visible only when
                ' the controller allows it.
                Me.EnableTransferToOnline(_currentQuoteController.IsTransferToOnlineAllowed, _currentQuoteController.IsTransferToOnlineAllowed)
            Else
                Me.EnablePrinting(False)
                ' When the calculation fails, printing is blocked. The transfer button stays
                ' visible if the product allows transfer, but it is disabled.
                Me.EnableTransferToOnline(False, _currentQuoteController.IsTransferToOnlineAllowed)
            End If
        End If

        UpdateStatusNormal()
    End Sub

    Private Sub EnablePrinting(ByVal enable As Boolean)
        Me.cmdPrintQuote.Enabled = enable
        Me.mnuQuotePrint.Enabled = enable
    End Sub

    ''' <summary>
    ''' Prints with the controller's messages switched off, unlike CalculateQuote, and passes the
    ''' current broker for the output.
    ''' </summary>
    Private Sub PrintQuote()
        If _currentQuoteController IsNot Nothing Then
            _currentQuoteController.DisplayMessages = False
            _currentQuoteController.PrintQuote(_currentBroker)
        End If
    End Sub

    ''' <summary>
    ''' Marks the status bar busy and shows the busy animation around the transfer call, then
    ''' restores both once the call returns.
    ''' </summary>
    Private Sub TransferToOnline()
        If _currentQuoteController IsNot Nothing Then
            UpdateStatusBusy()
            ShowBusyGIF(True)
            _currentQuoteController.TransferToOnline(_currentBroker)
            ShowBusyGIF(False)
            UpdateStatusNormal()
        End If
    End Sub

    ''' <summary>
    ''' Ends the application. The quit question is asked only while calculation is disabled, which
    ''' is the case when no quote is loaded; with an active quote, the controller's CloseQuoteForm
    ''' decides instead. Close() then raises FormClosing, which asks the controller once more before
    ''' the window goes.
    ''' </summary>
    Private Sub CloseMainForm()
        Dim tCloseOk As Boolean = True
        If (Not Me.cmdCalculateQuote.Enabled) Then
            tCloseOk = CanCloseQuestion()
        End If

        If (tCloseOk AndAlso Me._currentQuoteController IsNot Nothing) Then
            tCloseOk = _currentQuoteController.CloseQuoteForm()
        End If

        If (tCloseOk) Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides every underwriting and acceptance-guideline document item at once.
    ''' ConfigurePDFMenu hides them all and then reveals a subset.
    ''' </summary>
    Private Sub ShowUnderwritingPDFsMenuItems(show As Boolean)
        _itmMedizinischeFragebogenSub_12.Visible = show
        _itmUnderwritingManualGRP_0.Visible = show
        _itmUnderwritingManualGENBasicPlus_0.Visible = show
        _itmUnderwritingManualGENBusiness_0.Visible = show
        _itmUnderwritingManualGENPrivate_0.Visible = show
        _itmUnderwritingManualBU_0.Visible = show
        _itmUnderwritingManualRLS_0.Visible = show
        _itmUnderwritingManualSKV_0.Visible = show
        _itmAnnahmerichtlinienGFV_0.Visible = show
        _itmAnnahmerichtlinienGFP_0.Visible = show
    End Sub

    ''' <summary>
    ''' Toggles the seven general document items together so a mode can start from nothing and show
    ''' only its own.
    ''' </summary>
    Private Sub ShowGeneralPDFsMenuItems(show As Boolean)
        _itmAllgemeinSub_1.Visible = show
        _itmAllgemeinSub_2.Visible = show
        _itmAllgemeinSub_3.Visible = show
        _itmAllgemeinSub_4.Visible = show
        _itmAllgemeinSub_5.Visible = show
        _itmAllgemeinSub_6.Visible = show
        _itmAllgemeinSub_7.Visible = show
    End Sub

    Private Sub ShowApplicationPDFsMenuItems(show As Boolean)

    End Sub

    ''' <summary>
    ''' Toggles all eleven product highlight items together. These are used with the same
    ''' hide-then-reveal pattern.
    ''' </summary>
    Private Sub ShowProductHighlightsPDFsMenuItems(show As Boolean)
        _itmHighlightsSub_1.Visible = show
        _itmHighlightsSub_2.Visible = show
        _itmHighlightsSub_3.Visible = show
        _itmHighlightsSub_4.Visible = show
        _itmHighlightsSub_5.Visible = show
        _itmHighlightsSub_6.Visible = show
        _itmHighlightsSub_7.Visible = show
        _itmHighlightsSub_8.Visible = show
        _itmHighlightsSub_9.Visible = show
        _itmHighlightsSub_10.Visible = show
        _itmHighlightsSub_11.Visible = show
    End Sub

#End Region

#Region "Form events"

    ''' <summary>
    ''' Startup order matters: localizing runs first so the mode-specific menu layout acts on final
    ''' captions, and product selection opens last, after the status messages exist.
    ''' </summary>
    Private Sub MDIMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Localize(Me)
        ResetMenuButtons()
        ConfigurePDFMenu()
        Me.lblProductSelected.Text = String.Empty
        ' Stretches the product selection label over the whole panel. The Resize handler repeats
        ' this.
        Me.lblProduktAuswahl.Height = Me.Panel.Height
        Me.lblProduktAuswahl.Width = Me.Panel.Width
        ' Reads the document base URLs from app settings. documentItem_Click later puts them in
        ' front of each item's tag. A missing key gives Nothing, which VB string concatenation
        ' treats as empty.
        _documentBaseUrl = ConfigurationManager.AppSettings.Item("DocumentBaseUrl")
        _documentBaseUrl2 = ConfigurationManager.AppSettings.Item("DocumentBaseUrl2")
        _documentBaseUrl3 = ConfigurationManager.AppSettings.Item("DocumentBaseUrl3")
        _documentBaseUrl4 = ConfigurationManager.AppSettings.Item("DocumentBaseUrl4")
        ' Today's date with day and month padded to two digits and a four-digit year, separated by
        ' dots.
        _StatusBar_Panel2.Text = Date.Today.ToString("dd.MM.yyyy")
        _readyStatusMessage = GetLabelForTag(101)
        ' The busy message is made of two localized labels joined by a space and is shown by
        ' UpdateStatusBusy.
        _busyStatusMessage = GetLabelForTag(102) + " " + GetLabelForTag(103)
        ShowProductSelection()
    End Sub

    ''' <summary>
    ''' Runs for every way the window is closed, including CloseMainForm. The close is cancelled
    ''' whenever the open quote's CloseQuoteForm returns False.
    ''' </summary>
    Private Sub MDIMain_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        Dim tCloseOk As Boolean = True

        If (Me._currentQuoteController IsNot Nothing) Then
            tCloseOk = _currentQuoteController.CloseQuoteForm()
        End If

        eventArgs.Cancel = Not tCloseOk
    End Sub

    Private Sub documentItem_Click(sender As Object, e As EventArgs) Handles _
        _itmUnderwritingManualGRP_0.Click,
        _itmUnderwritingManualGENBasicPlus_0.Click,
        _itmUnderwritingManualSKV_0.Click,
        _itmAnnahmerichtlinienGFV_0.Click,
        _itmAllgemeinSub_1.Click,
        _itmAllgemeinSub_2.Click,
        _itmAllgemeinSub_4.Click,
        _itmAllgemeinSub_6.Click,
        _itmAntragSub_1.Click,
        _itmAntragSub_12.Click,
        _itmHighlightsSub_1.Click,
        _itmHighlightsSub_2.Click,
        _itmHighlightsSub_3.Click,
        _itmHighlightsSub_4.Click,
        _itmHighlightsSub_5.Click,
        _itmHighlightsSub_6.Click,
        _itmHighlightsSub_7.Click,
        _itmHighlightsSub_8.Click,
        _itmHighlightsSub_11.Click,
        _itmWeitereSub_0.Click,
        _itmFragebogenArzlicheSub_0.Click,
        _itmFragebogenArzlicheSub_1.Click,
        _itmFragebogenArzlicheSub_2.Click,
        _itmFragebogenArzlicheSub_3.Click,
        _itmFragebogenArzlicheSub_4.Click,
        _itmFragebogenArzlicheSub_5.Click,
        _itmFragebogenArzlicheSub_6.Click,
        _itmFragebogenBerufSub_1.Click,
        _itmFragebogenBerufSub_3.Click,
        _itmFragebogenBerufSub_5.Click,
        _itmFragebogenBerufSub_8.Click,
        _itmFragebogenBerufSub_11.Click,
        _itmFragebogenBerufSub_13.Click,
        _itmFragebogenBerufSub_19.Click,
        _itmMedizinischeFragebogenSub_1.Click,
        _itmMedizinischeFragebogenSub_2.Click,
        _itmMedizinischeFragebogenSub_3.Click,
        _itmMedizinischeFragebogenSub_4.Click,
        _itmMedizinischeFragebogenSub_5.Click,
        _itmMedizinischeFragebogenSub_6.Click,
        _itmMedizinischeFragebogenSub_7.Click,
        _itmMedizinischeFragebogenSub_10.Click,
        _itmMedizinischeFragebogenSub_11.Click,
        _itmMedizinischeFragebogenSub_12.Click,
        _itmMedizinischeFragebogenSub_13.Click,
        _itmMedizinischeFragebogenSub_14.Click,
        _itmMedizinischeFragebogenSub_16.Click,
        _itmMedizinischeFragebogenSub_19.Click,
        _itmMedizinischeFragebogenSub_21.Click,
        _itmMedizinischeFragebogenSub_22.Click,
        _itmMedizinischeFragebogenSub_23.Click,
        _itmMedizinischeFragebogenSub_25.Click,
        _itmMedizinischeFragebogenSub_26.Click,
        _itmMedizinischeFragebogenSub_28.Click,
        _itmMedizinischeFragebogenSub_30.Click,
        _itmMedizinischeFragebogenSub_31.Click,
        _itmMedizinischeFragebogenSub_33.Click,
        _itmMedizinischeFragebogenSub_34.Click,
        _itmMedizinischeFragebogenSub_35.Click,
        _itmMedizinischeFragebogenSub_36.Click,
        _itmMedizinischeFragebogenSub_38.Click,
        _itmMedizinischeFragebogenSub_39.Click,
        _itmMedizinischeFragebogenSub_40.Click,
        _itmMedizinischeFragebogenSub_41.Click,
        _itmMedizinischeFragebogenSub_42.Click,
        _itmSportfragebogenSub_1.Click,
        _itmSportfragebogenSub_2.Click,
        _itmSportfragebogenSub_3.Click,
        _itmSportfragebogenSub_4.Click,
        _itmSportfragebogenSub_8.Click,
        _itmSportfragebogenSub_9.Click,
        _itmUnderwritingManualRLS_0.Click,
        _itmUnderwritingManualBU_0.Click,
        _itmHighlightsSub_9.Click,
        _itmHighlightsSub_10.Click,
        _itmAllgemeinSub_3.Click,
        _itmAllgemeinSub_5.Click,
        _itmAllgemeinSub_7.Click,
        _itmFragebogenBerufSub_4.Click,
        _itmFragebogenBerufSub_6.Click,
        _itmFragebogenBerufSub_15.Click,
        _itmFragebogenBerufSub_17.Click,
        _itmFragebogenBerufSub_18.Click,
        _itmMedizinischeFragebogenSub_17.Click,
        _itmMedizinischeFragebogenSub_18.Click,
        _itmMedizinischeFragebogenSub_24.Click,
        _itmMedizinischeFragebogenSub_32.Click,
        _itmMedizinischeFragebogenSub_37.Click,
        _itmSportfragebogenSub_0.Click,
        _itmSportfragebogenSub_5.Click,
        _itmSportfragebogenSub_6.Click,
        _itmSportfragebogenSub_11.Click,
        _itmSportfragebogenSub_13.Click,
        _itmAnnahmerichtlinienGFP_0.Click,
        _itmUnderwritingManualGENBusiness_0.Click,
        _itmUnderwritingManualGENPrivate_0.Click,
        itmGallenblasenGallenwegerkrankungen.Click,
        GENERATIONBasicPlusGNRToolStripMenuItem.Click,
        GENERATIONBusinessGNBToolStripMenuItem.Click,
        GENERATIONPrivatePlusGNPToolStripMenuItem.Click,
        FlexliberKapitalplanFKPToolStripMenuItem.Click,
        GARANTIEINVESTMENTRENTEGIRToolStripMenuItem.Click,
        SchwereKrankheitenVorsorgeSKVToolStripMenuItem.Click,
        KeypersonAbsicherungSKVToolStripMenuItem.Click,
        BerufsunfähigkeitsschutzBUToolStripMenuItem.Click,
        PremiumGrundfähigkeitsschutzGFPToolStripMenuItem.Click,
        GeeignetheitsprüfungToolStripMenuItem.Click,
        ToolStripMenuItem1.Click,
        GENERATIONPrivatePlusGNPToolStripMenuItem1.Click,
        GENERATIONBasicPlusGNRToolStripMenuItem1.Click,
        FlexliberKapitalplanFKPToolStripMenuItem1.Click,
        ToolStripMenuItem2.Click,
        AktuelleFENTATIAFondsinformationenToolStripMenuItem.Click,
        GesprächsunterlageFENTATIAToolStripMenuItem.Click
        ' Builds a document URL from the clicked item's Tag and opens it. A Tag starting with
        ' LINK= is used as a complete address. A Tag starting with WEB= is a path appended to
        ' _documentBaseUrl4. Any other Tag is a document key appended to _documentBaseUrl3 or
        ' _documentBaseUrl2. Items without a Tag do nothing.
        Dim tMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If (tMenuItem.Tag IsNot Nothing) Then
            ' The prefix check uses the trimmed Tag, but the part after the prefix is cut from the
            ' untrimmed Tag.
            Dim partialUrl As String = tMenuItem.Tag.ToString.Trim
            Dim documentBase As String
            If (partialUrl.StartsWith("WEB=")) Then
                documentBase = "PARTIALLINK"
                ' For example, the Tag WEB=docs/a.pdf leaves docs/a.pdf, which becomes
                ' _documentBaseUrl4 followed by docs/a.pdf.
                partialUrl = modExtensionMethods.Right(tMenuItem.Tag.ToString, tMenuItem.Tag.ToString.Length - 4)
            ElseIf (partialUrl.StartsWith("LINK=")) Then
                documentBase = "LINK"
                partialUrl = modExtensionMethods.Right(tMenuItem.Tag.ToString, tMenuItem.Tag.ToString.Length - 5)
            Else
                ' Without a prefix, the whole trimmed Tag is the document key, and an empty or
                ' blank Tag skips the click entirely.
                documentBase = tMenuItem.Tag.ToString.Trim
            End If

            If (Not String.IsNullOrEmpty(documentBase)) Then

                Dim url As String
                Select Case documentBase
                    Case "LINK"
                        url = partialUrl
                    Case "PARTIALLINK"
                        url = _documentBaseUrl4 + partialUrl
                    ' Only the key 45 uses the third base URL. Every other key, listed or not,
                    ' goes to the second base URL with the key appended.
                    Case "45"
                        url = _documentBaseUrl3 + documentBase
                    Case "11288", "11289", "815"
                        url = _documentBaseUrl2 + documentBase
                    Case Else
                        url = _documentBaseUrl2 + documentBase
                End Select
                ' The finished URL is passed to SystemToProcessFile, which opens it.
                SystemToProcessFile(url)
            End If
        End If
    End Sub

    Private Sub _itmAntragSub_10_Click(sender As Object, e As EventArgs)

        ' Shows the RLS application rich text file in a medium-sized info dialog.
        ShowInfo(RichTextFileNames.RLSApplication, modEnums.InfoDialogSize.Medium)

    End Sub
#End Region

#Region "Toolbar events"

    ''' <summary>
    ''' Returns to product selection only if the open quote agrees to close. The menus and PDF menu
    ''' are then rebuilt for the mode, and the KBP commission mark is cleared for the next quote.
    ''' </summary>
    Private Sub lblProduktAuswahl_Click(sender As Object, e As EventArgs) Handles lblProduktAuswahl.Click
        If CloseQuote Then
            ResetMenuButtons()
            ConfigurePDFMenu()
            ShowProductSelection()
            Me.lblProductSelected.Text = String.Empty
            mnuBrokerCommissionKBP.Checked = False
        End If
    End Sub

    Private Sub MDIMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.lblProduktAuswahl.Height = Me.Panel.Height
        Me.lblProduktAuswahl.Width = Me.Panel.Width
    End Sub

    Private Sub cmdNewPolicy_Click(sender As Object, e As EventArgs) Handles cmdNewPolicy.Click
        ' Starts a new quote for the same product as the open one. It uses the controller without
        ' a check, so it relies on the button being enabled only while a quote is open.
        ShowQuote(_currentQuoteController.ProductId, 0)
    End Sub

    Private Sub cmdOpenPolicy_Click(sender As Object, e As EventArgs) Handles cmdOpenPolicy.Click
        OpenQuote()
    End Sub

    Private Sub cmdSavePolicy_Click(sender As Object, e As EventArgs) Handles cmdSavePolicy.Click
        ' Saves under the current quote. SaveQuote(True) in the menu is the save-as variant.
        _currentQuoteController.SaveQuote(False)
    End Sub

    Private Sub cmdPrintQuote_Click(sender As Object, e As EventArgs) Handles cmdPrintQuote.Click
        PrintQuote()
    End Sub

    Private Sub CalculateQuote_Click(sender As Object, e As EventArgs) Handles cmdCalculateQuote.Click
        CalculateQuote()
    End Sub

    Private Sub cmdClientDetails_Click(sender As Object, e As EventArgs) Handles cmdClientDetails.Click
        EditCurrentClients()
    End Sub

    Private Sub cmdBrokerDetails_Click(sender As Object, e As EventArgs) Handles cmdBrokerDetails.Click
        EditCurrentBroker()
    End Sub

    Private Sub cmdExitApplication_Click(sender As Object, e As EventArgs) Handles cmdExitApplication.Click
        CloseMainForm()
    End Sub

    Private Sub cmdUpdateFundDocs_Click(sender As Object, e As EventArgs) Handles cmdUpdateFundDocs.Click
        UpdateFundDocs()
    End Sub

    Private Sub cmdTransferToOnline_Click(sender As Object, e As EventArgs) Handles cmdTransferToOnline.Click
        TransferToOnline()
    End Sub

#End Region

#Region "Hamburger menu events - product selection"

    ''' <summary>
    ''' Each product item opens that product with quote reference 0, the same reference that New
    ''' passes for the current product.
    ''' </summary>
    Private Sub MnuGNR_Click(sender As Object, e As EventArgs) Handles MnuGNR.Click
        ShowQuote(Calculator_Types.GNR, 0)
    End Sub

    Private Sub MnuGNBUkasse_Click(sender As Object, e As EventArgs) Handles MnuGNBUkasse.Click
        ShowQuote(Calculator_Types.GNB_Kapital, 0)
    End Sub

    Private Sub MnuGNBDZ_Click(sender As Object, e As EventArgs) Handles MnuGNBDZ.Click
        ShowQuote(Calculator_Types.GNBZ, 0)
    End Sub

    Private Sub mnuGNBDV_Click(sender As Object, e As EventArgs) Handles mnuGNBDV.Click
        ShowQuote(Calculator_Types.GNB_Vorsorge, 0)
    End Sub

    Private Sub mnuGNP_Click(sender As Object, e As EventArgs) Handles mnuGNP.Click
        ShowQuote(Calculator_Types.GNP, 0)
    End Sub
    Private Sub mnuFKP_Click(sender As Object, e As EventArgs) Handles mnuFKP.Click
        ShowQuote(Calculator_Types.FKP, 0)
    End Sub
    Private Sub mnuGIR_Click(sender As Object, e As EventArgs) Handles mnuGIR.Click
        ShowQuote(Calculator_Types.GIR, 0)
    End Sub

    Private Sub mnuSKV_Click(sender As Object, e As EventArgs) Handles mnuSKV.Click
        ShowQuote(Calculator_Types.SKV, 0)
    End Sub

    Private Sub mnuGFV_Click(sender As Object, e As EventArgs) Handles mnuGFV.Click
        ShowQuote(Calculator_Types.GFV, 0)
    End Sub

    Private Sub mnuBUS_Click(sender As Object, e As EventArgs) Handles mnuBUS.Click
        ShowQuote(Calculator_Types.BUS, 0)
    End Sub

    Private Sub mnuRLO_Click(sender As Object, e As EventArgs) Handles mnuRLO.Click
        ShowQuote(Calculator_Types.RLO, 0)
    End Sub

    Private Sub mnuRLK_Click(sender As Object, e As EventArgs) Handles mnuRLK.Click
        ShowQuote(Calculator_Types.RLK, 0)
    End Sub


    Private Sub mnuGFP_Click(sender As Object, e As EventArgs) Handles mnuGFP.Click
        ShowQuote(Calculator_Types.GFP, 0)
    End Sub
#End Region

#Region "Hamburger menu events - quote properties"

    Private Sub mnuBrokerCommission100_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionVP.Click
        ' Each commission item hands its option to BrokerCommissionSelect with Nothing as the
        ' second argument. Handler names do not always match the option they pass, so follow the
        ' Handles clause.
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_Vormals_Prov, Nothing)
    End Sub

    Private Sub mnuBrokerCommission90_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionNP.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_NP, Nothing)
    End Sub

    ''' <summary>
    ''' Both the DP item and the commission group header select the DP option.
    ''' </summary>
    Private Sub mnuBrokerCommission75_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionDP.Click, mnuBrokerCommissionGroup.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_DP, Nothing)
    End Sub

    Private Sub mnuBrokerCommission50_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionHP.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_HP, Nothing)
    End Sub

    Private Sub mnuBrokerCommission0_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionKP.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_KP, Nothing)
    End Sub

    Private Sub mnuBrokerCommissionProT_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionLAP5.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_LAP5, Nothing)
    End Sub

    Private Sub mnuBrokerCommissionProV_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionLAP.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_LAP, Nothing)
    End Sub

    Private Sub mnuBrokerCommissionSAB_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionSAB.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_SAB, Nothing)
    End Sub

    Private Sub mnuBrokerCommissionKBP_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBrokerCommissionKBP.Click
        ' The controller is sent KBP on every click, whether KBP is being checked or unchecked.
        ' The checkmark then flips and BrokerTrailerSelect reconciles SAB and VP against the new
        ' state.
        _currentQuoteController.SetBrokerCommission(Enums.CommissionOptions.Commission_KBP)
        mnuBrokerCommissionKBP.Checked = Not mnuBrokerCommissionKBP.Checked
        BrokerTrailerSelect()
    End Sub

#End Region

#Region "Hamburger menu events - Quote"

    Public Sub mnuQuoteNew_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuoteNew.Click
        ' Reopens the current product with reference 0, like the toolbar's new button. It needs an
        ' open quote because the controller is used directly.
        ShowQuote(_currentQuoteController.ProductId, 0)
    End Sub

    Public Sub mnuQuoteOpen_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuoteOpen.Click

        OpenQuote()

    End Sub

    Public Sub mnuQuoteClose_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuoteClose.Click
        ' Product selection returns only after the quote has really closed. A refused close keeps
        ' the current quote on screen.
        If CloseQuote() Then ShowProductSelection()
    End Sub

    Public Sub mnuQuoteSave_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuoteSave.Click

        _currentQuoteController.SaveQuote(False)

    End Sub

    Public Sub mnuQuoteSaveAs_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuoteSaveAs.Click

        ' True makes the controller save the quote as a new copy, while the plain save passes
        ' False.
        _currentQuoteController.SaveQuote(True)

    End Sub

    Public Sub mnuQuotePrint_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuotePrint.Click
        PrintQuote()
    End Sub

    Public Sub mnuQuotePrintSettings_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuotePrintSettings.Click

        ' Opens the print settings dialog. Whatever it stores is not read in this code.
        CommonDialog1Print.ShowDialog()

    End Sub

    Public Sub mnuQuoteExit_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuQuoteExit.Click
        CloseMainForm()
    End Sub
#End Region
#Region "Hamburger menu events - Results"

    Public Sub mnuResultsQuickResult_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuResultsQuickResult.Click

        CalculateQuote()

    End Sub

    Public Sub mnuResultsCalculator_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuResultsCalculator.Click

        ' Starts the Windows calculator through the shell by program name.
        System.Diagnostics.Process.Start("calc")

    End Sub

#End Region

#Region "Hamburger menu events - Settings"

    Public Sub mnuSettingsEditBroker_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSettingsEditBroker.Click
        EditCurrentBroker()
    End Sub

    Public Sub mnuSettingsDeleteBroker_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSettingsDeleteBroker.Click
        ' Passes the signed-in broker's id so the delete dialog knows which broker is current.
        With New frmBrokerDelete()
            .MainForm = Me
            .CurrentBrokerId = CurrentBroker.BrokerId
            .ShowDialog()
        End With
    End Sub

    Public Sub mnuSettingsChangeBroker_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSettingsChangeBroker.Click
        ' Signing on again replaces the current broker. SetQuoteOptions enables this item only
        ' while no quote is open.
        SignOn()
    End Sub

    Public Sub mnuSettingsEditClient_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSettingsEditClient.Click
        EditCurrentClients()
    End Sub

    Public Sub mnuSettingsDeleteClient_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSettingsDeleteClient.Click
        If _currentQuoteController IsNot Nothing Then
            With New frmClientDelete
                .MainForm = Me
                ' Only the policy owner's client id is passed. The lives assured are not part of
                ' the delete.
                .CurrentClientId = _currentQuoteController.PolicyOwner.ClientId
                .ShowDialog()
            End With
        End If
    End Sub

#End Region

#Region "Hamburger menu events - Help"

    Public Sub mnuHelpContact_Click(sender As Object, e As EventArgs) Handles mnuHelpContact.Click
        Dim frmContact As New frmContact
        frmContact.ShowDialog()

    End Sub

    Public Sub mnuHelpVersion_Click(sender As Object, e As EventArgs) Handles mnuHelpVersion.Click
        Dim frmAbout As New frmVersion
        frmAbout.ShowDialog()

    End Sub

    Private Sub mnuLANSettings_Click(sender As Object, e As EventArgs) Handles mnuLANSettings.Click
        ' The LAN settings dialog is modal and opened without any link to the main form.
        With New LANSettings.frmLANSettings()
            .ShowDialog()
        End With
    End Sub

#End Region

#Region "Hamburger menu events - Commissions - Old configuration"

    Private Sub BrokerCommission100Clawback78_Click(sender As Object, e As EventArgs) Handles mnuBrokerCommissionVP78.Click
        ' Older commission options remain selectable and go through the same
        ' BrokerCommissionSelect path as the current ones.
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_Vormals_Prov78, Nothing)
    End Sub

    Private Sub mnuBrokerCommissionDPLAP_Click(sender As Object, e As EventArgs) Handles mnuBrokerCommissionDPLAP.Click
        BrokerCommissionSelect(Enums.CommissionOptions.Commission_DPLAP, Nothing)
    End Sub

#End Region

#Region "Hamburger menu events - Commissions"

    Private Sub InformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformationToolStripMenuItem.Click
        ' Opens the commission information address stored in the application's resources, using
        ' the same launcher as the document items.
        SystemToProcessFile(Resources.URLs.CommissionInfo)
    End Sub

#End Region

End Class
