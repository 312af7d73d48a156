' Builds the product-selection screen. On load it maximizes the form, writes multi-line captions
' onto the product buttons, and then shows, hides and moves buttons and grouping frames according
' to the mode string held in _appMode. Each known mode code runs one configuration routine. Most
' of these routines first hide everything and then show a subset again, moving frames up into the
' slots of hidden ones. Product clicks ask the host MDIMain in MainForm to open a quote for the
' matching calculator type, so MainForm must be set before any click, and before load in the two
' SKV_ modes.
Imports System.Diagnostics.CodeAnalysis
Imports SyraNor.Quotes.MelvaVel

Friend Class FrmProductSelection

    ''' <summary>
    ''' This is evaluated once when the form instance is constructed, so a form that already exists
    ''' keeps the mode it started with.
    ''' </summary>
    Dim _appMode As String = GetAppMode()

    ''' <summary>
    ''' Sets the captions first and then applies the layout for the mode. Every case exits at once,
    ''' so only one configuration routine runs per load.
    ''' </summary>
    Private Sub InitProductControlMenu()
        ' Captions are padded with blank lines before and after. The labels for cmdSKV, cmdGIR and
        ' cmdSKS start directly with text instead.
        cmdGNB_Ukasse.Text = _
                            Environment.NewLine + "GENERATION business" + Environment.NewLine + "Unterstützungskasse" + Environment.NewLine + _
                            Environment.NewLine
        cmdGNB_PZ.Text = _
                        Environment.NewLine + "GENERATION business" + Environment.NewLine + "Pensionszusage" + Environment.NewLine + _
                        Environment.NewLine
        cmdGNB_DV.Text = _
                        Environment.NewLine + "GENERATION business" + Environment.NewLine + "Direktversicherung " + Environment.NewLine + _
                        Environment.NewLine
        cmdGNP.Text = _
                        Environment.NewLine + "GENERATION private plus" + Environment.NewLine + _
                        Environment.NewLine

        cmdGFV.Text = _
                        Environment.NewLine + "Grundfähigkeits-" + Environment.NewLine + "versicherung" + Environment.NewLine + _
                        Environment.NewLine
        cmdSKV.Text = _
                        "Schwere" + Environment.NewLine + "Krankheiten" + Environment.NewLine + "Vorsorge" + _
                        Environment.NewLine

        cmdFKP.Text = _
                        Environment.NewLine + "Flexibler Kapitalplan" + Environment.NewLine + _
                        Environment.NewLine
        cmdGIR.Text = _
                        "GARANTIE" + Environment.NewLine + "INVESTMENT" + Environment.NewLine + "RENTE" + Environment.NewLine

        cmdGRPBasis.Text = _
                            Environment.NewLine + "Garantierter" + Environment.NewLine + "Rentenplan basis" + Environment.NewLine + _
                            Environment.NewLine
        cmdGRPbAV.Text = _
                            Environment.NewLine + "Garantierter" + Environment.NewLine + "Rentenplan bAV" + Environment.NewLine + _
                            Environment.NewLine
        cmdGRP_Privat.Text = _
                            Environment.NewLine + "Garantierter" + Environment.NewLine + "Rentenplan privat" + Environment.NewLine + _
                            Environment.NewLine

        cmdRLO.Text = _
                            Environment.NewLine + "RISIKOLEBEN" + Environment.NewLine + "optimal" + Environment.NewLine + _
                            Environment.NewLine
        cmdRLK.Text = _
                            Environment.NewLine + "RISIKOLEBEN" + Environment.NewLine + "komfort" + Environment.NewLine + _
                            Environment.NewLine

        cmdBUS.Text = _
                            Environment.NewLine + "Berufsunfähigkeitsschutz" + Environment.NewLine + _
                            Environment.NewLine
        cmdSKS.Text = _
                            "Schwere" + Environment.NewLine + "Krankheiten" + Environment.NewLine + "Schutz"
        cmdGFP.Text = _
                            Environment.NewLine + "Premium" + Environment.NewLine + "Grundfähigkeitsschutz" + Environment.NewLine + _
                            Environment.NewLine

        ' Each known code selects one layout. Any other value falls through to Case Else, which
        ' hides every control that SetAllButtonsVisiblity handles.
        Select Case _appMode
            Case "IRE01"
                'INTERNAL
                Configuration_VALBEREL_Internal()
                Exit Sub
            Case "GER01"
                'EXTERNAL
                Configuration_VALBEREL_External()
                Exit Sub
            Case "KA_BF"
                'CYTAREL FINANZ
                Configuration_Cytarel_Finanz()
                Exit Sub
            Case "KA_VA"
                'Vorteilsagene AVAD
                Configuration_Vorteilsagentur()
                Exit Sub
            Case "SKV_NC"
                'SKV Nil Commission
                Configuration_SKV_Nil_Commission()
                Exit Sub
            Case "SKV_HV"
                'SKV High Volume
                Configuration_SKV_High_Volume()
                Exit Sub

            Case "IXBEREL"
                Configuration_IXBEREL()
                Exit Sub
            Case Else
                DisableProductMenu()
                Exit Sub
        End Select

    End Sub

    Private Sub DisableProductMenu()
        SetAllButtonsVisiblity(False)
    End Sub

    ''' <summary>
    ''' This touches only the controls listed here. Buttons that get a caption but are not listed,
    ''' such as cmdGRPBasis, cmdGRP_Privat and cmdSKS, keep whatever visibility they otherwise have,
    ''' in every mode.
    ''' </summary>
    Private Sub SetAllButtonsVisiblity(ByVal visible As Boolean)
        cmdGNB_Ukasse.Visible = visible
        cmdGNB_PZ.Visible = visible
        cmdGNB_DV.Visible = visible
        cmdGNP.Visible = visible
        cmdGFV.Visible = visible
        cmdSKV.Visible = visible
        cmdGNR.Visible = visible
        cmdFKP.Visible = visible
        cmdGIR.Visible = visible
        cmdRLO.Visible = visible
        cmdRLK.Visible = visible
        cmdBUS.Visible = visible
        cmdInfoRLS.Visible = visible
        cmdGFP.Visible = visible
        fmeRurup.Visible = visible
        fmeCompanyPensionCover.Visible = visible
        fmePrivatePensionCover.Visible = visible
        fmeAnnuityProducts.Visible = visible
        fmeRiskCover.Visible = visible
    End Sub

    ''' <summary>
    ''' The internal and external modes both show every listed control and leave all positions as
    ''' designed.
    ''' </summary>
    Private Sub Configuration_VALBEREL_Internal()
        SetAllButtonsVisiblity(True)
    End Sub

    Private Sub Configuration_VALBEREL_External()
        SetAllButtonsVisiblity(True)
    End Sub

    ''' <summary>
    ''' Shows the three risk buttons plus GNB_DV and GNB_Ukasse in two frames, which are moved up
    ''' into the top row.
    ''' </summary>
    Private Sub Configuration_IXBEREL()
        SetAllButtonsVisiblity(False)

        cmdSKV.Visible = True
        cmdGFV.Visible = True
        cmdGFP.Visible = True

        cmdGNB_DV.Visible = True
        cmdGNB_Ukasse.Visible = True
        fmeCompanyPensionCover.Visible = True
        fmeRiskCover.Visible = True
        ' This must run before fmeCompanyPensionCover is moved on the following lines. That way
        ' the risk frame takes the company frame's original Top, not the Rurup slot.
        fmeRiskCover.Top = fmeCompanyPensionCover.Top

        ' The company frame takes the slot of the hidden Rurup frame, and both visible frames get
        ' the Rurup frame's height.
        fmeCompanyPensionCover.Top = fmeRurup.Top
        fmeCompanyPensionCover.Height = fmeRurup.Height
        fmeRiskCover.Height = fmeRurup.Height

        ' cmdRLO is hidden in this mode, so cmdGFV and cmdGFP move up into its row. Only their Top
        ' changes.
        cmdGFV.Top = cmdRLO.Top
        cmdGFP.Top = cmdRLO.Top
    End Sub

    ''' <summary>
    ''' Shows only cmdSKV, cmdGFV and cmdGFP, inside the risk frame.
    ''' </summary>
    Private Sub Configuration_Cytarel_Finanz()
        SetAllButtonsVisiblity(False)

        cmdSKV.Visible = True
        cmdGFV.Visible = True
        cmdGFP.Visible = True
        fmeRiskCover.Visible = True
        fmeRiskCover.Height = fmeRurup.Height
        ' The risk frame becomes the only frame at the top: Top 5, height 85. Its second-row
        ' buttons move up as in Configuration_IXBEREL.
        fmeRiskCover.Top = fmeRurup.Top

        cmdGFV.Top = cmdRLO.Top
        cmdGFP.Top = cmdRLO.Top
    End Sub

    ''' <summary>
    ''' Shows cmdSKV, cmdRLK, cmdRLO, cmdBUS and the info button in the risk frame, plus cmdGNP and
    ''' cmdGNB_DV, each in its own frame.
    ''' </summary>
    Private Sub Configuration_Vorteilsagentur()
        SetAllButtonsVisiblity(False)
        ' The frames move up one slot each: risk takes the private frame's old Top, private takes
        ' the company frame's, and company takes the Rurup frame's. Each Top is read before it is
        ' overwritten, so these three moves must stay in this order.
        fmeRiskCover.Top = fmePrivatePensionCover.Top
        cmdSKV.Visible = True
        cmdRLK.Visible = True
        cmdRLO.Visible = True
        cmdInfoRLS.Visible = True
        cmdBUS.Visible = True
        fmeRiskCover.Visible = True

        fmePrivatePensionCover.Top = fmeCompanyPensionCover.Top
        cmdGNP.Visible = True
        fmePrivatePensionCover.Visible = True

        fmeCompanyPensionCover.Top = fmeRurup.Top
        cmdGNB_DV.Visible = True
        fmeCompanyPensionCover.Visible = True

    End Sub

    ''' <summary>
    ''' Leaves only cmdSKV visible, in the risk frame moved into the Rurup slot. It also hides the
    ''' host's products header menu item, so MainForm must already be set or that call throws a
    ''' NullReferenceException.
    ''' </summary>
    Private Sub Configuration_SKV_Nil_Commission()

        SetAllButtonsVisiblity(False)

        cmdSKV.Visible = True
        fmeRiskCover.Height = fmeRurup.Height
        fmeRiskCover.Visible = True
        fmeRiskCover.Top = fmeRurup.Top
        MainForm.ShowProductsHeaderMenuItem(False)
    End Sub

    ''' <summary>
    ''' Produces the same layout and header-menu change as Configuration_SKV_Nil_Commission.
    ''' </summary>
    Private Sub Configuration_SKV_High_Volume()

        SetAllButtonsVisiblity(False)

        cmdSKV.Visible = True
        fmeRiskCover.Height = fmeRurup.Height
        fmeRiskCover.Visible = True
        fmeRiskCover.Top = fmeRurup.Top
        MainForm.ShowProductsHeaderMenuItem(False)
    End Sub

    ''' <summary>
    ''' Maximizes the form first and then applies captions and layout. This handler is the only
    ''' caller of InitProductControlMenu in this class.
    ''' </summary>
    Private Sub FrmProductSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        InitProductControlMenu()

    End Sub

    ''' <summary>
    ''' Each product handler passes its calculator type and 0 to MainForm.ShowQuote.
    ''' </summary>
    Private Sub cmdGNR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGNR.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GNR, 0)
    End Sub
    Private Sub cmdGNB_DV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGNB_DV.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GNB_DV, 0)
    End Sub
    Private Sub cmdGNB_Ukasse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdGNB_Ukasse.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GNB_UKasse, 0)
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to cmdGNB_PZ and opens the GNB_Pensionszusage
    ''' calculator.
    ''' </summary>
    Private Sub cmdGNB_DU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGNB_PZ.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GNB_Pensionszusage, 0)
    End Sub
    Private Sub cmdGNP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGNP.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GNP, 0)
    End Sub
    Private Sub cmdFKP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFKP.Click
        ' The enum path is spelled with different casing here, but VB resolves names
        ' case-insensitively, so it refers to the same enum.
        MainForm.ShowQuote(QuariNia.Enums.calculator_Types.FKP, 0)
    End Sub
    Private Sub cmdGIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGIR.Click
        MainForm.ShowQuote(QuariNia.Enums.calculator_types.GIR, 0)
    End Sub
    Private Sub cmdSKV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSKV.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.SKV, 0)
    End Sub
    Private Sub cmdGFV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGFV.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GFV, 0)
    End Sub
    Private Sub cmdRLO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRLO.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.RLO, 0)
    End Sub
    Private Sub cmdRLK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRLK.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.RLK, 0)
    End Sub
    Private Sub cmdBUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBUS.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.BUS, 0)
    End Sub
    Private Sub cmdGFP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGFP.Click
        MainForm.ShowQuote(QuariNia.Enums.Calculator_Types.GFP, 0)
    End Sub

    ''' <summary>
    ''' This property is never assigned in this class. It is dereferenced on every product click and
    ''' during load in the SKV_NC and SKV_HV modes.
    ''' </summary>
    Public Property MainForm As MDIMain

    ''' <summary>
    ''' Wired to cmdInfoRLS, this handler opens the RLSOptions rich-text info in an extra-large
    ''' dialog and does not use MainForm.
    ''' </summary>
    Private Sub cmdInfoResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfoRLS.Click
        ShowInfo(RTF.RichTextFileNames.RLSOptions, modEnums.InfoDialogSize.Extra_Large)
    End Sub
End Class
