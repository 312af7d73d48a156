Partial Class MDIMain
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuoteNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuoteOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuoteClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuoteSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuoteSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuotePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuotePrintSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDash1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuQuoteExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultsQuickResult = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultsPreviewQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultsCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPDFFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmAnnahmerichtlinien = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualGRP_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualGENBasicPlus_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualGENBusiness_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualGENPrivate_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualSKV_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualRLS_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmUnderwritingManualBU_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAnnahmerichtlinienGFV_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAnnahmerichtlinienGFP_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemein_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAllgemeinSub_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmAntrage = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAntragSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GENERATIONBasicPlusGNRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GENERATIONBusinessGNBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlexliberKapitalplanFKPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GARANTIEINVESTMENTRENTEGIRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchwereKrankheitenVorsorgeSKVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeypersonAbsicherungSKVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerufsunfähigkeitsschutzBUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmAntragSub_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PremiumGrundfähigkeitsschutzGFPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlights_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmHighlightsSub_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmWeitere = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmWeitereSub_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmRisikoprufung = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmRisikoprufungSub_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenArzlicheSub_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmRisikoprufungSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmFragebogenBerufSub_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmRisikoprufungSub_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.itmGallenblasenGallenwegerkrankungen = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_21 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_22 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_23 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_24 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_25 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_26 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_28 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_31 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_32 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_33 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_34 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_35 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_36 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_37 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_38 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_39 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_40 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_41 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmMedizinischeFragebogenSub_42 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogen_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._itmSportfragebogenSub_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionVP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionNP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionDP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionHP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionKP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionVP78 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionDPLAP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionLAP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionLAP5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrailerDash = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBrokerCommissionKBP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrailerDash1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBrokerCommissionSAB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBrokerCommissionGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsDash1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSettingsEditBroker = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsDeleteBroker = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsChangeBroker = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsDash2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSettingsEditClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsDeleteClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProductsHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGRPBasis = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGNR = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGRPbAV = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGNBUkasse = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGNBDZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGNBDV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGRPPrivat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGNP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFKP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGIR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSKV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRLK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBUS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGFV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSKS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGFP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceMenu1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GarantieschieberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceMenu2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceMenu3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZielmarktToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeeignetheitsprüfungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FondsinformationenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactsheetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GENERATIONBasicPlusGNRToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlexliberKapitalplanFKPToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktuelleFENTATIAFondsinformationenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GesprächsunterlageFENTATIAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLANSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgCompanyLogos = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip()
        Me.cmdNewPolicy = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdOpenPolicy = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSavePolicy = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrintQuote = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCalculateQuote = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdClientDetails = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdBrokerDetails = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExitApplication = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdTransferToOnline = New System.Windows.Forms.ToolStripButton()
        Me.TSSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUpdateFundDocs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblBusyGif = New System.Windows.Forms.ToolStripLabel()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me._StatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog()
        Me.lblProduktAuswahl = New System.Windows.Forms.Label()
        Me.txtFrame = New System.Windows.Forms.TextBox()
        Me.lblProductSelected = New System.Windows.Forms.Label()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.MainMenu1.SuspendLayout()
        Me.Toolbar1.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQuote, Me.mnuResults, Me.mnuPDFFiles, Me.mnuSettings, Me.mnuProductsHeader, Me.ServiceToolStripMenuItem, Me.FondsinformationenToolStripMenuItem, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(962, 24)
        Me.MainMenu1.TabIndex = 3
        '
        'mnuQuote
        '
        Me.mnuQuote.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQuoteNew, Me.mnuQuoteOpen, Me.mnuQuoteClose, Me.mnuQuoteSave, Me.mnuQuoteSaveAs, Me.mnuQuotePrint, Me.mnuQuotePrintSettings, Me.mnuFileDash1, Me.mnuQuoteExit})
        Me.mnuQuote.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuQuote.Name = "mnuQuote"
        Me.mnuQuote.Size = New System.Drawing.Size(73, 20)
        Me.mnuQuote.Text = "&Quote 410"
        '
        'mnuQuoteNew
        '
        Me.mnuQuoteNew.Enabled = False
        Me.mnuQuoteNew.Name = "mnuQuoteNew"
        Me.mnuQuoteNew.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuoteNew.Text = "&New... 411"
        '
        'mnuQuoteOpen
        '
        Me.mnuQuoteOpen.Name = "mnuQuoteOpen"
        Me.mnuQuoteOpen.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuoteOpen.Text = "&Open... 412"
        '
        'mnuQuoteClose
        '
        Me.mnuQuoteClose.Enabled = False
        Me.mnuQuoteClose.Name = "mnuQuoteClose"
        Me.mnuQuoteClose.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuoteClose.Text = "&Close... 418"
        '
        'mnuQuoteSave
        '
        Me.mnuQuoteSave.Enabled = False
        Me.mnuQuoteSave.Name = "mnuQuoteSave"
        Me.mnuQuoteSave.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuoteSave.Text = "&Save... 413"
        '
        'mnuQuoteSaveAs
        '
        Me.mnuQuoteSaveAs.Enabled = False
        Me.mnuQuoteSaveAs.Name = "mnuQuoteSaveAs"
        Me.mnuQuoteSaveAs.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuoteSaveAs.Text = "S&ave As... 414"
        '
        'mnuQuotePrint
        '
        Me.mnuQuotePrint.Enabled = False
        Me.mnuQuotePrint.Name = "mnuQuotePrint"
        Me.mnuQuotePrint.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuotePrint.Text = "&Print... 415"
        '
        'mnuQuotePrintSettings
        '
        Me.mnuQuotePrintSettings.Enabled = False
        Me.mnuQuotePrintSettings.Name = "mnuQuotePrintSettings"
        Me.mnuQuotePrintSettings.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuotePrintSettings.Text = "P&rint Settings... 416"
        '
        'mnuFileDash1
        '
        Me.mnuFileDash1.Name = "mnuFileDash1"
        Me.mnuFileDash1.Size = New System.Drawing.Size(171, 6)
        '
        'mnuQuoteExit
        '
        Me.mnuQuoteExit.Name = "mnuQuoteExit"
        Me.mnuQuoteExit.Size = New System.Drawing.Size(174, 22)
        Me.mnuQuoteExit.Text = "E&xit 417"
        '
        'mnuResults
        '
        Me.mnuResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultsQuickResult, Me.mnuResultsPreviewQuote, Me.mnuResultsCalculator})
        Me.mnuResults.Enabled = False
        Me.mnuResults.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuResults.Name = "mnuResults"
        Me.mnuResults.Size = New System.Drawing.Size(77, 20)
        Me.mnuResults.Text = "Results 420"
        '
        'mnuResultsQuickResult
        '
        Me.mnuResultsQuickResult.Name = "mnuResultsQuickResult"
        Me.mnuResultsQuickResult.Size = New System.Drawing.Size(181, 22)
        Me.mnuResultsQuickResult.Text = "Quick Result 421"
        '
        'mnuResultsPreviewQuote
        '
        Me.mnuResultsPreviewQuote.Enabled = False
        Me.mnuResultsPreviewQuote.Name = "mnuResultsPreviewQuote"
        Me.mnuResultsPreviewQuote.Size = New System.Drawing.Size(181, 22)
        Me.mnuResultsPreviewQuote.Text = "Preview Quote... 422"
        Me.mnuResultsPreviewQuote.Visible = False
        '
        'mnuResultsCalculator
        '
        Me.mnuResultsCalculator.Name = "mnuResultsCalculator"
        Me.mnuResultsCalculator.Size = New System.Drawing.Size(181, 22)
        Me.mnuResultsCalculator.Text = "Calculator... 423"
        '
        'mnuPDFFiles
        '
        Me.mnuPDFFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itmAnnahmerichtlinien, Me._itmAllgemein_0, Me.itmAntrage, Me._itmHighlights_0, Me.itmWeitere, Me.itmRisikoprufung})
        Me.mnuPDFFiles.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuPDFFiles.Name = "mnuPDFFiles"
        Me.mnuPDFFiles.Size = New System.Drawing.Size(87, 20)
        Me.mnuPDFFiles.Text = "PDF Files 444"
        '
        'itmAnnahmerichtlinien
        '
        Me.itmAnnahmerichtlinien.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmUnderwritingManualGRP_0, Me._itmUnderwritingManualGENBasicPlus_0, Me._itmUnderwritingManualGENBusiness_0, Me._itmUnderwritingManualGENPrivate_0, Me._itmUnderwritingManualSKV_0, Me._itmUnderwritingManualRLS_0, Me._itmUnderwritingManualBU_0, Me._itmAnnahmerichtlinienGFV_0, Me._itmAnnahmerichtlinienGFP_0})
        Me.itmAnnahmerichtlinien.Name = "itmAnnahmerichtlinien"
        Me.itmAnnahmerichtlinien.Size = New System.Drawing.Size(221, 22)
        Me.itmAnnahmerichtlinien.Text = "Annahmerichtlinien... 15695"
        '
        '_itmUnderwritingManualGRP_0
        '
        Me._itmUnderwritingManualGRP_0.Name = "_itmUnderwritingManualGRP_0"
        Me._itmUnderwritingManualGRP_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualGRP_0.Tag = "10653"
        Me._itmUnderwritingManualGRP_0.Text = "Garantierter Rentenplan... 15696"
        Me._itmUnderwritingManualGRP_0.Visible = False
        '
        '_itmUnderwritingManualGENBasicPlus_0
        '
        Me._itmUnderwritingManualGENBasicPlus_0.Name = "_itmUnderwritingManualGENBasicPlus_0"
        Me._itmUnderwritingManualGENBasicPlus_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualGENBasicPlus_0.Tag = "211"
        Me._itmUnderwritingManualGENBasicPlus_0.Text = "GENERATION Basic plus... 895"
        '
        '_itmUnderwritingManualGENBusiness_0
        '
        Me._itmUnderwritingManualGENBusiness_0.Name = "_itmUnderwritingManualGENBusiness_0"
        Me._itmUnderwritingManualGENBusiness_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualGENBusiness_0.Tag = "211"
        Me._itmUnderwritingManualGENBusiness_0.Text = "GENERATION Basic plus... 9619"
        '
        '_itmUnderwritingManualGENPrivate_0
        '
        Me._itmUnderwritingManualGENPrivate_0.Name = "_itmUnderwritingManualGENPrivate_0"
        Me._itmUnderwritingManualGENPrivate_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualGENPrivate_0.Tag = "211"
        Me._itmUnderwritingManualGENPrivate_0.Text = "GENERATION private plus... 9620"
        '
        '_itmUnderwritingManualSKV_0
        '
        Me._itmUnderwritingManualSKV_0.Name = "_itmUnderwritingManualSKV_0"
        Me._itmUnderwritingManualSKV_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualSKV_0.Tag = "49"
        Me._itmUnderwritingManualSKV_0.Text = "SKV... 866"
        '
        '_itmUnderwritingManualRLS_0
        '
        Me._itmUnderwritingManualRLS_0.Name = "_itmUnderwritingManualRLS_0"
        Me._itmUnderwritingManualRLS_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualRLS_0.Tag = "10939"
        Me._itmUnderwritingManualRLS_0.Text = "RISIKOLEBEN komfort und optimal"
        '
        '_itmUnderwritingManualBU_0
        '
        Me._itmUnderwritingManualBU_0.Name = "_itmUnderwritingManualBU_0"
        Me._itmUnderwritingManualBU_0.Size = New System.Drawing.Size(257, 22)
        Me._itmUnderwritingManualBU_0.Tag = "10938"
        Me._itmUnderwritingManualBU_0.Text = "Berufsunfähigkeitsschutz"
        '
        '_itmAnnahmerichtlinienGFV_0
        '
        Me._itmAnnahmerichtlinienGFV_0.Name = "_itmAnnahmerichtlinienGFV_0"
        Me._itmAnnahmerichtlinienGFV_0.Size = New System.Drawing.Size(257, 22)
        Me._itmAnnahmerichtlinienGFV_0.Tag = "48"
        Me._itmAnnahmerichtlinienGFV_0.Text = "GFV... 963"
        '
        '_itmAnnahmerichtlinienGFP_0
        '
        Me._itmAnnahmerichtlinienGFP_0.Name = "_itmAnnahmerichtlinienGFP_0"
        Me._itmAnnahmerichtlinienGFP_0.Size = New System.Drawing.Size(257, 22)
        Me._itmAnnahmerichtlinienGFP_0.Tag = "11289"
        Me._itmAnnahmerichtlinienGFP_0.Text = "GFP... 9618"
        '
        '_itmAllgemein_0
        '
        Me._itmAllgemein_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmAllgemeinSub_1, Me._itmAllgemeinSub_2, Me._itmAllgemeinSub_3, Me._itmAllgemeinSub_4, Me._itmAllgemeinSub_5, Me._itmAllgemeinSub_6, Me._itmAllgemeinSub_7})
        Me._itmAllgemein_0.Name = "_itmAllgemein_0"
        Me._itmAllgemein_0.Size = New System.Drawing.Size(221, 22)
        Me._itmAllgemein_0.Text = "Fragebögen Allgemein"
        '
        '_itmAllgemeinSub_1
        '
        Me._itmAllgemeinSub_1.Name = "_itmAllgemeinSub_1"
        Me._itmAllgemeinSub_1.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_1.Tag = "39"
        Me._itmAllgemeinSub_1.Text = "Aufenthalt 738"
        '
        '_itmAllgemeinSub_2
        '
        Me._itmAllgemeinSub_2.Name = "_itmAllgemeinSub_2"
        Me._itmAllgemeinSub_2.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_2.Tag = "40"
        Me._itmAllgemeinSub_2.Text = "Auslandsaufenthalte 739"
        '
        '_itmAllgemeinSub_3
        '
        Me._itmAllgemeinSub_3.Name = "_itmAllgemeinSub_3"
        Me._itmAllgemeinSub_3.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_3.Tag = "11819"
        Me._itmAllgemeinSub_3.Text = "Ausländische Staatsangehörige (nur VN) "
        '
        '_itmAllgemeinSub_4
        '
        Me._itmAllgemeinSub_4.Name = "_itmAllgemeinSub_4"
        Me._itmAllgemeinSub_4.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_4.Tag = "50"
        Me._itmAllgemeinSub_4.Text = "Finanzielle Risikoprüfung 955"
        '
        '_itmAllgemeinSub_5
        '
        Me._itmAllgemeinSub_5.Name = "_itmAllgemeinSub_5"
        Me._itmAllgemeinSub_5.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_5.Tag = "11002"
        Me._itmAllgemeinSub_5.Text = "Finanzierung"
        Me._itmAllgemeinSub_5.Visible = False
        '
        '_itmAllgemeinSub_6
        '
        Me._itmAllgemeinSub_6.Name = "_itmAllgemeinSub_6"
        Me._itmAllgemeinSub_6.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_6.Tag = "10908"
        Me._itmAllgemeinSub_6.Text = "Keyman Geschäftdeckung"
        '
        '_itmAllgemeinSub_7
        '
        Me._itmAllgemeinSub_7.Name = "_itmAllgemeinSub_7"
        Me._itmAllgemeinSub_7.Size = New System.Drawing.Size(289, 22)
        Me._itmAllgemeinSub_7.Tag = "10978"
        Me._itmAllgemeinSub_7.Text = "Teilhaber / Geschäftspartner"
        Me._itmAllgemeinSub_7.Visible = False
        '
        'itmAntrage
        '
        Me.itmAntrage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmAntragSub_1, Me.GENERATIONBasicPlusGNRToolStripMenuItem, Me.GENERATIONBusinessGNBToolStripMenuItem, Me.GENERATIONPrivatePlusGNPToolStripMenuItem, Me.FlexliberKapitalplanFKPToolStripMenuItem, Me.GARANTIEINVESTMENTRENTEGIRToolStripMenuItem, Me.SchwereKrankheitenVorsorgeSKVToolStripMenuItem, Me.KeypersonAbsicherungSKVToolStripMenuItem, Me.BerufsunfähigkeitsschutzBUToolStripMenuItem, Me._itmAntragSub_12, Me.PremiumGrundfähigkeitsschutzGFPToolStripMenuItem})
        Me.itmAntrage.Name = "itmAntrage"
        Me.itmAntrage.Size = New System.Drawing.Size(221, 22)
        Me.itmAntrage.Text = "Antrage 745"
        '
        '_itmAntragSub_1
        '
        Me._itmAntragSub_1.Name = "_itmAntragSub_1"
        Me._itmAntragSub_1.Size = New System.Drawing.Size(279, 22)
        Me._itmAntragSub_1.Tag = "10590"
        Me._itmAntragSub_1.Text = "Garantierter Rentenplan (GRP)... 900"
        Me._itmAntragSub_1.Visible = False
        '
        'GENERATIONBasicPlusGNRToolStripMenuItem
        '
        Me.GENERATIONBasicPlusGNRToolStripMenuItem.Name = "GENERATIONBasicPlusGNRToolStripMenuItem"
        Me.GENERATIONBasicPlusGNRToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.GENERATIONBasicPlusGNRToolStripMenuItem.Tag = "WEB=/as-generation-basic-plus"
        Me.GENERATIONBasicPlusGNRToolStripMenuItem.Text = "GENERATION basic plus (GNR+)"
        '
        'GENERATIONBusinessGNBToolStripMenuItem
        '
        Me.GENERATIONBusinessGNBToolStripMenuItem.Name = "GENERATIONBusinessGNBToolStripMenuItem"
        Me.GENERATIONBusinessGNBToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.GENERATIONBusinessGNBToolStripMenuItem.Tag = "WEB=/as-generation-business"
        Me.GENERATIONBusinessGNBToolStripMenuItem.Text = "GENERATION business (GNB)"
        '
        'GENERATIONPrivatePlusGNPToolStripMenuItem
        '
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem.Name = "GENERATIONPrivatePlusGNPToolStripMenuItem"
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem.Tag = "WEB=/as-generation-private-plus"
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem.Text = "GENERATION private plus (GNP+)"
        '
        'FlexliberKapitalplanFKPToolStripMenuItem
        '
        Me.FlexliberKapitalplanFKPToolStripMenuItem.Name = "FlexliberKapitalplanFKPToolStripMenuItem"
        Me.FlexliberKapitalplanFKPToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.FlexliberKapitalplanFKPToolStripMenuItem.Tag = "WEB=/as-flexibler-kapitalplan"
        Me.FlexliberKapitalplanFKPToolStripMenuItem.Text = "Flexliber Kapitalplan (FKP)"
        '
        'GARANTIEINVESTMENTRENTEGIRToolStripMenuItem
        '
        Me.GARANTIEINVESTMENTRENTEGIRToolStripMenuItem.Name = "GARANTIEINVESTMENTRENTEGIRToolStripMenuItem"
        Me.GARANTIEINVESTMENTRENTEGIRToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.GARANTIEINVESTMENTRENTEGIRToolStripMenuItem.Tag = "WEB=/as-garantie-investment-rente"
        Me.GARANTIEINVESTMENTRENTEGIRToolStripMenuItem.Text = "GARANTIE INVESTMENT RENTE (GIR)"
        '
        'SchwereKrankheitenVorsorgeSKVToolStripMenuItem
        '
        Me.SchwereKrankheitenVorsorgeSKVToolStripMenuItem.Name = "SchwereKrankheitenVorsorgeSKVToolStripMenuItem"
        Me.SchwereKrankheitenVorsorgeSKVToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.SchwereKrankheitenVorsorgeSKVToolStripMenuItem.Tag = "WEB=/as-schwere-krankheiten-vorsorge"
        Me.SchwereKrankheitenVorsorgeSKVToolStripMenuItem.Text = "Schwere Krankheiten Vorsorge (SKV)"
        '
        'KeypersonAbsicherungSKVToolStripMenuItem
        '
        Me.KeypersonAbsicherungSKVToolStripMenuItem.Name = "KeypersonAbsicherungSKVToolStripMenuItem"
        Me.KeypersonAbsicherungSKVToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.KeypersonAbsicherungSKVToolStripMenuItem.Tag = "WEB=/as-schwere-krankheiten-vorsorge#2"
        Me.KeypersonAbsicherungSKVToolStripMenuItem.Text = "Keyperson-Absicherung (SKV)"
        '
        'BerufsunfähigkeitsschutzBUToolStripMenuItem
        '
        Me.BerufsunfähigkeitsschutzBUToolStripMenuItem.Name = "BerufsunfähigkeitsschutzBUToolStripMenuItem"
        Me.BerufsunfähigkeitsschutzBUToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.BerufsunfähigkeitsschutzBUToolStripMenuItem.Tag = "WEB=/as-berufsunfaehigkeitsschutz"
        Me.BerufsunfähigkeitsschutzBUToolStripMenuItem.Text = "Berufsunfähigkeitsschutz (BU)"
        '
        '_itmAntragSub_12
        '
        Me._itmAntragSub_12.Name = "_itmAntragSub_12"
        Me._itmAntragSub_12.Size = New System.Drawing.Size(279, 22)
        Me._itmAntragSub_12.Tag = "WEB=/as-grundfaehigkeitsversicherung"
        Me._itmAntragSub_12.Text = "Grundfähigkeitsversicherung (GFV) 937"
        '
        'PremiumGrundfähigkeitsschutzGFPToolStripMenuItem
        '
        Me.PremiumGrundfähigkeitsschutzGFPToolStripMenuItem.Name = "PremiumGrundfähigkeitsschutzGFPToolStripMenuItem"
        Me.PremiumGrundfähigkeitsschutzGFPToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.PremiumGrundfähigkeitsschutzGFPToolStripMenuItem.Tag = "WEB=/as-premium-grundfaehigkeitsschutz"
        Me.PremiumGrundfähigkeitsschutzGFPToolStripMenuItem.Text = "Premium Grundfähigkeitsschutz (GFP)"
        '
        '_itmHighlights_0
        '
        Me._itmHighlights_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmHighlightsSub_1, Me._itmHighlightsSub_2, Me._itmHighlightsSub_3, Me._itmHighlightsSub_4, Me._itmHighlightsSub_6, Me._itmHighlightsSub_7, Me._itmHighlightsSub_8, Me._itmHighlightsSub_9, Me._itmHighlightsSub_10, Me._itmHighlightsSub_11, Me._itmHighlightsSub_5})
        Me._itmHighlights_0.Name = "_itmHighlights_0"
        Me._itmHighlights_0.Size = New System.Drawing.Size(221, 22)
        Me._itmHighlights_0.Text = "Produkthighlights 951"
        '
        '_itmHighlightsSub_1
        '
        Me._itmHighlightsSub_1.Name = "_itmHighlightsSub_1"
        Me._itmHighlightsSub_1.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_1.Tag = "10615"
        Me._itmHighlightsSub_1.Text = "Garantierter Rentenplan (GRP)... 900"
        Me._itmHighlightsSub_1.Visible = False
        '
        '_itmHighlightsSub_2
        '
        Me._itmHighlightsSub_2.Name = "_itmHighlightsSub_2"
        Me._itmHighlightsSub_2.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_2.Tag = "674"
        Me._itmHighlightsSub_2.Text = "GENERATION basic (GNR) 904"
        '
        '_itmHighlightsSub_3
        '
        Me._itmHighlightsSub_3.Name = "_itmHighlightsSub_3"
        Me._itmHighlightsSub_3.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_3.Tag = "450"
        Me._itmHighlightsSub_3.Text = "GENERATION business (GNB) 901"
        '
        '_itmHighlightsSub_4
        '
        Me._itmHighlightsSub_4.Name = "_itmHighlightsSub_4"
        Me._itmHighlightsSub_4.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_4.Tag = "155"
        Me._itmHighlightsSub_4.Text = "GENERATION private (GNP) 902"
        '
        '_itmHighlightsSub_6
        '
        Me._itmHighlightsSub_6.Name = "_itmHighlightsSub_6"
        Me._itmHighlightsSub_6.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_6.Tag = "993"
        Me._itmHighlightsSub_6.Text = "FlexiblerKapitalplan (FKP) 964"
        '
        '_itmHighlightsSub_7
        '
        Me._itmHighlightsSub_7.Name = "_itmHighlightsSub_7"
        Me._itmHighlightsSub_7.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_7.Tag = "1827"
        Me._itmHighlightsSub_7.Text = "GIR 15689"
        '
        '_itmHighlightsSub_8
        '
        Me._itmHighlightsSub_8.Name = "_itmHighlightsSub_8"
        Me._itmHighlightsSub_8.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_8.Tag = "161"
        Me._itmHighlightsSub_8.Text = "Schwere Krankheiten Vorsorge (SKV) 940"
        '
        '_itmHighlightsSub_9
        '
        Me._itmHighlightsSub_9.Name = "_itmHighlightsSub_9"
        Me._itmHighlightsSub_9.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_9.Tag = "10950"
        Me._itmHighlightsSub_9.Text = "RISIKOLEBEN (RLV)"
        '
        '_itmHighlightsSub_10
        '
        Me._itmHighlightsSub_10.Name = "_itmHighlightsSub_10"
        Me._itmHighlightsSub_10.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_10.Tag = "10951"
        Me._itmHighlightsSub_10.Text = "Berufsunfähigkeitsschutz (BU)"
        '
        '_itmHighlightsSub_11
        '
        Me._itmHighlightsSub_11.Name = "_itmHighlightsSub_11"
        Me._itmHighlightsSub_11.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_11.Tag = "158"
        Me._itmHighlightsSub_11.Text = "Grundfähigkeitesversicherung (GFV) 937"
        '
        '_itmHighlightsSub_5
        '
        Me._itmHighlightsSub_5.Name = "_itmHighlightsSub_5"
        Me._itmHighlightsSub_5.Size = New System.Drawing.Size(297, 22)
        Me._itmHighlightsSub_5.Tag = "10935"
        Me._itmHighlightsSub_5.Text = "Premium Grundfähigkeitsschutz (GFP) 942"
        '
        'itmWeitere
        '
        Me.itmWeitere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmWeitereSub_0})
        Me.itmWeitere.Name = "itmWeitere"
        Me.itmWeitere.Size = New System.Drawing.Size(221, 22)
        Me.itmWeitere.Text = "Weitere Formulare 750"
        '
        '_itmWeitereSub_0
        '
        Me._itmWeitereSub_0.Name = "_itmWeitereSub_0"
        Me._itmWeitereSub_0.Size = New System.Drawing.Size(192, 22)
        Me._itmWeitereSub_0.Tag = "45"
        Me._itmWeitereSub_0.Text = "Weitere Formulare 750"
        '
        'itmRisikoprufung
        '
        Me.itmRisikoprufung.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmRisikoprufungSub_0, Me._itmRisikoprufungSub_1, Me._itmRisikoprufungSub_2, Me._itmSportfragebogen_3})
        Me.itmRisikoprufung.Name = "itmRisikoprufung"
        Me.itmRisikoprufung.Size = New System.Drawing.Size(221, 22)
        Me.itmRisikoprufung.Text = "Risikoprufung 956"
        '
        '_itmRisikoprufungSub_0
        '
        Me._itmRisikoprufungSub_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmFragebogenArzlicheSub_0, Me._itmFragebogenArzlicheSub_1, Me._itmFragebogenArzlicheSub_2, Me._itmFragebogenArzlicheSub_3, Me._itmFragebogenArzlicheSub_4, Me._itmFragebogenArzlicheSub_5, Me._itmFragebogenArzlicheSub_6})
        Me._itmRisikoprufungSub_0.Name = "_itmRisikoprufungSub_0"
        Me._itmRisikoprufungSub_0.Size = New System.Drawing.Size(294, 22)
        Me._itmRisikoprufungSub_0.Text = "Fragebogen Arzliche Untersuchungen 754"
        '
        '_itmFragebogenArzlicheSub_0
        '
        Me._itmFragebogenArzlicheSub_0.Name = "_itmFragebogenArzlicheSub_0"
        Me._itmFragebogenArzlicheSub_0.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_0.Tag = "1000"
        Me._itmFragebogenArzlicheSub_0.Text = "Ärztliche Untersuchung"
        '
        '_itmFragebogenArzlicheSub_1
        '
        Me._itmFragebogenArzlicheSub_1.Name = "_itmFragebogenArzlicheSub_1"
        Me._itmFragebogenArzlicheSub_1.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_1.Tag = "935"
        Me._itmFragebogenArzlicheSub_1.Text = "Elektrokardiographische Untersuchung (EKG)"
        '
        '_itmFragebogenArzlicheSub_2
        '
        Me._itmFragebogenArzlicheSub_2.Name = "_itmFragebogenArzlicheSub_2"
        Me._itmFragebogenArzlicheSub_2.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_2.Tag = ""
        Me._itmFragebogenArzlicheSub_2.Text = "HIV - Antikörpertest (Ergänzungsbogen) "
        '
        '_itmFragebogenArzlicheSub_3
        '
        Me._itmFragebogenArzlicheSub_3.Name = "_itmFragebogenArzlicheSub_3"
        Me._itmFragebogenArzlicheSub_3.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_3.Tag = "181"
        Me._itmFragebogenArzlicheSub_3.Text = "Laboruntersuchung (Ergänzungsbogen) "
        '
        '_itmFragebogenArzlicheSub_4
        '
        Me._itmFragebogenArzlicheSub_4.Name = "_itmFragebogenArzlicheSub_4"
        Me._itmFragebogenArzlicheSub_4.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_4.Tag = ""
        Me._itmFragebogenArzlicheSub_4.Text = "Laboruntersuchung / HIV - Antikörpertest (Ergänzungsbogen)"
        '
        '_itmFragebogenArzlicheSub_5
        '
        Me._itmFragebogenArzlicheSub_5.Name = "_itmFragebogenArzlicheSub_5"
        Me._itmFragebogenArzlicheSub_5.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_5.Tag = ""
        Me._itmFragebogenArzlicheSub_5.Text = "Laboruntersuchung / HIV - Antikörpertest / Elektrokardiographische Untersuchung (E" & _
    "rgänzungsbogen) "
        '
        '_itmFragebogenArzlicheSub_6
        '
        Me._itmFragebogenArzlicheSub_6.Name = "_itmFragebogenArzlicheSub_6"
        Me._itmFragebogenArzlicheSub_6.Size = New System.Drawing.Size(619, 22)
        Me._itmFragebogenArzlicheSub_6.Tag = "182"
        Me._itmFragebogenArzlicheSub_6.Text = "Übersicht ärztliche Untersuchungen 962"
        '
        '_itmRisikoprufungSub_1
        '
        Me._itmRisikoprufungSub_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmFragebogenBerufSub_1, Me._itmFragebogenBerufSub_3, Me._itmFragebogenBerufSub_4, Me._itmFragebogenBerufSub_5, Me._itmFragebogenBerufSub_6, Me._itmFragebogenBerufSub_8, Me._itmFragebogenBerufSub_11, Me._itmFragebogenBerufSub_13, Me._itmFragebogenBerufSub_15, Me._itmFragebogenBerufSub_17, Me._itmFragebogenBerufSub_18, Me._itmFragebogenBerufSub_19})
        Me._itmRisikoprufungSub_1.Name = "_itmRisikoprufungSub_1"
        Me._itmRisikoprufungSub_1.Size = New System.Drawing.Size(294, 22)
        Me._itmRisikoprufungSub_1.Tag = ""
        Me._itmRisikoprufungSub_1.Text = "Fragebogen Beruf 755"
        '
        '_itmFragebogenBerufSub_1
        '
        Me._itmFragebogenBerufSub_1.Name = "_itmFragebogenBerufSub_1"
        Me._itmFragebogenBerufSub_1.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_1.Tag = "59"
        Me._itmFragebogenBerufSub_1.Text = "Beruf"
        '
        '_itmFragebogenBerufSub_3
        '
        Me._itmFragebogenBerufSub_3.Name = "_itmFragebogenBerufSub_3"
        Me._itmFragebogenBerufSub_3.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_3.Tag = "60"
        Me._itmFragebogenBerufSub_3.Text = "Bundeswehr 765"
        '
        '_itmFragebogenBerufSub_4
        '
        Me._itmFragebogenBerufSub_4.Name = "_itmFragebogenBerufSub_4"
        Me._itmFragebogenBerufSub_4.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_4.Tag = "10981"
        Me._itmFragebogenBerufSub_4.Text = "Chemie"
        '
        '_itmFragebogenBerufSub_5
        '
        Me._itmFragebogenBerufSub_5.Name = "_itmFragebogenBerufSub_5"
        Me._itmFragebogenBerufSub_5.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_5.Tag = "61"
        Me._itmFragebogenBerufSub_5.Text = "Nichterwerbstätigkeit"
        '
        '_itmFragebogenBerufSub_6
        '
        Me._itmFragebogenBerufSub_6.Name = "_itmFragebogenBerufSub_6"
        Me._itmFragebogenBerufSub_6.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_6.Tag = "10982"
        Me._itmFragebogenBerufSub_6.Text = "Designer"
        Me._itmFragebogenBerufSub_6.Visible = False
        '
        '_itmFragebogenBerufSub_8
        '
        Me._itmFragebogenBerufSub_8.Name = "_itmFragebogenBerufSub_8"
        Me._itmFragebogenBerufSub_8.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_8.Tag = "62"
        Me._itmFragebogenBerufSub_8.Text = "Feuerwehr 767"
        '
        '_itmFragebogenBerufSub_11
        '
        Me._itmFragebogenBerufSub_11.Name = "_itmFragebogenBerufSub_11"
        Me._itmFragebogenBerufSub_11.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_11.Tag = "63"
        Me._itmFragebogenBerufSub_11.Text = "Sprengrisiko 768"
        '
        '_itmFragebogenBerufSub_13
        '
        Me._itmFragebogenBerufSub_13.Name = "_itmFragebogenBerufSub_13"
        Me._itmFragebogenBerufSub_13.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_13.Tag = "64"
        Me._itmFragebogenBerufSub_13.Text = "Strahlenrisiko 769"
        '
        '_itmFragebogenBerufSub_15
        '
        Me._itmFragebogenBerufSub_15.Name = "_itmFragebogenBerufSub_15"
        Me._itmFragebogenBerufSub_15.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_15.Tag = "11003"
        Me._itmFragebogenBerufSub_15.Text = "Berufstaucher"
        '
        '_itmFragebogenBerufSub_17
        '
        Me._itmFragebogenBerufSub_17.Name = "_itmFragebogenBerufSub_17"
        Me._itmFragebogenBerufSub_17.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_17.Tag = "11090"
        Me._itmFragebogenBerufSub_17.Text = "Berufsflugrisiko Zivilflug"
        '
        '_itmFragebogenBerufSub_18
        '
        Me._itmFragebogenBerufSub_18.Name = "_itmFragebogenBerufSub_18"
        Me._itmFragebogenBerufSub_18.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_18.Tag = "11089"
        Me._itmFragebogenBerufSub_18.Text = "Berufsflugrisiko Militärflug"
        '
        '_itmFragebogenBerufSub_19
        '
        Me._itmFragebogenBerufSub_19.Name = "_itmFragebogenBerufSub_19"
        Me._itmFragebogenBerufSub_19.Size = New System.Drawing.Size(230, 22)
        Me._itmFragebogenBerufSub_19.Tag = "65"
        Me._itmFragebogenBerufSub_19.Text = "Wach- und Sicherheitsberufe "
        '
        '_itmRisikoprufungSub_2
        '
        Me._itmRisikoprufungSub_2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmMedizinischeFragebogenSub_1, Me._itmMedizinischeFragebogenSub_2, Me._itmMedizinischeFragebogenSub_3, Me._itmMedizinischeFragebogenSub_4, Me._itmMedizinischeFragebogenSub_5, Me._itmMedizinischeFragebogenSub_6, Me._itmMedizinischeFragebogenSub_7, Me.itmGallenblasenGallenwegerkrankungen, Me._itmMedizinischeFragebogenSub_10, Me._itmMedizinischeFragebogenSub_11, Me._itmMedizinischeFragebogenSub_12, Me._itmMedizinischeFragebogenSub_13, Me._itmMedizinischeFragebogenSub_14, Me._itmMedizinischeFragebogenSub_16, Me._itmMedizinischeFragebogenSub_17, Me._itmMedizinischeFragebogenSub_18, Me._itmMedizinischeFragebogenSub_19, Me._itmMedizinischeFragebogenSub_21, Me._itmMedizinischeFragebogenSub_22, Me._itmMedizinischeFragebogenSub_23, Me._itmMedizinischeFragebogenSub_24, Me._itmMedizinischeFragebogenSub_25, Me._itmMedizinischeFragebogenSub_26, Me._itmMedizinischeFragebogenSub_28, Me._itmMedizinischeFragebogenSub_30, Me._itmMedizinischeFragebogenSub_31, Me._itmMedizinischeFragebogenSub_32, Me._itmMedizinischeFragebogenSub_33, Me._itmMedizinischeFragebogenSub_34, Me._itmMedizinischeFragebogenSub_35, Me._itmMedizinischeFragebogenSub_36, Me._itmMedizinischeFragebogenSub_37, Me._itmMedizinischeFragebogenSub_38, Me._itmMedizinischeFragebogenSub_39, Me._itmMedizinischeFragebogenSub_40, Me._itmMedizinischeFragebogenSub_41, Me._itmMedizinischeFragebogenSub_42})
        Me._itmRisikoprufungSub_2.Name = "_itmRisikoprufungSub_2"
        Me._itmRisikoprufungSub_2.Size = New System.Drawing.Size(294, 22)
        Me._itmRisikoprufungSub_2.Text = "Fragebögen Einzelerkrankung"
        '
        '_itmMedizinischeFragebogenSub_1
        '
        Me._itmMedizinischeFragebogenSub_1.Name = "_itmMedizinischeFragebogenSub_1"
        Me._itmMedizinischeFragebogenSub_1.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_1.Tag = "67"
        Me._itmMedizinischeFragebogenSub_1.Text = "Allergische Erkrankungen"
        '
        '_itmMedizinischeFragebogenSub_2
        '
        Me._itmMedizinischeFragebogenSub_2.Name = "_itmMedizinischeFragebogenSub_2"
        Me._itmMedizinischeFragebogenSub_2.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_2.Tag = "68"
        Me._itmMedizinischeFragebogenSub_2.Text = "Asthma Bronchiale 773"
        '
        '_itmMedizinischeFragebogenSub_3
        '
        Me._itmMedizinischeFragebogenSub_3.Name = "_itmMedizinischeFragebogenSub_3"
        Me._itmMedizinischeFragebogenSub_3.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_3.Tag = "69"
        Me._itmMedizinischeFragebogenSub_3.Text = "Atmungsorgane 774"
        '
        '_itmMedizinischeFragebogenSub_4
        '
        Me._itmMedizinischeFragebogenSub_4.Name = "_itmMedizinischeFragebogenSub_4"
        Me._itmMedizinischeFragebogenSub_4.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_4.Tag = "70"
        Me._itmMedizinischeFragebogenSub_4.Text = "Augenerkrankungen 775"
        '
        '_itmMedizinischeFragebogenSub_5
        '
        Me._itmMedizinischeFragebogenSub_5.Name = "_itmMedizinischeFragebogenSub_5"
        Me._itmMedizinischeFragebogenSub_5.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_5.Tag = "71"
        Me._itmMedizinischeFragebogenSub_5.Text = "Blutdruck, Funktionelle Herz- und Kreislauferkrankungen"
        '
        '_itmMedizinischeFragebogenSub_6
        '
        Me._itmMedizinischeFragebogenSub_6.Name = "_itmMedizinischeFragebogenSub_6"
        Me._itmMedizinischeFragebogenSub_6.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_6.Tag = "10504"
        Me._itmMedizinischeFragebogenSub_6.Text = "Drogenkonsum 880"
        '
        '_itmMedizinischeFragebogenSub_7
        '
        Me._itmMedizinischeFragebogenSub_7.Name = "_itmMedizinischeFragebogenSub_7"
        Me._itmMedizinischeFragebogenSub_7.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_7.Tag = "72"
        Me._itmMedizinischeFragebogenSub_7.Text = "Epilepsie 777"
        '
        'itmGallenblasenGallenwegerkrankungen
        '
        Me.itmGallenblasenGallenwegerkrankungen.Name = "itmGallenblasenGallenwegerkrankungen"
        Me.itmGallenblasenGallenwegerkrankungen.Size = New System.Drawing.Size(373, 22)
        Me.itmGallenblasenGallenwegerkrankungen.Tag = "73"
        Me.itmGallenblasenGallenwegerkrankungen.Text = "Gallenblasen-/Gallenwegerkrankungen"
        '
        '_itmMedizinischeFragebogenSub_10
        '
        Me._itmMedizinischeFragebogenSub_10.Name = "_itmMedizinischeFragebogenSub_10"
        Me._itmMedizinischeFragebogenSub_10.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_10.Tag = "74"
        Me._itmMedizinischeFragebogenSub_10.Text = "Bewegungsapparat "
        '
        '_itmMedizinischeFragebogenSub_11
        '
        Me._itmMedizinischeFragebogenSub_11.Name = "_itmMedizinischeFragebogenSub_11"
        Me._itmMedizinischeFragebogenSub_11.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_11.Tag = "175"
        Me._itmMedizinischeFragebogenSub_11.Text = "Gesundheitserklärung 793"
        '
        '_itmMedizinischeFragebogenSub_12
        '
        Me._itmMedizinischeFragebogenSub_12.Enabled = False
        Me._itmMedizinischeFragebogenSub_12.Name = "_itmMedizinischeFragebogenSub_12"
        Me._itmMedizinischeFragebogenSub_12.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_12.Tag = "998"
        Me._itmMedizinischeFragebogenSub_12.Text = "GesundheitserklärungKinderXRP 967"
        Me._itmMedizinischeFragebogenSub_12.Visible = False
        '
        '_itmMedizinischeFragebogenSub_13
        '
        Me._itmMedizinischeFragebogenSub_13.Name = "_itmMedizinischeFragebogenSub_13"
        Me._itmMedizinischeFragebogenSub_13.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_13.Tag = "75"
        Me._itmMedizinischeFragebogenSub_13.Text = "Gicht/Harnsäureerhöhung"
        '
        '_itmMedizinischeFragebogenSub_14
        '
        Me._itmMedizinischeFragebogenSub_14.Name = "_itmMedizinischeFragebogenSub_14"
        Me._itmMedizinischeFragebogenSub_14.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_14.Tag = "76"
        Me._itmMedizinischeFragebogenSub_14.Text = "Hauterkrankungen"
        '
        '_itmMedizinischeFragebogenSub_16
        '
        Me._itmMedizinischeFragebogenSub_16.Enabled = False
        Me._itmMedizinischeFragebogenSub_16.Name = "_itmMedizinischeFragebogenSub_16"
        Me._itmMedizinischeFragebogenSub_16.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_16.Tag = "179"
        Me._itmMedizinischeFragebogenSub_16.Text = "Herzerkrankungen 882"
        Me._itmMedizinischeFragebogenSub_16.Visible = False
        '
        '_itmMedizinischeFragebogenSub_17
        '
        Me._itmMedizinischeFragebogenSub_17.Name = "_itmMedizinischeFragebogenSub_17"
        Me._itmMedizinischeFragebogenSub_17.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_17.Tag = "10995"
        Me._itmMedizinischeFragebogenSub_17.Text = "Hörsturz/Tinnitus"
        '
        '_itmMedizinischeFragebogenSub_18
        '
        Me._itmMedizinischeFragebogenSub_18.Name = "_itmMedizinischeFragebogenSub_18"
        Me._itmMedizinischeFragebogenSub_18.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_18.Tag = "10996"
        Me._itmMedizinischeFragebogenSub_18.Text = "Immunerkrankungen"
        Me._itmMedizinischeFragebogenSub_18.Visible = False
        '
        '_itmMedizinischeFragebogenSub_19
        '
        Me._itmMedizinischeFragebogenSub_19.Name = "_itmMedizinischeFragebogenSub_19"
        Me._itmMedizinischeFragebogenSub_19.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_19.Tag = "81"
        Me._itmMedizinischeFragebogenSub_19.Text = "Krampfadern- Venenerkrankungen 954"
        '
        '_itmMedizinischeFragebogenSub_21
        '
        Me._itmMedizinischeFragebogenSub_21.Name = "_itmMedizinischeFragebogenSub_21"
        Me._itmMedizinischeFragebogenSub_21.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_21.Tag = "84"
        Me._itmMedizinischeFragebogenSub_21.Text = "Magen-, Darm- und Speiseröhrenerkrankungen"
        '
        '_itmMedizinischeFragebogenSub_22
        '
        Me._itmMedizinischeFragebogenSub_22.Name = "_itmMedizinischeFragebogenSub_22"
        Me._itmMedizinischeFragebogenSub_22.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_22.Tag = "180"
        Me._itmMedizinischeFragebogenSub_22.Text = "Kopfschmerzen"
        '
        '_itmMedizinischeFragebogenSub_23
        '
        Me._itmMedizinischeFragebogenSub_23.Name = "_itmMedizinischeFragebogenSub_23"
        Me._itmMedizinischeFragebogenSub_23.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_23.Tag = "85"
        Me._itmMedizinischeFragebogenSub_23.Text = "Muttermale"
        '
        '_itmMedizinischeFragebogenSub_24
        '
        Me._itmMedizinischeFragebogenSub_24.Name = "_itmMedizinischeFragebogenSub_24"
        Me._itmMedizinischeFragebogenSub_24.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_24.Tag = "10997"
        Me._itmMedizinischeFragebogenSub_24.Text = "Neurologische Erkrankungen"
        '
        '_itmMedizinischeFragebogenSub_25
        '
        Me._itmMedizinischeFragebogenSub_25.Name = "_itmMedizinischeFragebogenSub_25"
        Me._itmMedizinischeFragebogenSub_25.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_25.Tag = "86"
        Me._itmMedizinischeFragebogenSub_25.Text = "Nieren-, Blasen- und Harnwegserkrankungen"
        '
        '_itmMedizinischeFragebogenSub_26
        '
        Me._itmMedizinischeFragebogenSub_26.Name = "_itmMedizinischeFragebogenSub_26"
        Me._itmMedizinischeFragebogenSub_26.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_26.Tag = "87"
        Me._itmMedizinischeFragebogenSub_26.Text = "Nierensteine 789"
        '
        '_itmMedizinischeFragebogenSub_28
        '
        Me._itmMedizinischeFragebogenSub_28.Name = "_itmMedizinischeFragebogenSub_28"
        Me._itmMedizinischeFragebogenSub_28.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_28.Tag = "88"
        Me._itmMedizinischeFragebogenSub_28.Text = "Ohrenerkrankungen"
        '
        '_itmMedizinischeFragebogenSub_30
        '
        Me._itmMedizinischeFragebogenSub_30.Name = "_itmMedizinischeFragebogenSub_30"
        Me._itmMedizinischeFragebogenSub_30.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_30.Tag = "90"
        Me._itmMedizinischeFragebogenSub_30.Text = "Psychische/psychosomatische Erkrankungen"
        '
        '_itmMedizinischeFragebogenSub_31
        '
        Me._itmMedizinischeFragebogenSub_31.Name = "_itmMedizinischeFragebogenSub_31"
        Me._itmMedizinischeFragebogenSub_31.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_31.Tag = "91"
        Me._itmMedizinischeFragebogenSub_31.Text = "Rheumatische Erkrankungen 778"
        '
        '_itmMedizinischeFragebogenSub_32
        '
        Me._itmMedizinischeFragebogenSub_32.Name = "_itmMedizinischeFragebogenSub_32"
        Me._itmMedizinischeFragebogenSub_32.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_32.Tag = "11000"
        Me._itmMedizinischeFragebogenSub_32.Text = "Rückenprobleme"
        Me._itmMedizinischeFragebogenSub_32.Visible = False
        '
        '_itmMedizinischeFragebogenSub_33
        '
        Me._itmMedizinischeFragebogenSub_33.Name = "_itmMedizinischeFragebogenSub_33"
        Me._itmMedizinischeFragebogenSub_33.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_33.Tag = "92"
        Me._itmMedizinischeFragebogenSub_33.Text = "Schilddrüsenerkrankungen"
        '
        '_itmMedizinischeFragebogenSub_34
        '
        Me._itmMedizinischeFragebogenSub_34.Enabled = False
        Me._itmMedizinischeFragebogenSub_34.Name = "_itmMedizinischeFragebogenSub_34"
        Me._itmMedizinischeFragebogenSub_34.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_34.Tag = "93"
        Me._itmMedizinischeFragebogenSub_34.Text = "Schwangerschaft 796"
        Me._itmMedizinischeFragebogenSub_34.Visible = False
        '
        '_itmMedizinischeFragebogenSub_35
        '
        Me._itmMedizinischeFragebogenSub_35.Name = "_itmMedizinischeFragebogenSub_35"
        Me._itmMedizinischeFragebogenSub_35.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_35.Tag = "94"
        Me._itmMedizinischeFragebogenSub_35.Text = "Selbstauskunft 835"
        '
        '_itmMedizinischeFragebogenSub_36
        '
        Me._itmMedizinischeFragebogenSub_36.Name = "_itmMedizinischeFragebogenSub_36"
        Me._itmMedizinischeFragebogenSub_36.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_36.Tag = "95"
        Me._itmMedizinischeFragebogenSub_36.Text = "Tumore/Geschwülste"
        '
        '_itmMedizinischeFragebogenSub_37
        '
        Me._itmMedizinischeFragebogenSub_37.Name = "_itmMedizinischeFragebogenSub_37"
        Me._itmMedizinischeFragebogenSub_37.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_37.Tag = "11001"
        Me._itmMedizinischeFragebogenSub_37.Text = "Tumore (gutartige Geschwulste)"
        Me._itmMedizinischeFragebogenSub_37.Visible = False
        '
        '_itmMedizinischeFragebogenSub_38
        '
        Me._itmMedizinischeFragebogenSub_38.Name = "_itmMedizinischeFragebogenSub_38"
        Me._itmMedizinischeFragebogenSub_38.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_38.Tag = "96"
        Me._itmMedizinischeFragebogenSub_38.Text = "Untergewicht 798"
        '
        '_itmMedizinischeFragebogenSub_39
        '
        Me._itmMedizinischeFragebogenSub_39.Name = "_itmMedizinischeFragebogenSub_39"
        Me._itmMedizinischeFragebogenSub_39.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_39.Tag = "97"
        Me._itmMedizinischeFragebogenSub_39.Text = "Unterleibserkrankungen 799"
        '
        '_itmMedizinischeFragebogenSub_40
        '
        Me._itmMedizinischeFragebogenSub_40.Name = "_itmMedizinischeFragebogenSub_40"
        Me._itmMedizinischeFragebogenSub_40.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_40.Tag = "98"
        Me._itmMedizinischeFragebogenSub_40.Text = "Verletzungen/Unfälle"
        '
        '_itmMedizinischeFragebogenSub_41
        '
        Me._itmMedizinischeFragebogenSub_41.Name = "_itmMedizinischeFragebogenSub_41"
        Me._itmMedizinischeFragebogenSub_41.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_41.Tag = "99"
        Me._itmMedizinischeFragebogenSub_41.Text = "Wirbelsäulenerkrankungen "
        '
        '_itmMedizinischeFragebogenSub_42
        '
        Me._itmMedizinischeFragebogenSub_42.Name = "_itmMedizinischeFragebogenSub_42"
        Me._itmMedizinischeFragebogenSub_42.Size = New System.Drawing.Size(373, 22)
        Me._itmMedizinischeFragebogenSub_42.Tag = "100"
        Me._itmMedizinischeFragebogenSub_42.Text = "Zuckerkrankheit/Diabetes "
        '
        '_itmSportfragebogen_3
        '
        Me._itmSportfragebogen_3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itmSportfragebogenSub_0, Me._itmSportfragebogenSub_1, Me._itmSportfragebogenSub_2, Me._itmSportfragebogenSub_3, Me._itmSportfragebogenSub_4, Me._itmSportfragebogenSub_5, Me._itmSportfragebogenSub_6, Me._itmSportfragebogenSub_8, Me._itmSportfragebogenSub_9, Me._itmSportfragebogenSub_11, Me._itmSportfragebogenSub_13})
        Me._itmSportfragebogen_3.Name = "_itmSportfragebogen_3"
        Me._itmSportfragebogen_3.Size = New System.Drawing.Size(294, 22)
        Me._itmSportfragebogen_3.Text = "Fragebögen Sport"
        '
        '_itmSportfragebogenSub_0
        '
        Me._itmSportfragebogenSub_0.Name = "_itmSportfragebogenSub_0"
        Me._itmSportfragebogenSub_0.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_0.Tag = "10991"
        Me._itmSportfragebogenSub_0.Text = "Automobilsport"
        '
        '_itmSportfragebogenSub_1
        '
        Me._itmSportfragebogenSub_1.Name = "_itmSportfragebogenSub_1"
        Me._itmSportfragebogenSub_1.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_1.Tag = "101"
        Me._itmSportfragebogenSub_1.Text = "Bergsport 803"
        '
        '_itmSportfragebogenSub_2
        '
        Me._itmSportfragebogenSub_2.Name = "_itmSportfragebogenSub_2"
        Me._itmSportfragebogenSub_2.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_2.Tag = ""
        Me._itmSportfragebogenSub_2.Text = "Flugsport / Fallschirmspringen"
        '
        '_itmSportfragebogenSub_3
        '
        Me._itmSportfragebogenSub_3.Enabled = False
        Me._itmSportfragebogenSub_3.Name = "_itmSportfragebogenSub_3"
        Me._itmSportfragebogenSub_3.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_3.Tag = "103"
        Me._itmSportfragebogenSub_3.Text = "Höhlenforschung 851"
        Me._itmSportfragebogenSub_3.Visible = False
        '
        '_itmSportfragebogenSub_4
        '
        Me._itmSportfragebogenSub_4.Name = "_itmSportfragebogenSub_4"
        Me._itmSportfragebogenSub_4.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_4.Tag = "104"
        Me._itmSportfragebogenSub_4.Text = "Kampfsport 805"
        '
        '_itmSportfragebogenSub_5
        '
        Me._itmSportfragebogenSub_5.Name = "_itmSportfragebogenSub_5"
        Me._itmSportfragebogenSub_5.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_5.Tag = "10992"
        Me._itmSportfragebogenSub_5.Text = "Motorbootsport"
        '
        '_itmSportfragebogenSub_6
        '
        Me._itmSportfragebogenSub_6.Name = "_itmSportfragebogenSub_6"
        Me._itmSportfragebogenSub_6.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_6.Tag = "10993"
        Me._itmSportfragebogenSub_6.Text = "Motoradsport"
        '
        '_itmSportfragebogenSub_8
        '
        Me._itmSportfragebogenSub_8.Name = "_itmSportfragebogenSub_8"
        Me._itmSportfragebogenSub_8.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_8.Tag = "106"
        Me._itmSportfragebogenSub_8.Text = "Segelsport 807"
        '
        '_itmSportfragebogenSub_9
        '
        Me._itmSportfragebogenSub_9.Name = "_itmSportfragebogenSub_9"
        Me._itmSportfragebogenSub_9.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_9.Tag = "183"
        Me._itmSportfragebogenSub_9.Text = "Sport Hobby... 892"
        '
        '_itmSportfragebogenSub_11
        '
        Me._itmSportfragebogenSub_11.Name = "_itmSportfragebogenSub_11"
        Me._itmSportfragebogenSub_11.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_11.Tag = "11818"
        Me._itmSportfragebogenSub_11.Text = "Reitsport"
        '
        '_itmSportfragebogenSub_13
        '
        Me._itmSportfragebogenSub_13.Name = "_itmSportfragebogenSub_13"
        Me._itmSportfragebogenSub_13.Size = New System.Drawing.Size(235, 22)
        Me._itmSportfragebogenSub_13.Tag = "107"
        Me._itmSportfragebogenSub_13.Text = "Tauchen"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBrokerCommissionSettings, Me.mnuSettingsDash1, Me.mnuSettingsEditBroker, Me.mnuSettingsDeleteBroker, Me.mnuSettingsChangeBroker, Me.mnuSettingsDash2, Me.mnuSettingsEditClient, Me.mnuSettingsDeleteClient})
        Me.mnuSettings.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(82, 20)
        Me.mnuSettings.Text = "&Settings 430"
        '
        'mnuBrokerCommissionSettings
        '
        Me.mnuBrokerCommissionSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBrokerCommissionVP, Me.mnuBrokerCommissionNP, Me.mnuBrokerCommissionDP, Me.mnuBrokerCommissionHP, Me.mnuBrokerCommissionKP, Me.mnuBrokerCommissionVP78, Me.mnuBrokerCommissionDPLAP, Me.mnuBrokerCommissionLAP, Me.mnuBrokerCommissionLAP5, Me.mnuTrailerDash, Me.mnuBrokerCommissionKBP, Me.mnuTrailerDash1, Me.mnuBrokerCommissionSAB, Me.mnuBrokerCommissionGroup, Me.ToolStripSeparator1, Me.InformationToolStripMenuItem})
        Me.mnuBrokerCommissionSettings.Enabled = False
        Me.mnuBrokerCommissionSettings.Name = "mnuBrokerCommissionSettings"
        Me.mnuBrokerCommissionSettings.Size = New System.Drawing.Size(186, 22)
        Me.mnuBrokerCommissionSettings.Text = "Surrender Term... 870"
        '
        'mnuBrokerCommissionVP
        '
        Me.mnuBrokerCommissionVP.Name = "mnuBrokerCommissionVP"
        Me.mnuBrokerCommissionVP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionVP.Text = "VP"
        '
        'mnuBrokerCommissionNP
        '
        Me.mnuBrokerCommissionNP.Name = "mnuBrokerCommissionNP"
        Me.mnuBrokerCommissionNP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionNP.Text = "NP"
        '
        'mnuBrokerCommissionDP
        '
        Me.mnuBrokerCommissionDP.Name = "mnuBrokerCommissionDP"
        Me.mnuBrokerCommissionDP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionDP.Text = "DP"
        '
        'mnuBrokerCommissionHP
        '
        Me.mnuBrokerCommissionHP.Name = "mnuBrokerCommissionHP"
        Me.mnuBrokerCommissionHP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionHP.Text = "HP"
        '
        'mnuBrokerCommissionKP
        '
        Me.mnuBrokerCommissionKP.Name = "mnuBrokerCommissionKP"
        Me.mnuBrokerCommissionKP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionKP.Text = "KP"
        '
        'mnuBrokerCommissionVP78
        '
        Me.mnuBrokerCommissionVP78.Name = "mnuBrokerCommissionVP78"
        Me.mnuBrokerCommissionVP78.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionVP78.Text = "VP78"
        '
        'mnuBrokerCommissionDPLAP
        '
        Me.mnuBrokerCommissionDPLAP.Name = "mnuBrokerCommissionDPLAP"
        Me.mnuBrokerCommissionDPLAP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionDPLAP.Text = "DPLAP"
        '
        'mnuBrokerCommissionLAP
        '
        Me.mnuBrokerCommissionLAP.Name = "mnuBrokerCommissionLAP"
        Me.mnuBrokerCommissionLAP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionLAP.Text = "LAP"
        '
        'mnuBrokerCommissionLAP5
        '
        Me.mnuBrokerCommissionLAP5.Name = "mnuBrokerCommissionLAP5"
        Me.mnuBrokerCommissionLAP5.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionLAP5.Text = "LAP5"
        '
        'mnuTrailerDash
        '
        Me.mnuTrailerDash.Name = "mnuTrailerDash"
        Me.mnuTrailerDash.Size = New System.Drawing.Size(194, 6)
        '
        'mnuBrokerCommissionKBP
        '
        Me.mnuBrokerCommissionKBP.Name = "mnuBrokerCommissionKBP"
        Me.mnuBrokerCommissionKBP.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionKBP.Text = "With Trailer 973"
        '
        'mnuTrailerDash1
        '
        Me.mnuTrailerDash1.Name = "mnuTrailerDash1"
        Me.mnuTrailerDash1.Size = New System.Drawing.Size(194, 6)
        '
        'mnuBrokerCommissionSAB
        '
        Me.mnuBrokerCommissionSAB.Name = "mnuBrokerCommissionSAB"
        Me.mnuBrokerCommissionSAB.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionSAB.Text = "Bank ... 972"
        '
        'mnuBrokerCommissionGroup
        '
        Me.mnuBrokerCommissionGroup.Name = "mnuBrokerCommissionGroup"
        Me.mnuBrokerCommissionGroup.Size = New System.Drawing.Size(197, 22)
        Me.mnuBrokerCommissionGroup.Text = "Gruppentarif / DP"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        Me.InformationToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.InformationToolStripMenuItem.Text = "Mehr Informationen>>"
        '
        'mnuSettingsDash1
        '
        Me.mnuSettingsDash1.Name = "mnuSettingsDash1"
        Me.mnuSettingsDash1.Size = New System.Drawing.Size(183, 6)
        '
        'mnuSettingsEditBroker
        '
        Me.mnuSettingsEditBroker.Name = "mnuSettingsEditBroker"
        Me.mnuSettingsEditBroker.Size = New System.Drawing.Size(186, 22)
        Me.mnuSettingsEditBroker.Text = "&Edit Broker... 431"
        '
        'mnuSettingsDeleteBroker
        '
        Me.mnuSettingsDeleteBroker.Name = "mnuSettingsDeleteBroker"
        Me.mnuSettingsDeleteBroker.Size = New System.Drawing.Size(186, 22)
        Me.mnuSettingsDeleteBroker.Text = "&Delete Broker... 432"
        '
        'mnuSettingsChangeBroker
        '
        Me.mnuSettingsChangeBroker.Name = "mnuSettingsChangeBroker"
        Me.mnuSettingsChangeBroker.Size = New System.Drawing.Size(186, 22)
        Me.mnuSettingsChangeBroker.Text = "&Change Broker... 443"
        '
        'mnuSettingsDash2
        '
        Me.mnuSettingsDash2.Name = "mnuSettingsDash2"
        Me.mnuSettingsDash2.Size = New System.Drawing.Size(183, 6)
        '
        'mnuSettingsEditClient
        '
        Me.mnuSettingsEditClient.Enabled = False
        Me.mnuSettingsEditClient.Name = "mnuSettingsEditClient"
        Me.mnuSettingsEditClient.Size = New System.Drawing.Size(186, 22)
        Me.mnuSettingsEditClient.Text = "Edit Client... 433"
        '
        'mnuSettingsDeleteClient
        '
        Me.mnuSettingsDeleteClient.Enabled = False
        Me.mnuSettingsDeleteClient.Name = "mnuSettingsDeleteClient"
        Me.mnuSettingsDeleteClient.Size = New System.Drawing.Size(186, 22)
        Me.mnuSettingsDeleteClient.Text = "De&lete Client... 434"
        '
        'mnuProductsHeader
        '
        Me.mnuProductsHeader.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGRPBasis, Me.MnuGNR, Me.MnuGRPbAV, Me.MnuGNBUkasse, Me.MnuGNBDZ, Me.mnuGNBDV, Me.mnuGRPPrivat, Me.mnuGNP, Me.mnuFKP, Me.mnuGIR, Me.mnuSKV, Me.mnuRLK, Me.mnuRLO, Me.mnuBUS, Me.mnuGFV, Me.mnuSKS, Me.mnuGFP})
        Me.mnuProductsHeader.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuProductsHeader.Name = "mnuProductsHeader"
        Me.mnuProductsHeader.Size = New System.Drawing.Size(87, 20)
        Me.mnuProductsHeader.Text = "P&roducts 445"
        '
        'mnuGRPBasis
        '
        Me.mnuGRPBasis.Name = "mnuGRPBasis"
        Me.mnuGRPBasis.Size = New System.Drawing.Size(408, 22)
        Me.mnuGRPBasis.Text = "Garantierter Rentenplan basis"
        Me.mnuGRPBasis.Visible = False
        '
        'MnuGNR
        '
        Me.MnuGNR.Name = "MnuGNR"
        Me.MnuGNR.Size = New System.Drawing.Size(408, 22)
        Me.MnuGNR.Text = "GENERATION basic Plus 459"
        '
        'MnuGRPbAV
        '
        Me.MnuGRPbAV.Name = "MnuGRPbAV"
        Me.MnuGRPbAV.Size = New System.Drawing.Size(408, 22)
        Me.MnuGRPbAV.Text = "Garantierter Rentenplan bAV"
        Me.MnuGRPbAV.Visible = False
        '
        'MnuGNBUkasse
        '
        Me.MnuGNBUkasse.Name = "MnuGNBUkasse"
        Me.MnuGNBUkasse.Size = New System.Drawing.Size(408, 22)
        Me.MnuGNBUkasse.Text = "GENERATION business Rückdeckungsversicherung U-Kasse 447"
        '
        'MnuGNBDZ
        '
        Me.MnuGNBDZ.Name = "MnuGNBDZ"
        Me.MnuGNBDZ.Size = New System.Drawing.Size(408, 22)
        Me.MnuGNBDZ.Text = "GENERATION business Direktzusage 448"
        '
        'mnuGNBDV
        '
        Me.mnuGNBDV.Name = "mnuGNBDV"
        Me.mnuGNBDV.Size = New System.Drawing.Size(408, 22)
        Me.mnuGNBDV.Text = "GENERATION business Direktversicherung 449"
        '
        'mnuGRPPrivat
        '
        Me.mnuGRPPrivat.Name = "mnuGRPPrivat"
        Me.mnuGRPPrivat.Size = New System.Drawing.Size(408, 22)
        Me.mnuGRPPrivat.Text = "Garantierter Rentenplan privat"
        Me.mnuGRPPrivat.Visible = False
        '
        'mnuGNP
        '
        Me.mnuGNP.Name = "mnuGNP"
        Me.mnuGNP.Size = New System.Drawing.Size(408, 22)
        Me.mnuGNP.Text = "GENERATION private plus 453"
        '
        'mnuFKP
        '
        Me.mnuFKP.Name = "mnuFKP"
        Me.mnuFKP.Size = New System.Drawing.Size(408, 22)
        Me.mnuFKP.Text = "Flexibler Kapitalplan 461"
        '
        'mnuGIR
        '
        Me.mnuGIR.Name = "mnuGIR"
        Me.mnuGIR.Size = New System.Drawing.Size(408, 22)
        Me.mnuGIR.Text = "Variable Annuity 462"
        '
        'mnuSKV
        '
        Me.mnuSKV.Name = "mnuSKV"
        Me.mnuSKV.Size = New System.Drawing.Size(408, 22)
        Me.mnuSKV.Text = "Schwere Krankheiten Vorsorge 450"
        '
        'mnuRLK
        '
        Me.mnuRLK.Name = "mnuRLK"
        Me.mnuRLK.Size = New System.Drawing.Size(408, 22)
        Me.mnuRLK.Text = "RISIKOLEBEN komfort"
        '
        'mnuRLO
        '
        Me.mnuRLO.Name = "mnuRLO"
        Me.mnuRLO.Size = New System.Drawing.Size(408, 22)
        Me.mnuRLO.Text = "RISIKOLEBEN optimal"
        '
        'mnuBUS
        '
        Me.mnuBUS.Name = "mnuBUS"
        Me.mnuBUS.Size = New System.Drawing.Size(408, 22)
        Me.mnuBUS.Text = "Berufsunfähigkeitsschutz"
        '
        'mnuGFV
        '
        Me.mnuGFV.Name = "mnuGFV"
        Me.mnuGFV.Size = New System.Drawing.Size(408, 22)
        Me.mnuGFV.Text = "Grundfähigkeitsversicherung 446"
        '
        'mnuSKS
        '
        Me.mnuSKS.Name = "mnuSKS"
        Me.mnuSKS.Size = New System.Drawing.Size(408, 22)
        Me.mnuSKS.Text = "Schwere Krankheiten Schutz"
        Me.mnuSKS.Visible = False
        '
        'mnuGFP
        '
        Me.mnuGFP.Name = "mnuGFP"
        Me.mnuGFP.Size = New System.Drawing.Size(408, 22)
        Me.mnuGFP.Text = "Premium Grundfähigkeitsschutz 452"
        '
        'ServiceToolStripMenuItem
        '
        Me.ServiceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ServiceMenu1, Me.GarantieschieberToolStripMenuItem, Me.ServiceMenu2, Me.ServiceMenu3, Me.ZielmarktToolStripMenuItem, Me.GeeignetheitsprüfungToolStripMenuItem})
        Me.ServiceToolStripMenuItem.Name = "ServiceToolStripMenuItem"
        Me.ServiceToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.ServiceToolStripMenuItem.Text = "Service und Tools"
        '
        'ServiceMenu1
        '
        Me.ServiceMenu1.Name = "ServiceMenu1"
        Me.ServiceMenu1.Size = New System.Drawing.Size(314, 22)
        Me.ServiceMenu1.Tag = "001"
        Me.ServiceMenu1.Text = "Portfolio-Generator"
        '
        'GarantieschieberToolStripMenuItem
        '
        Me.GarantieschieberToolStripMenuItem.Name = "GarantieschieberToolStripMenuItem"
        Me.GarantieschieberToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.GarantieschieberToolStripMenuItem.Tag = "005"
        Me.GarantieschieberToolStripMenuItem.Text = "Garantieschieber"
        '
        'ServiceMenu2
        '
        Me.ServiceMenu2.Name = "ServiceMenu2"
        Me.ServiceMenu2.Size = New System.Drawing.Size(314, 22)
        Me.ServiceMenu2.Tag = "002"
        Me.ServiceMenu2.Text = "Basisinformationsblätter und Anlageoptionen"
        '
        'ServiceMenu3
        '
        Me.ServiceMenu3.Name = "ServiceMenu3"
        Me.ServiceMenu3.Size = New System.Drawing.Size(314, 22)
        Me.ServiceMenu3.Tag = "003"
        Me.ServiceMenu3.Text = "Muster- Produktinformationen"
        '
        'ZielmarktToolStripMenuItem
        '
        Me.ZielmarktToolStripMenuItem.Name = "ZielmarktToolStripMenuItem"
        Me.ZielmarktToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.ZielmarktToolStripMenuItem.Tag = "004"
        Me.ZielmarktToolStripMenuItem.Text = "Zielmarkt"
        '
        'GeeignetheitsprüfungToolStripMenuItem
        '
        Me.GeeignetheitsprüfungToolStripMenuItem.Name = "GeeignetheitsprüfungToolStripMenuItem"
        Me.GeeignetheitsprüfungToolStripMenuItem.Size = New System.Drawing.Size(314, 22)
        Me.GeeignetheitsprüfungToolStripMenuItem.Tag = "WEB=/geeignetheitspruefung"
        Me.GeeignetheitsprüfungToolStripMenuItem.Text = "Geeignetheitsprüfung "
        '
        'FondsinformationenToolStripMenuItem
        '
        Me.FondsinformationenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.FactsheetsToolStripMenuItem, Me.ToolStripMenuItem2, Me.AktuelleFENTATIAFondsinformationenToolStripMenuItem, Me.GesprächsunterlageFENTATIAToolStripMenuItem})
        Me.FondsinformationenToolStripMenuItem.Name = "FondsinformationenToolStripMenuItem"
        Me.FondsinformationenToolStripMenuItem.Size = New System.Drawing.Size(127, 20)
        Me.FondsinformationenToolStripMenuItem.Text = "Fondsinformationen"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(259, 22)
        Me.ToolStripMenuItem1.Tag = "11093"
        Me.ToolStripMenuItem1.Text = "Fondsstatistik"
        '
        'FactsheetsToolStripMenuItem
        '
        Me.FactsheetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GENERATIONPrivatePlusGNPToolStripMenuItem1, Me.GENERATIONBasicPlusGNRToolStripMenuItem1, Me.FlexliberKapitalplanFKPToolStripMenuItem1})
        Me.FactsheetsToolStripMenuItem.Name = "FactsheetsToolStripMenuItem"
        Me.FactsheetsToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.FactsheetsToolStripMenuItem.Text = "Factsheets"
        '
        'GENERATIONPrivatePlusGNPToolStripMenuItem1
        '
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem1.Name = "GENERATIONPrivatePlusGNPToolStripMenuItem1"
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem1.Tag = "11143"
        Me.GENERATIONPrivatePlusGNPToolStripMenuItem1.Text = "GENERATION private plus"
        '
        'GENERATIONBasicPlusGNRToolStripMenuItem1
        '
        Me.GENERATIONBasicPlusGNRToolStripMenuItem1.Name = "GENERATIONBasicPlusGNRToolStripMenuItem1"
        Me.GENERATIONBasicPlusGNRToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.GENERATIONBasicPlusGNRToolStripMenuItem1.Tag = "11144"
        Me.GENERATIONBasicPlusGNRToolStripMenuItem1.Text = "GENERATION basic plus"
        '
        'FlexliberKapitalplanFKPToolStripMenuItem1
        '
        Me.FlexliberKapitalplanFKPToolStripMenuItem1.Name = "FlexliberKapitalplanFKPToolStripMenuItem1"
        Me.FlexliberKapitalplanFKPToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.FlexliberKapitalplanFKPToolStripMenuItem1.Tag = "11139"
        Me.FlexliberKapitalplanFKPToolStripMenuItem1.Text = "Flexibler Kapitalplan"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(259, 22)
        Me.ToolStripMenuItem2.Tag = "LINK=https://factsheets.example/page/brochure-form?wt_mc=extern" & _
    ".2018.inv%C2%AC_fondsbroschuere"
        Me.ToolStripMenuItem2.Text = "Fondsbroschüre"
        '
        'AktuelleFENTATIAFondsinformationenToolStripMenuItem
        '
        Me.AktuelleFENTATIAFondsinformationenToolStripMenuItem.Name = "AktuelleFENTATIAFondsinformationenToolStripMenuItem"
        Me.AktuelleFENTATIAFondsinformationenToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.AktuelleFENTATIAFondsinformationenToolStripMenuItem.Tag = "730"
        Me.AktuelleFENTATIAFondsinformationenToolStripMenuItem.Text = "Aktuelle FENTATIA-Fondsinformationen"
        '
        'GesprächsunterlageFENTATIAToolStripMenuItem
        '
        Me.GesprächsunterlageFENTATIAToolStripMenuItem.Name = "GesprächsunterlageFENTATIAToolStripMenuItem"
        Me.GesprächsunterlageFENTATIAToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.GesprächsunterlageFENTATIAToolStripMenuItem.Tag = "10680"
        Me.GesprächsunterlageFENTATIAToolStripMenuItem.Text = "Gesprächsunterlage FENTATIA"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContact, Me.mnuHelpVersion, Me.mnuLANSettings})
        Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(71, 20)
        Me.mnuHelp.Text = "&Help 2440"
        '
        'mnuHelpContact
        '
        Me.mnuHelpContact.Name = "mnuHelpContact"
        Me.mnuHelpContact.Size = New System.Drawing.Size(211, 22)
        Me.mnuHelpContact.Text = "&Contact SyraNor... 442"
        '
        'mnuHelpVersion
        '
        Me.mnuHelpVersion.Name = "mnuHelpVersion"
        Me.mnuHelpVersion.Size = New System.Drawing.Size(211, 22)
        Me.mnuHelpVersion.Text = "&Version Number... 451"
        '
        'mnuLANSettings
        '
        Me.mnuLANSettings.Name = "mnuLANSettings"
        Me.mnuLANSettings.Size = New System.Drawing.Size(211, 22)
        Me.mnuLANSettings.Text = "LAN-Einstellungen"
        '
        'imgCompanyLogos
        '
        Me.imgCompanyLogos.ImageStream = CType(resources.GetObject("imgCompanyLogos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgCompanyLogos.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imgCompanyLogos.Images.SetKeyName(0, "")
        Me.imgCompanyLogos.Images.SetKeyName(1, "")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "Calc")
        Me.ImageList1.Images.SetKeyName(1, "Save")
        Me.ImageList1.Images.SetKeyName(2, "New")
        Me.ImageList1.Images.SetKeyName(3, "Open")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        '
        'Toolbar1
        '
        Me.Toolbar1.ImageList = Me.ImageList1
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNewPolicy, Me.TSSeparator1, Me.cmdOpenPolicy, Me.TSSeparator2, Me.cmdSavePolicy, Me.TSSeparator3, Me.cmdPrintQuote, Me.TSSeparator4, Me.cmdCalculateQuote, Me.TSSeparator5, Me.cmdClientDetails, Me.TSSeparator6, Me.cmdBrokerDetails, Me.TSSeparator7, Me.cmdExitApplication, Me.TSSeparator8, Me.cmdTransferToOnline, Me.TSSeparator9, Me.cmdUpdateFundDocs, Me.ToolStripSeparator2, Me.lblBusyGif})
        Me.Toolbar1.Location = New System.Drawing.Point(0, 24)
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.Size = New System.Drawing.Size(962, 55)
        Me.Toolbar1.TabIndex = 1
        '
        'cmdNewPolicy
        '
        Me.cmdNewPolicy.AutoSize = False
        Me.cmdNewPolicy.Image = CType(resources.GetObject("cmdNewPolicy.Image"), System.Drawing.Image)
        Me.cmdNewPolicy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNewPolicy.Name = "cmdNewPolicy"
        Me.cmdNewPolicy.Size = New System.Drawing.Size(52, 52)
        Me.cmdNewPolicy.Tag = "2501"
        Me.cmdNewPolicy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNewPolicy.ToolTipText = "New Quote"
        '
        'TSSeparator1
        '
        Me.TSSeparator1.Name = "TSSeparator1"
        Me.TSSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'cmdOpenPolicy
        '
        Me.cmdOpenPolicy.AutoSize = False
        Me.cmdOpenPolicy.Image = CType(resources.GetObject("cmdOpenPolicy.Image"), System.Drawing.Image)
        Me.cmdOpenPolicy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdOpenPolicy.Name = "cmdOpenPolicy"
        Me.cmdOpenPolicy.Size = New System.Drawing.Size(52, 52)
        Me.cmdOpenPolicy.Tag = "2502"
        Me.cmdOpenPolicy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdOpenPolicy.ToolTipText = "Open Quote"
        '
        'TSSeparator2
        '
        Me.TSSeparator2.Name = "TSSeparator2"
        Me.TSSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'cmdSavePolicy
        '
        Me.cmdSavePolicy.AutoSize = False
        Me.cmdSavePolicy.Enabled = False
        Me.cmdSavePolicy.Image = CType(resources.GetObject("cmdSavePolicy.Image"), System.Drawing.Image)
        Me.cmdSavePolicy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSavePolicy.Name = "cmdSavePolicy"
        Me.cmdSavePolicy.Size = New System.Drawing.Size(52, 52)
        Me.cmdSavePolicy.Tag = "2503"
        Me.cmdSavePolicy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSavePolicy.ToolTipText = "Save Quote"
        '
        'TSSeparator3
        '
        Me.TSSeparator3.Name = "TSSeparator3"
        Me.TSSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'cmdPrintQuote
        '
        Me.cmdPrintQuote.AutoSize = False
        Me.cmdPrintQuote.Enabled = False
        Me.cmdPrintQuote.Image = CType(resources.GetObject("cmdPrintQuote.Image"), System.Drawing.Image)
        Me.cmdPrintQuote.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrintQuote.Name = "cmdPrintQuote"
        Me.cmdPrintQuote.Size = New System.Drawing.Size(52, 52)
        Me.cmdPrintQuote.Tag = "2504"
        Me.cmdPrintQuote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrintQuote.ToolTipText = "Print Report"
        '
        'TSSeparator4
        '
        Me.TSSeparator4.Name = "TSSeparator4"
        Me.TSSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'cmdCalculateQuote
        '
        Me.cmdCalculateQuote.AutoSize = False
        Me.cmdCalculateQuote.Enabled = False
        Me.cmdCalculateQuote.Image = CType(resources.GetObject("cmdCalculateQuote.Image"), System.Drawing.Image)
        Me.cmdCalculateQuote.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCalculateQuote.Name = "cmdCalculateQuote"
        Me.cmdCalculateQuote.Size = New System.Drawing.Size(52, 52)
        Me.cmdCalculateQuote.Tag = "2505"
        Me.cmdCalculateQuote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCalculateQuote.ToolTipText = "Quick Result"
        '
        'TSSeparator5
        '
        Me.TSSeparator5.Name = "TSSeparator5"
        Me.TSSeparator5.Size = New System.Drawing.Size(6, 55)
        '
        'cmdClientDetails
        '
        Me.cmdClientDetails.AutoSize = False
        Me.cmdClientDetails.Enabled = False
        Me.cmdClientDetails.Image = CType(resources.GetObject("cmdClientDetails.Image"), System.Drawing.Image)
        Me.cmdClientDetails.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClientDetails.Name = "cmdClientDetails"
        Me.cmdClientDetails.Size = New System.Drawing.Size(52, 52)
        Me.cmdClientDetails.Tag = "2507"
        Me.cmdClientDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdClientDetails.ToolTipText = "Client Details"
        '
        'TSSeparator6
        '
        Me.TSSeparator6.Name = "TSSeparator6"
        Me.TSSeparator6.Size = New System.Drawing.Size(6, 55)
        '
        'cmdBrokerDetails
        '
        Me.cmdBrokerDetails.AutoSize = False
        Me.cmdBrokerDetails.Image = CType(resources.GetObject("cmdBrokerDetails.Image"), System.Drawing.Image)
        Me.cmdBrokerDetails.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBrokerDetails.Name = "cmdBrokerDetails"
        Me.cmdBrokerDetails.Size = New System.Drawing.Size(52, 52)
        Me.cmdBrokerDetails.Tag = "2508"
        Me.cmdBrokerDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdBrokerDetails.ToolTipText = "Broker Details"
        '
        'TSSeparator7
        '
        Me.TSSeparator7.Name = "TSSeparator7"
        Me.TSSeparator7.Size = New System.Drawing.Size(6, 55)
        '
        'cmdExitApplication
        '
        Me.cmdExitApplication.AutoSize = False
        Me.cmdExitApplication.Image = CType(resources.GetObject("cmdExitApplication.Image"), System.Drawing.Image)
        Me.cmdExitApplication.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExitApplication.Name = "cmdExitApplication"
        Me.cmdExitApplication.Size = New System.Drawing.Size(52, 52)
        Me.cmdExitApplication.Tag = "2509"
        Me.cmdExitApplication.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExitApplication.ToolTipText = "Exit"
        '
        'TSSeparator8
        '
        Me.TSSeparator8.Name = "TSSeparator8"
        Me.TSSeparator8.Size = New System.Drawing.Size(6, 55)
        '
        'cmdTransferToOnline
        '
        Me.cmdTransferToOnline.AutoSize = False
        Me.cmdTransferToOnline.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.cmdTransferToOnline.Enabled = False
        Me.cmdTransferToOnline.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransferToOnline.Image = CType(resources.GetObject("cmdTransferToOnline.Image"), System.Drawing.Image)
        Me.cmdTransferToOnline.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTransferToOnline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTransferToOnline.Name = "cmdTransferToOnline"
        Me.cmdTransferToOnline.Padding = New System.Windows.Forms.Padding(1)
        Me.cmdTransferToOnline.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdTransferToOnline.Size = New System.Drawing.Size(156, 52)
        Me.cmdTransferToOnline.Text = "zu Online wechseln"
        Me.cmdTransferToOnline.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.cmdTransferToOnline.Visible = False
        '
        'TSSeparator9
        '
        Me.TSSeparator9.Name = "TSSeparator9"
        Me.TSSeparator9.Size = New System.Drawing.Size(6, 55)
        Me.TSSeparator9.Visible = False
        '
        'cmdUpdateFundDocs
        '
        Me.cmdUpdateFundDocs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdUpdateFundDocs.Image = CType(resources.GetObject("cmdUpdateFundDocs.Image"), System.Drawing.Image)
        Me.cmdUpdateFundDocs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdateFundDocs.Name = "cmdUpdateFundDocs"
        Me.cmdUpdateFundDocs.Size = New System.Drawing.Size(23, 52)
        Me.cmdUpdateFundDocs.Text = "Update Fund Docs"
        Me.cmdUpdateFundDocs.ToolTipText = "Update Fund Docs"
        Me.cmdUpdateFundDocs.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        Me.ToolStripSeparator2.Visible = False
        '
        'lblBusyGif
        '
        Me.lblBusyGif.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblBusyGif.Image = CType(resources.GetObject("lblBusyGif.Image"), System.Drawing.Image)
        Me.lblBusyGif.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lblBusyGif.ImageTransparentColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblBusyGif.Name = "lblBusyGif"
        Me.lblBusyGif.Size = New System.Drawing.Size(32, 52)
        Me.lblBusyGif.Visible = False
        '
        'StatusBar
        '
        Me.StatusBar.AutoSize = False
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar_Panel1, Me._StatusBar_Panel2, Me._StatusBar_Panel3})
        Me.StatusBar.Location = New System.Drawing.Point(162, 681)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(800, 25)
        Me.StatusBar.TabIndex = 0
        '
        '_StatusBar_Panel1
        '
        Me._StatusBar_Panel1.BackColor = System.Drawing.SystemColors.Control
        Me._StatusBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar_Panel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._StatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar_Panel1.Name = "_StatusBar_Panel1"
        Me._StatusBar_Panel1.Size = New System.Drawing.Size(581, 25)
        Me._StatusBar_Panel1.Spring = True
        Me._StatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar_Panel2
        '
        Me._StatusBar_Panel2.BackColor = System.Drawing.SystemColors.Control
        Me._StatusBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar_Panel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._StatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar_Panel2.Name = "_StatusBar_Panel2"
        Me._StatusBar_Panel2.Size = New System.Drawing.Size(4, 25)
        Me._StatusBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_StatusBar_Panel3
        '
        Me._StatusBar_Panel3.AutoSize = False
        Me._StatusBar_Panel3.BackColor = System.Drawing.SystemColors.Control
        Me._StatusBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar_Panel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._StatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar_Panel3.Name = "_StatusBar_Panel3"
        Me._StatusBar_Panel3.Size = New System.Drawing.Size(200, 25)
        Me._StatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProduktAuswahl
        '
        Me.lblProduktAuswahl.BackColor = System.Drawing.SystemColors.Control
        Me.lblProduktAuswahl.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblProduktAuswahl.ForeColor = System.Drawing.Color.Black
        Me.lblProduktAuswahl.Location = New System.Drawing.Point(0, 39)
        Me.lblProduktAuswahl.Name = "lblProduktAuswahl"
        Me.lblProduktAuswahl.Size = New System.Drawing.Size(157, 520)
        Me.lblProduktAuswahl.TabIndex = 6
        Me.lblProduktAuswahl.Text = "Produkt- auswahl"
        Me.lblProduktAuswahl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFrame
        '
        Me.txtFrame.AcceptsReturn = True
        Me.txtFrame.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtFrame.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFrame.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrame.Enabled = False
        Me.txtFrame.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrame.Location = New System.Drawing.Point(0, 0)
        Me.txtFrame.MaxLength = 0
        Me.txtFrame.Multiline = True
        Me.txtFrame.Name = "txtFrame"
        Me.txtFrame.ReadOnly = True
        Me.txtFrame.Size = New System.Drawing.Size(160, 39)
        Me.txtFrame.TabIndex = 7
        Me.txtFrame.TabStop = False
        Me.txtFrame.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFrame.Visible = False
        '
        'lblProductSelected
        '
        Me.lblProductSelected.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductSelected.Location = New System.Drawing.Point(0, 0)
        Me.lblProductSelected.Name = "lblProductSelected"
        Me.lblProductSelected.Size = New System.Drawing.Size(158, 39)
        Me.lblProductSelected.TabIndex = 8
        Me.lblProductSelected.Text = "Product Text"
        Me.lblProductSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.SystemColors.Control
        Me.Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel.Controls.Add(Me.lblProductSelected)
        Me.Panel.Controls.Add(Me.txtFrame)
        Me.Panel.Controls.Add(Me.lblProduktAuswahl)
        Me.Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel.Location = New System.Drawing.Point(0, 79)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(162, 627)
        Me.Panel.TabIndex = 2
        Me.Panel.TabStop = True
        '
        'MDIMain
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(962, 706)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.Toolbar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(20, 91)
        Me.MainMenuStrip = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(970, 704)
        Me.Name = "MDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = ""
        Me.Text = "SyraNor Quotation System"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
