Namespace Products.GNR
Partial Class FrmGNR

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fmeProductDetails = New System.Windows.Forms.GroupBox()
        Me.txtShortenedPremiumPaymentTerm = New System.Windows.Forms.TextBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox()
        Me.fmeQuoteOptions = New System.Windows.Forms.GroupBox()
        Me.optBothPremiumTypes = New System.Windows.Forms.RadioButton()
        Me.optRegularPremium = New System.Windows.Forms.RadioButton()
        Me.optSinglePremium = New System.Windows.Forms.RadioButton()
        Me.chkShortPaymentTerm = New System.Windows.Forms.CheckBox()
        Me.lblYears = New System.Windows.Forms.Label()
        Me.lblCalculationBasis = New System.Windows.Forms.Label()
        Me.lblDurationCode = New System.Windows.Forms.Label()
        Me.lblCalculationBasisAmount = New System.Windows.Forms.Label()
        Me.cmbCalculationBasis = New System.Windows.Forms.ComboBox()
        Me.lblIndexationRate = New System.Windows.Forms.Label()
        Me.cmbIndexationRate = New System.Windows.Forms.ComboBox()
        Me.lblSinglePremium = New System.Windows.Forms.Label()
        Me.cmbPremiumFrequency = New System.Windows.Forms.ComboBox()
        Me.lblPremiumFrequency = New System.Windows.Forms.Label()
        Me.cmbDurationCode = New System.Windows.Forms.ComboBox()
        Me.txtSinglePremium = New System.Windows.Forms.TextBox()
        Me.lblShortenedPremiumPaymentTerm = New System.Windows.Forms.Label()
        Me.cmbGuaranteedPeriod = New System.Windows.Forms.ComboBox()
        Me.lblGuaranteedPeriod = New System.Windows.Forms.Label()
        Me.lblGPYears = New System.Windows.Forms.Label()
        Me.cmbRetirementAgeOrTerm = New System.Windows.Forms.ComboBox()
        Me.lblSPPTYears = New System.Windows.Forms.Label()
        Me.lblSPpaymentMode = New System.Windows.Forms.Label()
        Me.cbSPpaymentMode = New System.Windows.Forms.ComboBox()
        Me.lblrente = New System.Windows.Forms.Label()
        Me.cmbAnnuityType = New System.Windows.Forms.ComboBox()
        Me.fmePersonalDetails = New System.Windows.Forms.GroupBox()
        Me.chkIsNonSmoker = New System.Windows.Forms.CheckBox()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.dtDateofBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.lblNonSmoker = New System.Windows.Forms.Label()
        Me.lblAgeLast = New System.Windows.Forms.Label()
        Me.lblDisplayAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblDateofBirth = New System.Windows.Forms.Label()
        Me.lblVorname = New System.Windows.Forms.Label()
        Me.txtVorname = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNachname = New System.Windows.Forms.TextBox()
        Me.fmeCommonData = New System.Windows.Forms.GroupBox()
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblPolicyStartDate = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.grpSingleFunds = New System.Windows.Forms.GroupBox()
        Me.plSF_FENTATIA = New System.Windows.Forms.Panel()
        Me.cb_SF_FENTATIA = New System.Windows.Forms.ComboBox()
        Me.lblSF_FENTATIA = New System.Windows.Forms.Label()
        Me.plXSEIP = New System.Windows.Forms.Panel()
        Me.cbXSEIP = New System.Windows.Forms.ComboBox()
        Me.lblXSEIP = New System.Windows.Forms.Label()
        Me.plXSGRN = New System.Windows.Forms.Panel()
        Me.cbXSGRN = New System.Windows.Forms.ComboBox()
        Me.lblXSGRN = New System.Windows.Forms.Label()
        Me.plXSETH = New System.Windows.Forms.Panel()
        Me.cbXSETH = New System.Windows.Forms.ComboBox()
        Me.lblXSETH = New System.Windows.Forms.Label()
        Me.plXSKN4 = New System.Windows.Forms.Panel()
        Me.cbXSKN4 = New System.Windows.Forms.ComboBox()
        Me.lblXSKN4 = New System.Windows.Forms.Label()
        Me.plXSDIV = New System.Windows.Forms.Panel()
        Me.cbXSDIV = New System.Windows.Forms.ComboBox()
        Me.lblXSDIV = New System.Windows.Forms.Label()
        Me.plXMLEM = New System.Windows.Forms.Panel()
        Me.cbXMLEM = New System.Windows.Forms.ComboBox()
        Me.lblXMLEM = New System.Windows.Forms.Label()
        Me.plXSEIE = New System.Windows.Forms.Panel()
        Me.cbXSEIE = New System.Windows.Forms.ComboBox()
        Me.lblXSEIE = New System.Windows.Forms.Label()
        Me.plXINAE = New System.Windows.Forms.Panel()
        Me.cbXINAE = New System.Windows.Forms.ComboBox()
        Me.lblXINAE = New System.Windows.Forms.Label()
        Me.plXTNUS = New System.Windows.Forms.Panel()
        Me.cbXTNUS = New System.Windows.Forms.ComboBox()
        Me.lblXTNUS = New System.Windows.Forms.Label()
        Me.plXSSIT = New System.Windows.Forms.Panel()
        Me.cbXSSIT = New System.Windows.Forms.ComboBox()
        Me.lblXSSIT = New System.Windows.Forms.Label()
        Me.plXFDEE = New System.Windows.Forms.Panel()
        Me.cbXFDEE = New System.Windows.Forms.ComboBox()
        Me.lblXFDEE = New System.Windows.Forms.Label()
        Me.plXSEDE = New System.Windows.Forms.Panel()
        Me.cbXSEDE = New System.Windows.Forms.ComboBox()
        Me.lblXSEDE = New System.Windows.Forms.Label()
        Me.plXSDIT = New System.Windows.Forms.Panel()
        Me.cbXSDIT = New System.Windows.Forms.ComboBox()
        Me.lblXSDIT = New System.Windows.Forms.Label()
        Me.plXSEIT = New System.Windows.Forms.Panel()
        Me.cbXSEIT = New System.Windows.Forms.ComboBox()
        Me.lblXSEIT = New System.Windows.Forms.Label()
        Me.plXSKN5 = New System.Windows.Forms.Panel()
        Me.cbXSKN5 = New System.Windows.Forms.ComboBox()
        Me.lblXSKN5 = New System.Windows.Forms.Label()
        Me.plXUPPB = New System.Windows.Forms.Panel()
        Me.cbXUPPB = New System.Windows.Forms.ComboBox()
        Me.lblXUPPB = New System.Windows.Forms.Label()
        Me.plXFTPI = New System.Windows.Forms.Panel()
        Me.cbXFTPI = New System.Windows.Forms.ComboBox()
        Me.lblXFTPI = New System.Windows.Forms.Label()
        Me.plXSEAM = New System.Windows.Forms.Panel()
        Me.cbXSEAM = New System.Windows.Forms.ComboBox()
        Me.lblXSEAM = New System.Windows.Forms.Label()
        Me.plXSEBM = New System.Windows.Forms.Panel()
        Me.cbXSEBM = New System.Windows.Forms.ComboBox()
        Me.lblXSEBM = New System.Windows.Forms.Label()
        Me.plXSECM = New System.Windows.Forms.Panel()
        Me.cbXSECM = New System.Windows.Forms.ComboBox()
        Me.lblXSECM = New System.Windows.Forms.Label()
        Me.plXJPRD = New System.Windows.Forms.Panel()
        Me.cbXJPRD = New System.Windows.Forms.ComboBox()
        Me.lblXJPRD = New System.Windows.Forms.Label()
        Me.plXAERA = New System.Windows.Forms.Panel()
        Me.cbXAERA = New System.Windows.Forms.ComboBox()
        Me.lblXAERA = New System.Windows.Forms.Label()
        Me.plXSEDB = New System.Windows.Forms.Panel()
        Me.cbXSEDB = New System.Windows.Forms.ComboBox()
        Me.lblXSEDB = New System.Windows.Forms.Label()
        Me.plXSEDD = New System.Windows.Forms.Panel()
        Me.cbXSEDD = New System.Windows.Forms.ComboBox()
        Me.lblXSEDD = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.grpAPM = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbApm = New System.Windows.Forms.ComboBox()
        Me.cbFentatiaApm = New System.Windows.Forms.ComboBox()
        Me.grpSingleFundstatus = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdResetSingleFunds = New System.Windows.Forms.Button()
        Me.lblFundsLeft = New System.Windows.Forms.Label()
        Me.lblFundPercentleft = New System.Windows.Forms.Label()
        Me.grpGrowthRates = New System.Windows.Forms.GroupBox()
        Me.optBrutto = New System.Windows.Forms.RadioButton()
        Me.optNetto = New System.Windows.Forms.RadioButton()
        Me.cmbFundGrowthGroup = New System.Windows.Forms.ComboBox()
        Me.cmbFundGrowthRate = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdFENTATIA = New System.Windows.Forms.Button()
        Me.rbUWPwithSF = New System.Windows.Forms.RadioButton()
        Me.rbUWPwithAPM = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rbSF = New System.Windows.Forms.RadioButton()
        Me.rbAPM = New System.Windows.Forms.RadioButton()
        Me.rbFENTATIA = New System.Windows.Forms.RadioButton()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fmeOccupation = New System.Windows.Forms.GroupBox()
        Me.lblOccupationClass = New System.Windows.Forms.Label()
        Me.Berufsklasse = New System.Windows.Forms.Label()
        Me.cmdEducationInfo = New System.Windows.Forms.Button()
        Me.cmdOccupationInfo = New System.Windows.Forms.Button()
        Me.cmbDeskWorkAllocation = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbEducation = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbOccupation = New System.Windows.Forms.ComboBox()
        Me.lblOccupation = New System.Windows.Forms.Label()
        Me.fmeCalculationDetails = New System.Windows.Forms.GroupBox()
        Me.cmdPostClaimEscalationInfo = New System.Windows.Forms.Button()
        Me.cmdPreClaimIndexationInfo = New System.Windows.Forms.Button()
        Me.cmdMaxAgeOfCoverInfo = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCoverageEndAge = New System.Windows.Forms.TextBox()
        Me.lblDeferredPeriodMonths = New System.Windows.Forms.Label()
        Me.cmbPreClaimIndexation = New System.Windows.Forms.ComboBox()
        Me.lblPreClaimIndexation = New System.Windows.Forms.Label()
        Me.cmbBUDeferredPeriod = New System.Windows.Forms.ComboBox()
        Me.lblDeferredPeriod = New System.Windows.Forms.Label()
        Me.cmbPostClaimEscalation = New System.Windows.Forms.ComboBox()
        Me.lblPostClaimEscalation = New System.Windows.Forms.Label()
        Me.cmbClaimEndAge = New System.Windows.Forms.ComboBox()
        Me.lblRetirementAge = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMonatsrente = New System.Windows.Forms.TextBox()
        Me.grpWOP = New System.Windows.Forms.GroupBox()
        Me.CmbWopIndexationRate = New System.Windows.Forms.ComboBox()
        Me.cmdWopIndexationInfo = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fmeBenefits = New System.Windows.Forms.GroupBox()
        Me.cmdWOPBenefitInfo = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbBU = New System.Windows.Forms.ComboBox()
        Me.cmbWaiverOfPremium = New System.Windows.Forms.ComboBox()
        Me.ctlLabel3 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.freLoadings = New System.Windows.Forms.GroupBox()
        Me.lblBURating = New System.Windows.Forms.Label()
        Me.txtBU_PercentAdd = New System.Windows.Forms.TextBox()
        Me.txtBU_PerMilleDuration = New System.Windows.Forms.TextBox()
        Me.txtBU_PerMilleAddition = New System.Windows.Forms.TextBox()
        Me._lblLoading_WOP = New System.Windows.Forms.Label()
        Me.txtWOP_PercentAdd = New System.Windows.Forms.TextBox()
        Me.txtWOP_PerMilleDuration = New System.Windows.Forms.TextBox()
        Me.txtWOP_PerMilleAddition = New System.Windows.Forms.TextBox()
        Me.lblPerMilleAddition = New System.Windows.Forms.Label()
        Me.lblPerMilleDuration = New System.Windows.Forms.Label()
        Me.lblPercentAddition = New System.Windows.Forms.Label()
        Me.lblLoadingsInstructions = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblRecalcMessage = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.OptIncreasedPremium = New System.Windows.Forms.RadioButton()
        Me.OptDecreasedBenefit = New System.Windows.Forms.RadioButton()
        Me.groupBoxFundGrowthDecBenefit = New System.Windows.Forms.GroupBox()
        Me.LabelMatValDecBenefit = New System.Windows.Forms.Label()
        Me.LabelPremTextDecBenefit = New System.Windows.Forms.Label()
        Me.groupBoxOptionsDecBenefit = New System.Windows.Forms.GroupBox()
        Me.LabelBUDecBenefit = New System.Windows.Forms.Label()
        Me.LabelBUValueDecBenefit = New System.Windows.Forms.Label()
        Me.LabelWOPDecBenefit = New System.Windows.Forms.Label()
        Me.LabelWOPValueDecBenefit = New System.Windows.Forms.Label()
        Me.LabelMonthlyAnnValueDecBenefit = New System.Windows.Forms.Label()
        Me.LabelsinglePremiumTextDecBenefit = New System.Windows.Forms.Label()
        Me.LabelGMVDecBenefit = New System.Windows.Forms.Label()
        Me.LabeldynmaicGesRenteDecBenefit = New System.Windows.Forms.Label()
        Me.LabeldynamicGesamteRentValDecBenefit = New System.Windows.Forms.Label()
        Me.LabelGuaranteedMatValDecBenefit = New System.Windows.Forms.Label()
        Me.LabelMatValueDecBenefit = New System.Windows.Forms.Label()
        Me.LabelmonthlyAnnValDecBenefit = New System.Windows.Forms.Label()
        Me.LabelPremValDecBenefit = New System.Windows.Forms.Label()
        Me.LabelsinglepremAmountDecBenefit = New System.Windows.Forms.Label()
        Me.lblCRKdec = New System.Windows.Forms.Label()
        Me.lblresCRKdec = New System.Windows.Forms.Label()
        Me.GrpCobe = New System.Windows.Forms.GroupBox()
        Me.lblCobeName = New System.Windows.Forms.Label()
        Me.lblCobe = New System.Windows.Forms.Label()
        Me.fmeResultFundGrowth = New System.Windows.Forms.GroupBox()
        Me.lblMaturity = New System.Windows.Forms.Label()
        Me.lblPremium = New System.Windows.Forms.Label()
        Me.fmeResultZusatzoptionen = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBUValue = New System.Windows.Forms.Label()
        Me.lblResultBU = New System.Windows.Forms.Label()
        Me.lblValueWOP = New System.Windows.Forms.Label()
        Me.lblMonthlyAnn = New System.Windows.Forms.Label()
        Me.lblSngPrem = New System.Windows.Forms.Label()
        Me.lblGuarMaturity = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrente = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteVal = New System.Windows.Forms.Label()
        Me.lblGaurMatVal = New System.Windows.Forms.Label()
        Me.lblMatVal = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnVal = New System.Windows.Forms.Label()
        Me.lblPremVal = New System.Windows.Forms.Label()
        Me.lblSinglePremAmt = New System.Windows.Forms.Label()
        Me.lblCRK = New System.Windows.Forms.Label()
        Me.lblresCRK = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me._fmeLoading_ResultFundGrowth_1 = New System.Windows.Forms.GroupBox()
        Me.lblResultBUPaymentOffer2 = New System.Windows.Forms.Label()
        Me.lblValueBUPaymentOffer2 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_4 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_4 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_6 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_5 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_7 = New System.Windows.Forms.Label()
        Me.lblResultBUOffer2 = New System.Windows.Forms.Label()
        Me.lblGuarMaturityOffer2 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteOffer2 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValOffer2 = New System.Windows.Forms.Label()
        Me.lblGaurMatValOffer2 = New System.Windows.Forms.Label()
        Me.lblValueBUOffer2 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_5 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_6 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_7 = New System.Windows.Forms.Label()
        Me._fmeLoading_ResultFundGrowth_0 = New System.Windows.Forms.GroupBox()
        Me.lblResultBUPaymentOffer1 = New System.Windows.Forms.Label()
        Me.lblValueBUPaymentOffer1 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_0 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_2 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_1 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_3 = New System.Windows.Forms.Label()
        Me.lblResultBUOffer1 = New System.Windows.Forms.Label()
        Me.lblGuarMaturityOffer1 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteOffer1 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValOffer1 = New System.Windows.Forms.Label()
        Me.lblGaurMatValOffer1 = New System.Windows.Forms.Label()
        Me.lblValueBUOffer1 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_3 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_2 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_1 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_0 = New System.Windows.Forms.Label()
        Me.frameRatedResultsOption3 = New System.Windows.Forms.GroupBox()
        Me.labelPremiumOffer3 = New System.Windows.Forms.Label()
        Me.labelPremiumOffer3Value = New System.Windows.Forms.Label()
        Me.labelMaturityValueatPercentageXOffer3 = New System.Windows.Forms.Label()
        Me.labelMaturityValueatPercentageXOffer3Value = New System.Windows.Forms.Label()
        Me.labelMonthlyAnnuityOffer3 = New System.Windows.Forms.Label()
        Me.labelMonthlyAnnuityOffer3Value = New System.Windows.Forms.Label()
        Me.labelGuarMaturityOffer3 = New System.Windows.Forms.Label()
        Me.labelGuarMaturityOffer3Value = New System.Windows.Forms.Label()
        Me.labelDynamicAnnuityOffer3 = New System.Windows.Forms.Label()
        Me.labelDynamicAnnuityOffer3Value = New System.Windows.Forms.Label()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.fmeProductDetails.SuspendLayout()
        Me.fmeQuoteOptions.SuspendLayout()
        Me.fmePersonalDetails.SuspendLayout()
        Me.fmeCommonData.SuspendLayout()
        Me._SSTab1_TabPage5.SuspendLayout()
        Me.grpSingleFunds.SuspendLayout()
        Me.plSF_FENTATIA.SuspendLayout()
        Me.plXSEIP.SuspendLayout()
        Me.plXSGRN.SuspendLayout()
        Me.plXSETH.SuspendLayout()
        Me.plXSKN4.SuspendLayout()
        Me.plXSDIV.SuspendLayout()
        Me.plXMLEM.SuspendLayout()
        Me.plXSEIE.SuspendLayout()
        Me.plXINAE.SuspendLayout()
        Me.plXTNUS.SuspendLayout()
        Me.plXSSIT.SuspendLayout()
        Me.plXFDEE.SuspendLayout()
        Me.plXSEDE.SuspendLayout()
        Me.plXSDIT.SuspendLayout()
        Me.plXSEIT.SuspendLayout()
        Me.plXSKN5.SuspendLayout()
        Me.plXUPPB.SuspendLayout()
        Me.plXFTPI.SuspendLayout()
        Me.plXSEAM.SuspendLayout()
        Me.plXSEBM.SuspendLayout()
        Me.plXSECM.SuspendLayout()
        Me.plXJPRD.SuspendLayout()
        Me.plXAERA.SuspendLayout()
        Me.plXSEDB.SuspendLayout()
        Me.plXSEDD.SuspendLayout()
        Me.grpAPM.SuspendLayout()
        Me.grpSingleFundstatus.SuspendLayout()
        Me.grpGrowthRates.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.fmeOccupation.SuspendLayout()
        Me.fmeCalculationDetails.SuspendLayout()
        Me.grpWOP.SuspendLayout()
        Me.fmeBenefits.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.freLoadings.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.groupBoxFundGrowthDecBenefit.SuspendLayout()
        Me.groupBoxOptionsDecBenefit.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.fmeResultFundGrowth.SuspendLayout()
        Me.fmeResultZusatzoptionen.SuspendLayout()
        Me._SSTab1_TabPage4.SuspendLayout()
        Me._fmeLoading_ResultFundGrowth_1.SuspendLayout()
        Me._fmeLoading_ResultFundGrowth_0.SuspendLayout()
        Me.frameRatedResultsOption3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(6, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(773, 722)
        Me.SSTab1.TabIndex = 0
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeProductDetails)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmePersonalDetails)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeCommonData)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage0.Text = "Persönliche Angaben"
        Me._SSTab1_TabPage0.TabIndex = 0
        '
        'fmeProductDetails
        '
        Me.fmeProductDetails.Controls.Add(Me.txtShortenedPremiumPaymentTerm)
        Me.fmeProductDetails.Controls.Add(Me.cmdInfo)
        Me.fmeProductDetails.Controls.Add(Me.txtCalculationBasisAmount)
        Me.fmeProductDetails.Controls.Add(Me.fmeQuoteOptions)
        Me.fmeProductDetails.Controls.Add(Me.chkShortPaymentTerm)
        Me.fmeProductDetails.Controls.Add(Me.lblYears)
        Me.fmeProductDetails.Controls.Add(Me.lblCalculationBasis)
        Me.fmeProductDetails.Controls.Add(Me.lblDurationCode)
        Me.fmeProductDetails.Controls.Add(Me.lblCalculationBasisAmount)
        Me.fmeProductDetails.Controls.Add(Me.cmbCalculationBasis)
        Me.fmeProductDetails.Controls.Add(Me.lblIndexationRate)
        Me.fmeProductDetails.Controls.Add(Me.cmbIndexationRate)
        Me.fmeProductDetails.Controls.Add(Me.lblSinglePremium)
        Me.fmeProductDetails.Controls.Add(Me.cmbPremiumFrequency)
        Me.fmeProductDetails.Controls.Add(Me.lblPremiumFrequency)
        Me.fmeProductDetails.Controls.Add(Me.cmbDurationCode)
        Me.fmeProductDetails.Controls.Add(Me.txtSinglePremium)
        Me.fmeProductDetails.Controls.Add(Me.lblShortenedPremiumPaymentTerm)
        Me.fmeProductDetails.Controls.Add(Me.cmbGuaranteedPeriod)
        Me.fmeProductDetails.Controls.Add(Me.lblGuaranteedPeriod)
        Me.fmeProductDetails.Controls.Add(Me.lblGPYears)
        Me.fmeProductDetails.Controls.Add(Me.cmbRetirementAgeOrTerm)
        Me.fmeProductDetails.Controls.Add(Me.lblSPPTYears)
        Me.fmeProductDetails.Controls.Add(Me.lblSPpaymentMode)
        Me.fmeProductDetails.Controls.Add(Me.cbSPpaymentMode)
        Me.fmeProductDetails.Controls.Add(Me.lblrente)
        Me.fmeProductDetails.Controls.Add(Me.cmbAnnuityType)
        Me.fmeProductDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmeProductDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeProductDetails.Name = "fmeProductDetails"
        Me.fmeProductDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeProductDetails.Size = New System.Drawing.Size(609, 371)
        Me.fmeProductDetails.TabStop = False
        Me.fmeProductDetails.Location = New System.Drawing.Point(8, 148)
        Me.fmeProductDetails.Tag = "459"
        Me.fmeProductDetails.Text = "GENERATION basic plus"
        Me.fmeProductDetails.TabIndex = 0
        '
        'txtShortenedPremiumPaymentTerm
        '
        Me.txtShortenedPremiumPaymentTerm.Location = New System.Drawing.Point(328, 176)
        Me.txtShortenedPremiumPaymentTerm.MaxLength = 2
        Me.txtShortenedPremiumPaymentTerm.Name = "txtShortenedPremiumPaymentTerm"
        Me.txtShortenedPremiumPaymentTerm.Size = New System.Drawing.Size(49, 20)
        Me.txtShortenedPremiumPaymentTerm.Tag = "14039"
        Me.txtShortenedPremiumPaymentTerm.Visible = False
        Me.txtShortenedPremiumPaymentTerm.TabIndex = 0
        '
        'cmdInfo
        '
        Me.cmdInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfo.Location = New System.Drawing.Point(417, 126)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdInfo.UseVisualStyleBackColor = False
        Me.cmdInfo.Text = "?"
        Me.cmdInfo.TabIndex = 1
        '
        'txtCalculationBasisAmount
        '
        Me.txtCalculationBasisAmount.AcceptsReturn = True
        Me.txtCalculationBasisAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCalculationBasisAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCalculationBasisAmount.Location = New System.Drawing.Point(467, 64)
        Me.txtCalculationBasisAmount.MaxLength = 8
        Me.txtCalculationBasisAmount.Name = "txtCalculationBasisAmount"
        Me.txtCalculationBasisAmount.Size = New System.Drawing.Size(97, 20)
        Me.txtCalculationBasisAmount.Tag = "137"
        Me.txtCalculationBasisAmount.TabIndex = 2
        '
        'fmeQuoteOptions
        '
        Me.fmeQuoteOptions.Controls.Add(Me.optBothPremiumTypes)
        Me.fmeQuoteOptions.Controls.Add(Me.optRegularPremium)
        Me.fmeQuoteOptions.Controls.Add(Me.optSinglePremium)
        Me.fmeQuoteOptions.BackColor = System.Drawing.SystemColors.Control
        Me.fmeQuoteOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeQuoteOptions.Location = New System.Drawing.Point(8, 16)
        Me.fmeQuoteOptions.Name = "fmeQuoteOptions"
        Me.fmeQuoteOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeQuoteOptions.Size = New System.Drawing.Size(593, 41)
        Me.fmeQuoteOptions.TabStop = False
        Me.fmeQuoteOptions.Tag = "6647"
        Me.fmeQuoteOptions.Text = "Quote Options"
        Me.fmeQuoteOptions.TabIndex = 3
        '
        'optBothPremiumTypes
        '
        Me.optBothPremiumTypes.BackColor = System.Drawing.SystemColors.Control
        Me.optBothPremiumTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBothPremiumTypes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBothPremiumTypes.Location = New System.Drawing.Point(448, 17)
        Me.optBothPremiumTypes.Name = "optBothPremiumTypes"
        Me.optBothPremiumTypes.Size = New System.Drawing.Size(57, 21)
        Me.optBothPremiumTypes.TabStop = True
        Me.optBothPremiumTypes.Tag = "6644"
        Me.optBothPremiumTypes.Text = "Both"
        Me.optBothPremiumTypes.UseVisualStyleBackColor = False
        Me.optBothPremiumTypes.TabIndex = 0
        '
        'optRegularPremium
        '
        Me.optRegularPremium.BackColor = System.Drawing.SystemColors.Control
        Me.optRegularPremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRegularPremium.Location = New System.Drawing.Point(280, 16)
        Me.optRegularPremium.Name = "optRegularPremium"
        Me.optRegularPremium.Size = New System.Drawing.Size(161, 22)
        Me.optRegularPremium.TabStop = True
        Me.optRegularPremium.Tag = "6643"
        Me.optRegularPremium.Text = "Regular Premium"
        Me.optRegularPremium.UseVisualStyleBackColor = False
        Me.optRegularPremium.TabIndex = 1
        '
        'optSinglePremium
        '
        Me.optSinglePremium.BackColor = System.Drawing.SystemColors.Control
        Me.optSinglePremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSinglePremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSinglePremium.Location = New System.Drawing.Point(112, 16)
        Me.optSinglePremium.Name = "optSinglePremium"
        Me.optSinglePremium.Size = New System.Drawing.Size(121, 22)
        Me.optSinglePremium.TabStop = True
        Me.optSinglePremium.Tag = "6642"
        Me.optSinglePremium.Text = "Single Premium"
        Me.optSinglePremium.UseVisualStyleBackColor = False
        Me.optSinglePremium.TabIndex = 2
        '
        'chkShortPaymentTerm
        '
        Me.chkShortPaymentTerm.BackColor = System.Drawing.SystemColors.Control
        Me.chkShortPaymentTerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShortPaymentTerm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShortPaymentTerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShortPaymentTerm.Location = New System.Drawing.Point(308, 178)
        Me.chkShortPaymentTerm.Name = "chkShortPaymentTerm"
        Me.chkShortPaymentTerm.Size = New System.Drawing.Size(14, 17)
        Me.chkShortPaymentTerm.Tag = "155"
        Me.chkShortPaymentTerm.UseVisualStyleBackColor = False
        Me.chkShortPaymentTerm.TabIndex = 4
        '
        'lblYears
        '
        Me.lblYears.Location = New System.Drawing.Point(379, 130)
        Me.lblYears.Name = "lblYears"
        Me.lblYears.Size = New System.Drawing.Size(34, 17)
        Me.lblYears.Tag = "6617"
        Me.lblYears.Text = "Years"
        Me.lblYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblYears.TabIndex = 5
        '
        'lblCalculationBasis
        '
        Me.lblCalculationBasis.Location = New System.Drawing.Point(3, 64)
        Me.lblCalculationBasis.Name = "lblCalculationBasis"
        Me.lblCalculationBasis.Size = New System.Drawing.Size(126, 21)
        Me.lblCalculationBasis.Tag = "6612"
        Me.lblCalculationBasis.Text = "Calculation Based On"
        Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCalculationBasis.TabIndex = 6
        '
        'lblDurationCode
        '
        Me.lblDurationCode.Location = New System.Drawing.Point(8, 130)
        Me.lblDurationCode.Name = "lblDurationCode"
        Me.lblDurationCode.Size = New System.Drawing.Size(121, 17)
        Me.lblDurationCode.Tag = "6671"
        Me.lblDurationCode.Text = "Selected Option"
        Me.lblDurationCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDurationCode.TabIndex = 7
        '
        'lblCalculationBasisAmount
        '
        Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(347, 66)
        Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
        Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(114, 17)
        Me.lblCalculationBasisAmount.Tag = "6614"
        Me.lblCalculationBasisAmount.Text = "Of"
        Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCalculationBasisAmount.TabIndex = 8
        '
        'cmbCalculationBasis
        '
        Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationBasis.Location = New System.Drawing.Point(136, 64)
        Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
        Me.cmbCalculationBasis.Size = New System.Drawing.Size(185, 21)
        Me.cmbCalculationBasis.Tag = "104"
        Me.cmbCalculationBasis.TabIndex = 9
        '
        'lblIndexationRate
        '
        Me.lblIndexationRate.Location = New System.Drawing.Point(188, 198)
        Me.lblIndexationRate.Name = "lblIndexationRate"
        Me.lblIndexationRate.Size = New System.Drawing.Size(129, 28)
        Me.lblIndexationRate.Tag = "6637"
        Me.lblIndexationRate.Text = "Indexation Rate"
        Me.lblIndexationRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIndexationRate.TabIndex = 10
        '
        'cmbIndexationRate
        '
        Me.cmbIndexationRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndexationRate.Location = New System.Drawing.Point(328, 202)
        Me.cmbIndexationRate.Name = "cmbIndexationRate"
        Me.cmbIndexationRate.Size = New System.Drawing.Size(46, 21)
        Me.cmbIndexationRate.Tag = "104"
        Me.cmbIndexationRate.TabIndex = 11
        '
        'lblSinglePremium
        '
        Me.lblSinglePremium.Location = New System.Drawing.Point(323, 98)
        Me.lblSinglePremium.Name = "lblSinglePremium"
        Me.lblSinglePremium.Size = New System.Drawing.Size(138, 17)
        Me.lblSinglePremium.Tag = "6641"
        Me.lblSinglePremium.Text = "Single Premium Contract"
        Me.lblSinglePremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSinglePremium.TabIndex = 12
        '
        'cmbPremiumFrequency
        '
        Me.cmbPremiumFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPremiumFrequency.Location = New System.Drawing.Point(136, 96)
        Me.cmbPremiumFrequency.Name = "cmbPremiumFrequency"
        Me.cmbPremiumFrequency.Size = New System.Drawing.Size(185, 21)
        Me.cmbPremiumFrequency.Tag = "138"
        Me.cmbPremiumFrequency.TabIndex = 13
        '
        'lblPremiumFrequency
        '
        Me.lblPremiumFrequency.Location = New System.Drawing.Point(8, 98)
        Me.lblPremiumFrequency.Name = "lblPremiumFrequency"
        Me.lblPremiumFrequency.Size = New System.Drawing.Size(121, 17)
        Me.lblPremiumFrequency.Tag = "6606"
        Me.lblPremiumFrequency.Text = "Premium Frequency"
        Me.lblPremiumFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPremiumFrequency.TabIndex = 14
        '
        'cmbDurationCode
        '
        Me.cmbDurationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDurationCode.Location = New System.Drawing.Point(136, 128)
        Me.cmbDurationCode.Name = "cmbDurationCode"
        Me.cmbDurationCode.Size = New System.Drawing.Size(185, 21)
        Me.cmbDurationCode.Tag = "104"
        Me.cmbDurationCode.TabIndex = 15
        '
        'txtSinglePremium
        '
        Me.txtSinglePremium.Location = New System.Drawing.Point(467, 96)
        Me.txtSinglePremium.MaxLength = 8
        Me.txtSinglePremium.Name = "txtSinglePremium"
        Me.txtSinglePremium.Size = New System.Drawing.Size(97, 20)
        Me.txtSinglePremium.Tag = "141"
        Me.txtSinglePremium.TabIndex = 16
        '
        'lblShortenedPremiumPaymentTerm
        '
        Me.lblShortenedPremiumPaymentTerm.Location = New System.Drawing.Point(43, 178)
        Me.lblShortenedPremiumPaymentTerm.Name = "lblShortenedPremiumPaymentTerm"
        Me.lblShortenedPremiumPaymentTerm.Size = New System.Drawing.Size(261, 17)
        Me.lblShortenedPremiumPaymentTerm.Tag = "6655"
        Me.lblShortenedPremiumPaymentTerm.Text = "Shortened Premium Payment Term"
        Me.lblShortenedPremiumPaymentTerm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblShortenedPremiumPaymentTerm.TabIndex = 17
        '
        'cmbGuaranteedPeriod
        '
        Me.cmbGuaranteedPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGuaranteedPeriod.Location = New System.Drawing.Point(328, 152)
        Me.cmbGuaranteedPeriod.Name = "cmbGuaranteedPeriod"
        Me.cmbGuaranteedPeriod.Size = New System.Drawing.Size(49, 21)
        Me.cmbGuaranteedPeriod.Tag = "15693"
        Me.cmbGuaranteedPeriod.TabIndex = 18
        '
        'lblGuaranteedPeriod
        '
        Me.lblGuaranteedPeriod.Location = New System.Drawing.Point(60, 154)
        Me.lblGuaranteedPeriod.Name = "lblGuaranteedPeriod"
        Me.lblGuaranteedPeriod.Size = New System.Drawing.Size(244, 17)
        Me.lblGuaranteedPeriod.Text = "Guarantee Period"
        Me.lblGuaranteedPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuaranteedPeriod.TabIndex = 19
        '
        'lblGPYears
        '
        Me.lblGPYears.Location = New System.Drawing.Point(379, 154)
        Me.lblGPYears.Name = "lblGPYears"
        Me.lblGPYears.Size = New System.Drawing.Size(34, 17)
        Me.lblGPYears.Tag = "6617"
        Me.lblGPYears.Text = "Years"
        Me.lblGPYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGPYears.TabIndex = 20
        '
        'cmbRetirementAgeOrTerm
        '
        Me.cmbRetirementAgeOrTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRetirementAgeOrTerm.Location = New System.Drawing.Point(328, 128)
        Me.cmbRetirementAgeOrTerm.Name = "cmbRetirementAgeOrTerm"
        Me.cmbRetirementAgeOrTerm.Size = New System.Drawing.Size(49, 21)
        Me.cmbRetirementAgeOrTerm.Tag = "15693"
        Me.cmbRetirementAgeOrTerm.TabIndex = 21
        '
        'lblSPPTYears
        '
        Me.lblSPPTYears.Location = New System.Drawing.Point(379, 178)
        Me.lblSPPTYears.Name = "lblSPPTYears"
        Me.lblSPPTYears.Size = New System.Drawing.Size(34, 17)
        Me.lblSPPTYears.Tag = "6617"
        Me.lblSPPTYears.Text = "Years"
        Me.lblSPPTYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSPPTYears.Visible = False
        Me.lblSPPTYears.TabIndex = 22
        '
        'lblSPpaymentMode
        '
        Me.lblSPpaymentMode.Location = New System.Drawing.Point(8, 234)
        Me.lblSPpaymentMode.Name = "lblSPpaymentMode"
        Me.lblSPpaymentMode.Size = New System.Drawing.Size(310, 17)
        Me.lblSPpaymentMode.TabIndex = 23
        Me.lblSPpaymentMode.Text = "Zahlungsweise des Einmalbeitrags:"
        Me.lblSPpaymentMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSPpaymentMode.Visible = False
        '
        'cbSPpaymentMode
        '
        Me.cbSPpaymentMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSPpaymentMode.Location = New System.Drawing.Point(328, 232)
        Me.cbSPpaymentMode.Name = "cbSPpaymentMode"
        Me.cbSPpaymentMode.Size = New System.Drawing.Size(160, 21)
        Me.cbSPpaymentMode.TabIndex = 24
        Me.cbSPpaymentMode.Tag = "104"
        Me.cbSPpaymentMode.Visible = False
        '
        'lblrente
        '
        Me.lblrente.Location = New System.Drawing.Point(8, 262)
        Me.lblrente.Name = "lblrente"
        Me.lblrente.Size = New System.Drawing.Size(310, 17)
        Me.lblrente.TabIndex = 25
        Me.lblrente.Text = "Rentenart:"
        Me.lblrente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAnnuityType
        '
        Me.cmbAnnuityType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnnuityType.Location = New System.Drawing.Point(328, 260)
        Me.cmbAnnuityType.Name = "cmbAnnuityType"
        Me.cmbAnnuityType.Size = New System.Drawing.Size(160, 21)
        Me.cmbAnnuityType.TabIndex = 26
        Me.cmbAnnuityType.Tag = "104"
        '
        'fmePersonalDetails
        '
        Me.fmePersonalDetails.Controls.Add(Me.chkIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.cmbGender)
        Me.fmePersonalDetails.Controls.Add(Me.dtDateofBirth)
        Me.fmePersonalDetails.Controls.Add(Me.lblGender)
        Me.fmePersonalDetails.Controls.Add(Me.lblNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeLast)
        Me.fmePersonalDetails.Controls.Add(Me.lblDisplayAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblDateofBirth)
        Me.fmePersonalDetails.Controls.Add(Me.lblVorname)
        Me.fmePersonalDetails.Controls.Add(Me.txtVorname)
        Me.fmePersonalDetails.Controls.Add(Me.Label13)
        Me.fmePersonalDetails.Controls.Add(Me.txtNachname)
        Me.fmePersonalDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmePersonalDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmePersonalDetails.Location = New System.Drawing.Point(8, 10)
        Me.fmePersonalDetails.Name = "fmePersonalDetails"
        Me.fmePersonalDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmePersonalDetails.TabStop = False
        Me.fmePersonalDetails.Tag = "6600"
        Me.fmePersonalDetails.Text = "Personal Details"
        Me.fmePersonalDetails.Size = New System.Drawing.Size(609, 78)
        Me.fmePersonalDetails.TabIndex = 1
        '
        'chkIsNonSmoker
        '
        Me.chkIsNonSmoker.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsNonSmoker.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsNonSmoker.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNonSmoker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsNonSmoker.Location = New System.Drawing.Point(579, 18)
        Me.chkIsNonSmoker.Name = "chkIsNonSmoker"
        Me.chkIsNonSmoker.Size = New System.Drawing.Size(14, 17)
        Me.chkIsNonSmoker.Tag = "108"
        Me.chkIsNonSmoker.UseVisualStyleBackColor = False
        Me.chkIsNonSmoker.TabIndex = 0
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Location = New System.Drawing.Point(389, 16)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(105, 21)
        Me.cmbGender.Tag = "135"
        Me.cmbGender.TabIndex = 1
        '
        'dtDateofBirth
        '
        Me.dtDateofBirth.Location = New System.Drawing.Point(100, 16)
        Me.dtDateofBirth.Mask = "00-00-0000"
        Me.dtDateofBirth.Name = "dtDateofBirth"
        Me.dtDateofBirth.Size = New System.Drawing.Size(63, 20)
        Me.dtDateofBirth.Tag = "117"
        Me.dtDateofBirth.TabIndex = 2
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(318, 18)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(65, 17)
        Me.lblGender.Tag = "6603"
        Me.lblGender.Text = "Gender"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGender.TabIndex = 3
        '
        'lblNonSmoker
        '
        Me.lblNonSmoker.Location = New System.Drawing.Point(500, 18)
        Me.lblNonSmoker.Name = "lblNonSmoker"
        Me.lblNonSmoker.Size = New System.Drawing.Size(73, 17)
        Me.lblNonSmoker.Tag = "6633"
        Me.lblNonSmoker.Text = "Non Smoker"
        Me.lblNonSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNonSmoker.TabIndex = 4
        '
        'lblAgeLast
        '
        Me.lblAgeLast.Location = New System.Drawing.Point(173, 18)
        Me.lblAgeLast.Name = "lblAgeLast"
        Me.lblAgeLast.Size = New System.Drawing.Size(93, 17)
        Me.lblAgeLast.Text = "Eintrittsalter:"
        Me.lblAgeLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAgeLast.TabIndex = 5
        '
        'lblDisplayAgeAtCommencement
        '
        Me.lblDisplayAgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayAgeAtCommencement.Location = New System.Drawing.Point(271, 16)
        Me.lblDisplayAgeAtCommencement.Name = "lblDisplayAgeAtCommencement"
        Me.lblDisplayAgeAtCommencement.Size = New System.Drawing.Size(41, 20)
        Me.lblDisplayAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDisplayAgeAtCommencement.TabIndex = 6
        '
        'lblDateofBirth
        '
        Me.lblDateofBirth.Location = New System.Drawing.Point(13, 18)
        Me.lblDateofBirth.Name = "lblDateofBirth"
        Me.lblDateofBirth.Size = New System.Drawing.Size(81, 17)
        Me.lblDateofBirth.Tag = "6601"
        Me.lblDateofBirth.Text = "DOB"
        Me.lblDateofBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateofBirth.TabIndex = 7
        '
        'lblVorname
        '
        Me.lblVorname.Location = New System.Drawing.Point(13, 48)
        Me.lblVorname.Name = "lblVorname"
        Me.lblVorname.Size = New System.Drawing.Size(81, 17)
        Me.lblVorname.TabIndex = 8
        Me.lblVorname.Text = "Vorname:"
        Me.lblVorname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVorname
        '
        Me.txtVorname.Location = New System.Drawing.Point(100, 46)
        Me.txtVorname.MaxLength = 30
        Me.txtVorname.Name = "txtVorname"
        Me.txtVorname.Size = New System.Drawing.Size(200, 20)
        Me.txtVorname.TabIndex = 9
        Me.txtVorname.Tag = "133"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(318, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 17)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Nachname:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNachname
        '
        Me.txtNachname.Location = New System.Drawing.Point(389, 46)
        Me.txtNachname.MaxLength = 30
        Me.txtNachname.Name = "txtNachname"
        Me.txtNachname.Size = New System.Drawing.Size(205, 20)
        Me.txtNachname.TabIndex = 11
        Me.txtNachname.Tag = "132"
        '
        'fmeCommonData
        '
        Me.fmeCommonData.Controls.Add(Me.dtPolicyStartDate)
        Me.fmeCommonData.Controls.Add(Me.lblPolicyStartDate)
        Me.fmeCommonData.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCommonData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCommonData.Name = "fmeCommonData"
        Me.fmeCommonData.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeCommonData.Size = New System.Drawing.Size(609, 49)
        Me.fmeCommonData.TabStop = False
        Me.fmeCommonData.Tag = "6604"
        Me.fmeCommonData.Text = "Common Data"
        Me.fmeCommonData.Location = New System.Drawing.Point(8, 92)
        Me.fmeCommonData.TabIndex = 2
        '
        'dtPolicyStartDate
        '
        Me.dtPolicyStartDate.Location = New System.Drawing.Point(136, 19)
        Me.dtPolicyStartDate.Mask = "00-00-0000"
        Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
        Me.dtPolicyStartDate.Size = New System.Drawing.Size(63, 20)
        Me.dtPolicyStartDate.Tag = "139"
        Me.dtPolicyStartDate.TabIndex = 0
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(8, 20)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(121, 17)
        Me.lblPolicyStartDate.Tag = "6605"
        Me.lblPolicyStartDate.Text = "Commencement Date"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPolicyStartDate.TabIndex = 1
        '
        '_SSTab1_TabPage5
        '
        Me._SSTab1_TabPage5.Controls.Add(Me.grpSingleFunds)
        Me._SSTab1_TabPage5.Controls.Add(Me.grpAPM)
        Me._SSTab1_TabPage5.Controls.Add(Me.grpSingleFundstatus)
        Me._SSTab1_TabPage5.Controls.Add(Me.grpGrowthRates)
        Me._SSTab1_TabPage5.Controls.Add(Me.GroupBox1)
        Me._SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage5.Text = "Fondsauswahl"
        Me._SSTab1_TabPage5.TabIndex = 1
        '
        'grpSingleFunds
        '
        Me.grpSingleFunds.Controls.Add(Me.plSF_FENTATIA)
        Me.grpSingleFunds.Controls.Add(Me.plXSEIP)
        Me.grpSingleFunds.Controls.Add(Me.plXSGRN)
        Me.grpSingleFunds.Controls.Add(Me.plXSETH)
        Me.grpSingleFunds.Controls.Add(Me.plXSKN4)
        Me.grpSingleFunds.Controls.Add(Me.plXSDIV)
        Me.grpSingleFunds.Controls.Add(Me.plXMLEM)
        Me.grpSingleFunds.Controls.Add(Me.plXSEIE)
        Me.grpSingleFunds.Controls.Add(Me.plXINAE)
        Me.grpSingleFunds.Controls.Add(Me.plXTNUS)
        Me.grpSingleFunds.Controls.Add(Me.plXSSIT)
        Me.grpSingleFunds.Controls.Add(Me.plXFDEE)
        Me.grpSingleFunds.Controls.Add(Me.plXSEDE)
        Me.grpSingleFunds.Controls.Add(Me.plXSDIT)
        Me.grpSingleFunds.Controls.Add(Me.plXSEIT)
        Me.grpSingleFunds.Controls.Add(Me.plXSKN5)
        Me.grpSingleFunds.Controls.Add(Me.plXUPPB)
        Me.grpSingleFunds.Controls.Add(Me.plXFTPI)
        Me.grpSingleFunds.Controls.Add(Me.plXSEAM)
        Me.grpSingleFunds.Controls.Add(Me.plXSEBM)
        Me.grpSingleFunds.Controls.Add(Me.plXSECM)
        Me.grpSingleFunds.Controls.Add(Me.plXJPRD)
        Me.grpSingleFunds.Controls.Add(Me.plXAERA)
        Me.grpSingleFunds.Controls.Add(Me.plXSEDB)
        Me.grpSingleFunds.Controls.Add(Me.plXSEDD)
        Me.grpSingleFunds.Controls.Add(Me.Label46)
        Me.grpSingleFunds.Controls.Add(Me.Label45)
        Me.grpSingleFunds.Controls.Add(Me.Label43)
        Me.grpSingleFunds.Controls.Add(Me.Label41)
        Me.grpSingleFunds.Controls.Add(Me.Label25)
        Me.grpSingleFunds.Controls.Add(Me.Label42)
        Me.grpSingleFunds.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSingleFunds.Location = New System.Drawing.Point(6, 187)
        Me.grpSingleFunds.Name = "grpSingleFunds"
        Me.grpSingleFunds.Size = New System.Drawing.Size(747, 502)
        Me.grpSingleFunds.TabStop = False
        Me.grpSingleFunds.Visible = False
        Me.grpSingleFunds.TabIndex = 0
        '
        'plSF_FENTATIA
        '
        Me.plSF_FENTATIA.Controls.Add(Me.cb_SF_FENTATIA)
        Me.plSF_FENTATIA.Controls.Add(Me.lblSF_FENTATIA)
        Me.plSF_FENTATIA.BackColor = System.Drawing.Color.LightCyan
        Me.plSF_FENTATIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plSF_FENTATIA.ForeColor = System.Drawing.Color.Black
        Me.plSF_FENTATIA.Location = New System.Drawing.Point(356, 36)
        Me.plSF_FENTATIA.Name = "plSF_FENTATIA"
        Me.plSF_FENTATIA.Size = New System.Drawing.Size(174, 31)
        Me.plSF_FENTATIA.TabIndex = 0
        '
        'cb_SF_FENTATIA
        '
        Me.cb_SF_FENTATIA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cb_SF_FENTATIA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cb_SF_FENTATIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_SF_FENTATIA.FormattingEnabled = True
        Me.cb_SF_FENTATIA.Location = New System.Drawing.Point(122, 4)
        Me.cb_SF_FENTATIA.Name = "cb_SF_FENTATIA"
        Me.cb_SF_FENTATIA.Size = New System.Drawing.Size(46, 21)
        Me.cb_SF_FENTATIA.Tag = "1174"
        Me.cb_SF_FENTATIA.TabIndex = 0
        '
        'lblSF_FENTATIA
        '
        Me.lblSF_FENTATIA.AutoSize = True
        Me.lblSF_FENTATIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSF_FENTATIA.Location = New System.Drawing.Point(3, 0)
        Me.lblSF_FENTATIA.Name = "lblSF_FENTATIA"
        Me.lblSF_FENTATIA.Size = New System.Drawing.Size(69, 26)
        Me.lblSF_FENTATIA.Text = "FENTATIA-Fonds " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Garantien"
        Me.lblSF_FENTATIA.TabIndex = 1
        '
        'plXSEIP
        '
        Me.plXSEIP.Controls.Add(Me.cbXSEIP)
        Me.plXSEIP.Controls.Add(Me.lblXSEIP)
        Me.plXSEIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIP.ForeColor = System.Drawing.Color.Black
        Me.plXSEIP.Location = New System.Drawing.Point(358, 212)
        Me.plXSEIP.Name = "plXSEIP"
        Me.plXSEIP.Size = New System.Drawing.Size(174, 31)
        Me.plXSEIP.TabIndex = 1
        '
        'cbXSEIP
        '
        Me.cbXSEIP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEIP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEIP.FormattingEnabled = True
        Me.cbXSEIP.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEIP.Name = "cbXSEIP"
        Me.cbXSEIP.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEIP.Tag = "1174"
        Me.cbXSEIP.TabIndex = 0
        '
        'lblXSEIP
        '
        Me.lblXSEIP.AutoSize = True
        Me.lblXSEIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIP.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEIP.Name = "lblXSEIP"
        Me.lblXSEIP.Size = New System.Drawing.Size(44, 26)
        Me.lblXSEIP.Text = "Income " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "plus II "
        Me.lblXSEIP.TabIndex = 1
        '
        'plXSGRN
        '
        Me.plXSGRN.Controls.Add(Me.cbXSGRN)
        Me.plXSGRN.Controls.Add(Me.lblXSGRN)
        Me.plXSGRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSGRN.ForeColor = System.Drawing.Color.Black
        Me.plXSGRN.Location = New System.Drawing.Point(182, 464)
        Me.plXSGRN.Name = "plXSGRN"
        Me.plXSGRN.Size = New System.Drawing.Size(174, 31)
        Me.plXSGRN.TabIndex = 2
        '
        'cbXSGRN
        '
        Me.cbXSGRN.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSGRN.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSGRN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSGRN.FormattingEnabled = True
        Me.cbXSGRN.Location = New System.Drawing.Point(122, 4)
        Me.cbXSGRN.Name = "cbXSGRN"
        Me.cbXSGRN.Size = New System.Drawing.Size(46, 21)
        Me.cbXSGRN.Tag = "1174"
        Me.cbXSGRN.TabIndex = 0
        '
        'lblXSGRN
        '
        Me.lblXSGRN.AutoSize = True
        Me.lblXSGRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSGRN.Location = New System.Drawing.Point(3, 0)
        Me.lblXSGRN.Name = "lblXSGRN"
        Me.lblXSGRN.Size = New System.Drawing.Size(75, 26)
        Me.lblXSGRN.Text = "Aktien Chance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Umwelt II"
        Me.lblXSGRN.TabIndex = 1
        '
        'plXSETH
        '
        Me.plXSETH.Controls.Add(Me.cbXSETH)
        Me.plXSETH.Controls.Add(Me.lblXSETH)
        Me.plXSETH.BackColor = System.Drawing.SystemColors.Control
        Me.plXSETH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSETH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSETH.ForeColor = System.Drawing.Color.Black
        Me.plXSETH.Location = New System.Drawing.Point(7, 464)
        Me.plXSETH.Name = "plXSETH"
        Me.plXSETH.Size = New System.Drawing.Size(174, 31)
        Me.plXSETH.TabIndex = 3
        '
        'cbXSETH
        '
        Me.cbXSETH.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSETH.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSETH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSETH.FormattingEnabled = True
        Me.cbXSETH.Location = New System.Drawing.Point(122, 4)
        Me.cbXSETH.Name = "cbXSETH"
        Me.cbXSETH.Size = New System.Drawing.Size(46, 21)
        Me.cbXSETH.Tag = "1174"
        Me.cbXSETH.TabIndex = 0
        '
        'lblXSETH
        '
        Me.lblXSETH.AutoSize = True
        Me.lblXSETH.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSETH.ForeColor = System.Drawing.Color.Black
        Me.lblXSETH.Location = New System.Drawing.Point(3, 0)
        Me.lblXSETH.Name = "lblXSETH"
        Me.lblXSETH.Size = New System.Drawing.Size(85, 26)
        Me.lblXSETH.Text = "Aktien Chance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verantwortung II"
        Me.lblXSETH.TabIndex = 1
        '
        'plXSKN4
        '
        Me.plXSKN4.Controls.Add(Me.cbXSKN4)
        Me.plXSKN4.Controls.Add(Me.lblXSKN4)
        Me.plXSKN4.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN4.ForeColor = System.Drawing.Color.Black
        Me.plXSKN4.Location = New System.Drawing.Point(5, 399)
        Me.plXSKN4.Name = "plXSKN4"
        Me.plXSKN4.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN4.TabIndex = 4
        '
        'cbXSKN4
        '
        Me.cbXSKN4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN4.FormattingEnabled = True
        Me.cbXSKN4.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN4.Name = "cbXSKN4"
        Me.cbXSKN4.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN4.Tag = "1174"
        Me.cbXSKN4.TabIndex = 0
        '
        'lblXSKN4
        '
        Me.lblXSKN4.AutoSize = True
        Me.lblXSKN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSKN4.ForeColor = System.Drawing.Color.Black
        Me.lblXSKN4.Location = New System.Drawing.Point(3, 0)
        Me.lblXSKN4.Name = "lblXSKN4"
        Me.lblXSKN4.Size = New System.Drawing.Size(87, 26)
        Me.lblXSKN4.Text = "VALBEREL M&&G Global" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Themes II"
        Me.lblXSKN4.TabIndex = 1
        '
        'plXSDIV
        '
        Me.plXSDIV.Controls.Add(Me.cbXSDIV)
        Me.plXSDIV.Controls.Add(Me.lblXSDIV)
        Me.plXSDIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSDIV.ForeColor = System.Drawing.Color.Black
        Me.plXSDIV.Location = New System.Drawing.Point(356, 362)
        Me.plXSDIV.Name = "plXSDIV"
        Me.plXSDIV.Size = New System.Drawing.Size(174, 31)
        Me.plXSDIV.TabIndex = 5
        '
        'cbXSDIV
        '
        Me.cbXSDIV.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSDIV.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSDIV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSDIV.FormattingEnabled = True
        Me.cbXSDIV.Location = New System.Drawing.Point(122, 4)
        Me.cbXSDIV.Name = "cbXSDIV"
        Me.cbXSDIV.Size = New System.Drawing.Size(46, 21)
        Me.cbXSDIV.Tag = "1174"
        Me.cbXSDIV.TabIndex = 0
        '
        'lblXSDIV
        '
        Me.lblXSDIV.AutoSize = True
        Me.lblXSDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSDIV.Location = New System.Drawing.Point(3, 0)
        Me.lblXSDIV.Name = "lblXSDIV"
        Me.lblXSDIV.Size = New System.Drawing.Size(86, 13)
        Me.lblXSDIV.Text = "Dividende plus II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblXSDIV.TabIndex = 1
        '
        'plXMLEM
        '
        Me.plXMLEM.Controls.Add(Me.cbXMLEM)
        Me.plXMLEM.Controls.Add(Me.lblXMLEM)
        Me.plXMLEM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXMLEM.ForeColor = System.Drawing.Color.Black
        Me.plXMLEM.Location = New System.Drawing.Point(181, 362)
        Me.plXMLEM.Name = "plXMLEM"
        Me.plXMLEM.Size = New System.Drawing.Size(174, 31)
        Me.plXMLEM.TabIndex = 6
        '
        'cbXMLEM
        '
        Me.cbXMLEM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXMLEM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXMLEM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXMLEM.FormattingEnabled = True
        Me.cbXMLEM.Location = New System.Drawing.Point(122, 4)
        Me.cbXMLEM.Name = "cbXMLEM"
        Me.cbXMLEM.Size = New System.Drawing.Size(46, 21)
        Me.cbXMLEM.Tag = "1174"
        Me.cbXMLEM.TabIndex = 0
        '
        'lblXMLEM
        '
        Me.lblXMLEM.AutoSize = True
        Me.lblXMLEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXMLEM.Location = New System.Drawing.Point(3, 0)
        Me.lblXMLEM.Name = "lblXMLEM"
        Me.lblXMLEM.Size = New System.Drawing.Size(87, 26)
        Me.lblXMLEM.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zukunftsmärkte II"
        Me.lblXMLEM.TabIndex = 1
        '
        'plXSEIE
        '
        Me.plXSEIE.Controls.Add(Me.cbXSEIE)
        Me.plXSEIE.Controls.Add(Me.lblXSEIE)
        Me.plXSEIE.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEIE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEIE.ForeColor = System.Drawing.Color.Black
        Me.plXSEIE.Location = New System.Drawing.Point(6, 362)
        Me.plXSEIE.Name = "plXSEIE"
        Me.plXSEIE.Size = New System.Drawing.Size(174, 31)
        Me.plXSEIE.TabIndex = 7
        '
        'cbXSEIE
        '
        Me.cbXSEIE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEIE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEIE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEIE.FormattingEnabled = True
        Me.cbXSEIE.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEIE.Name = "cbXSEIE"
        Me.cbXSEIE.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEIE.Tag = "1174"
        Me.cbXSEIE.TabIndex = 0
        '
        'lblXSEIE
        '
        Me.lblXSEIE.AutoSize = True
        Me.lblXSEIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIE.ForeColor = System.Drawing.Color.Black
        Me.lblXSEIE.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEIE.Name = "lblXSEIE"
        Me.lblXSEIE.Size = New System.Drawing.Size(74, 26)
        Me.lblXSEIE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "International II"
        Me.lblXSEIE.TabIndex = 1
        '
        'plXINAE
        '
        Me.plXINAE.Controls.Add(Me.cbXINAE)
        Me.plXINAE.Controls.Add(Me.lblXINAE)
        Me.plXINAE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXINAE.ForeColor = System.Drawing.Color.Black
        Me.plXINAE.Location = New System.Drawing.Point(531, 325)
        Me.plXINAE.Name = "plXINAE"
        Me.plXINAE.Size = New System.Drawing.Size(174, 31)
        Me.plXINAE.TabIndex = 8
        '
        'cbXINAE
        '
        Me.cbXINAE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXINAE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXINAE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXINAE.FormattingEnabled = True
        Me.cbXINAE.Location = New System.Drawing.Point(122, 4)
        Me.cbXINAE.Name = "cbXINAE"
        Me.cbXINAE.Size = New System.Drawing.Size(46, 21)
        Me.cbXINAE.Tag = "1174"
        Me.cbXINAE.TabIndex = 0
        '
        'lblXINAE
        '
        Me.lblXINAE.AutoSize = True
        Me.lblXINAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXINAE.Location = New System.Drawing.Point(3, 0)
        Me.lblXINAE.Name = "lblXINAE"
        Me.lblXINAE.Size = New System.Drawing.Size(42, 26)
        Me.lblXINAE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Asien II"
        Me.lblXINAE.TabIndex = 1
        '
        'plXTNUS
        '
        Me.plXTNUS.Controls.Add(Me.cbXTNUS)
        Me.plXTNUS.Controls.Add(Me.lblXTNUS)
        Me.plXTNUS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXTNUS.ForeColor = System.Drawing.Color.Black
        Me.plXTNUS.Location = New System.Drawing.Point(356, 325)
        Me.plXTNUS.Name = "plXTNUS"
        Me.plXTNUS.Size = New System.Drawing.Size(174, 31)
        Me.plXTNUS.TabIndex = 9
        '
        'cbXTNUS
        '
        Me.cbXTNUS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXTNUS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXTNUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXTNUS.FormattingEnabled = True
        Me.cbXTNUS.Location = New System.Drawing.Point(122, 4)
        Me.cbXTNUS.Name = "cbXTNUS"
        Me.cbXTNUS.Size = New System.Drawing.Size(46, 21)
        Me.cbXTNUS.Tag = "1174"
        Me.cbXTNUS.TabIndex = 0
        '
        'lblXTNUS
        '
        Me.lblXTNUS.AutoSize = True
        Me.lblXTNUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXTNUS.Location = New System.Drawing.Point(3, 0)
        Me.lblXTNUS.Name = "lblXTNUS"
        Me.lblXTNUS.Size = New System.Drawing.Size(39, 26)
        Me.lblXTNUS.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USA II"
        Me.lblXTNUS.TabIndex = 1
        '
        'plXSSIT
        '
        Me.plXSSIT.Controls.Add(Me.cbXSSIT)
        Me.plXSSIT.Controls.Add(Me.lblXSSIT)
        Me.plXSSIT.BackColor = System.Drawing.SystemColors.Control
        Me.plXSSIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSSIT.ForeColor = System.Drawing.Color.Black
        Me.plXSSIT.Location = New System.Drawing.Point(356, 274)
        Me.plXSSIT.Name = "plXSSIT"
        Me.plXSSIT.Size = New System.Drawing.Size(174, 31)
        Me.plXSSIT.TabIndex = 10
        '
        'cbXSSIT
        '
        Me.cbXSSIT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSSIT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSSIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSSIT.FormattingEnabled = True
        Me.cbXSSIT.Location = New System.Drawing.Point(122, 4)
        Me.cbXSSIT.Name = "cbXSSIT"
        Me.cbXSSIT.Size = New System.Drawing.Size(46, 21)
        Me.cbXSSIT.Tag = "1174"
        Me.cbXSSIT.TabIndex = 0
        '
        'lblXSSIT
        '
        Me.lblXSSIT.AutoSize = True
        Me.lblXSSIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSSIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSSIT.Name = "lblXSSIT"
        Me.lblXSSIT.Size = New System.Drawing.Size(60, 13)
        Me.lblXSSIT.Text = "GB Index II"
        Me.lblXSSIT.TabIndex = 1
        '
        'plXFDEE
        '
        Me.plXFDEE.Controls.Add(Me.cbXFDEE)
        Me.plXFDEE.Controls.Add(Me.lblXFDEE)
        Me.plXFDEE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXFDEE.ForeColor = System.Drawing.Color.Black
        Me.plXFDEE.Location = New System.Drawing.Point(181, 325)
        Me.plXFDEE.Name = "plXFDEE"
        Me.plXFDEE.Size = New System.Drawing.Size(174, 31)
        Me.plXFDEE.TabIndex = 11
        '
        'cbXFDEE
        '
        Me.cbXFDEE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXFDEE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXFDEE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXFDEE.FormattingEnabled = True
        Me.cbXFDEE.Location = New System.Drawing.Point(122, 4)
        Me.cbXFDEE.Name = "cbXFDEE"
        Me.cbXFDEE.Size = New System.Drawing.Size(46, 21)
        Me.cbXFDEE.Tag = "1174"
        Me.cbXFDEE.TabIndex = 0
        '
        'lblXFDEE
        '
        Me.lblXFDEE.AutoSize = True
        Me.lblXFDEE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXFDEE.Location = New System.Drawing.Point(3, 0)
        Me.lblXFDEE.Name = "lblXFDEE"
        Me.lblXFDEE.Size = New System.Drawing.Size(50, 26)
        Me.lblXFDEE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II"
        Me.lblXFDEE.TabIndex = 1
        '
        'plXSEDE
        '
        Me.plXSEDE.Controls.Add(Me.cbXSEDE)
        Me.plXSEDE.Controls.Add(Me.lblXSEDE)
        Me.plXSEDE.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDE.ForeColor = System.Drawing.Color.Black
        Me.plXSEDE.Location = New System.Drawing.Point(6, 325)
        Me.plXSEDE.Name = "plXSEDE"
        Me.plXSEDE.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDE.TabIndex = 12
        '
        'cbXSEDE
        '
        Me.cbXSEDE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEDE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEDE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEDE.FormattingEnabled = True
        Me.cbXSEDE.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEDE.Name = "cbXSEDE"
        Me.cbXSEDE.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEDE.Tag = "1174"
        Me.cbXSEDE.TabIndex = 0
        '
        'lblXSEDE
        '
        Me.lblXSEDE.AutoSize = True
        Me.lblXSEDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDE.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDE.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDE.Name = "lblXSEDE"
        Me.lblXSEDE.Size = New System.Drawing.Size(55, 26)
        Me.lblXSEDE.Text = "Deutsche " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aktien II"
        Me.lblXSEDE.TabIndex = 1
        '
        'plXSDIT
        '
        Me.plXSDIT.Controls.Add(Me.cbXSDIT)
        Me.plXSDIT.Controls.Add(Me.lblXSDIT)
        Me.plXSDIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSDIT.ForeColor = System.Drawing.Color.Black
        Me.plXSDIT.Location = New System.Drawing.Point(181, 274)
        Me.plXSDIT.Name = "plXSDIT"
        Me.plXSDIT.Size = New System.Drawing.Size(174, 31)
        Me.plXSDIT.TabIndex = 13
        '
        'cbXSDIT
        '
        Me.cbXSDIT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSDIT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSDIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSDIT.FormattingEnabled = True
        Me.cbXSDIT.Location = New System.Drawing.Point(122, 4)
        Me.cbXSDIT.Name = "cbXSDIT"
        Me.cbXSDIT.Size = New System.Drawing.Size(46, 21)
        Me.cbXSDIT.Tag = "1174"
        Me.cbXSDIT.TabIndex = 0
        '
        'lblXSDIT
        '
        Me.lblXSDIT.AutoSize = True
        Me.lblXSDIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSDIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSDIT.Name = "lblXSDIT"
        Me.lblXSDIT.Size = New System.Drawing.Size(59, 13)
        Me.lblXSDIT.Text = "US Index II"
        Me.lblXSDIT.TabIndex = 1
        '
        'plXSEIT
        '
        Me.plXSEIT.Controls.Add(Me.cbXSEIT)
        Me.plXSEIT.Controls.Add(Me.lblXSEIT)
        Me.plXSEIT.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEIT.ForeColor = System.Drawing.Color.Black
        Me.plXSEIT.Location = New System.Drawing.Point(6, 274)
        Me.plXSEIT.Name = "plXSEIT"
        Me.plXSEIT.Size = New System.Drawing.Size(173, 31)
        Me.plXSEIT.TabIndex = 14
        '
        'cbXSEIT
        '
        Me.cbXSEIT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEIT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEIT.FormattingEnabled = True
        Me.cbXSEIT.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEIT.Name = "cbXSEIT"
        Me.cbXSEIT.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEIT.Tag = "1174"
        Me.cbXSEIT.TabIndex = 0
        '
        'lblXSEIT
        '
        Me.lblXSEIT.AutoSize = True
        Me.lblXSEIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIT.ForeColor = System.Drawing.Color.Black
        Me.lblXSEIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSEIT.Name = "lblXSEIT"
        Me.lblXSEIT.Size = New System.Drawing.Size(67, 13)
        Me.lblXSEIT.Text = "Euro Index II"
        Me.lblXSEIT.TabIndex = 1
        '
        'plXSKN5
        '
        Me.plXSKN5.Controls.Add(Me.cbXSKN5)
        Me.plXSKN5.Controls.Add(Me.lblXSKN5)
        Me.plXSKN5.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN5.ForeColor = System.Drawing.Color.Black
        Me.plXSKN5.Location = New System.Drawing.Point(181, 175)
        Me.plXSKN5.Name = "plXSKN5"
        Me.plXSKN5.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN5.TabIndex = 15
        '
        'cbXSKN5
        '
        Me.cbXSKN5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN5.FormattingEnabled = True
        Me.cbXSKN5.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN5.Name = "cbXSKN5"
        Me.cbXSKN5.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN5.Tag = "1174"
        Me.cbXSKN5.TabIndex = 0
        '
        'lblXSKN5
        '
        Me.lblXSKN5.AutoSize = True
        Me.lblXSKN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSKN5.Location = New System.Drawing.Point(3, 0)
        Me.lblXSKN5.Name = "lblXSKN5"
        Me.lblXSKN5.Size = New System.Drawing.Size(88, 26)
        Me.lblXSKN5.Text = "VALBEREL M&&G" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Optimal Income II"
        Me.lblXSKN5.TabIndex = 1
        '
        'plXUPPB
        '
        Me.plXUPPB.Controls.Add(Me.cbXUPPB)
        Me.plXUPPB.Controls.Add(Me.lblXUPPB)
        Me.plXUPPB.BackColor = System.Drawing.SystemColors.Control
        Me.plXUPPB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXUPPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXUPPB.ForeColor = System.Drawing.Color.Black
        Me.plXUPPB.Location = New System.Drawing.Point(6, 175)
        Me.plXUPPB.Name = "plXUPPB"
        Me.plXUPPB.Size = New System.Drawing.Size(174, 31)
        Me.plXUPPB.TabIndex = 16
        '
        'cbXUPPB
        '
        Me.cbXUPPB.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXUPPB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXUPPB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXUPPB.FormattingEnabled = True
        Me.cbXUPPB.Location = New System.Drawing.Point(122, 4)
        Me.cbXUPPB.Name = "cbXUPPB"
        Me.cbXUPPB.Size = New System.Drawing.Size(46, 21)
        Me.cbXUPPB.Tag = "1174"
        Me.cbXUPPB.TabIndex = 0
        '
        'lblXUPPB
        '
        Me.lblXUPPB.AutoSize = True
        Me.lblXUPPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXUPPB.ForeColor = System.Drawing.Color.Black
        Me.lblXUPPB.Location = New System.Drawing.Point(3, 0)
        Me.lblXUPPB.Name = "lblXUPPB"
        Me.lblXUPPB.Size = New System.Drawing.Size(62, 26)
        Me.lblXUPPB.Text = "Perspektive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Balance II"
        Me.lblXUPPB.TabIndex = 1
        '
        'plXFTPI
        '
        Me.plXFTPI.Controls.Add(Me.cbXFTPI)
        Me.plXFTPI.Controls.Add(Me.lblXFTPI)
        Me.plXFTPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXFTPI.ForeColor = System.Drawing.Color.Black
        Me.plXFTPI.Location = New System.Drawing.Point(531, 139)
        Me.plXFTPI.Name = "plXFTPI"
        Me.plXFTPI.Size = New System.Drawing.Size(174, 31)
        Me.plXFTPI.TabIndex = 17
        '
        'cbXFTPI
        '
        Me.cbXFTPI.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXFTPI.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXFTPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXFTPI.FormattingEnabled = True
        Me.cbXFTPI.Location = New System.Drawing.Point(122, 4)
        Me.cbXFTPI.Name = "cbXFTPI"
        Me.cbXFTPI.Size = New System.Drawing.Size(46, 21)
        Me.cbXFTPI.Tag = "1174"
        Me.cbXFTPI.TabIndex = 0
        '
        'lblXFTPI
        '
        Me.lblXFTPI.AutoSize = True
        Me.lblXFTPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXFTPI.Location = New System.Drawing.Point(3, 0)
        Me.lblXFTPI.Name = "lblXFTPI"
        Me.lblXFTPI.Size = New System.Drawing.Size(74, 26)
        Me.lblXFTPI.Text = "Perspektive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "International II"
        Me.lblXFTPI.TabIndex = 1
        '
        'plXSEAM
        '
        Me.plXSEAM.Controls.Add(Me.cbXSEAM)
        Me.plXSEAM.Controls.Add(Me.lblXSEAM)
        Me.plXSEAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEAM.ForeColor = System.Drawing.Color.Black
        Me.plXSEAM.Location = New System.Drawing.Point(356, 139)
        Me.plXSEAM.Name = "plXSEAM"
        Me.plXSEAM.Size = New System.Drawing.Size(174, 31)
        Me.plXSEAM.TabIndex = 18
        '
        'cbXSEAM
        '
        Me.cbXSEAM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEAM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEAM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEAM.FormattingEnabled = True
        Me.cbXSEAM.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEAM.Name = "cbXSEAM"
        Me.cbXSEAM.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEAM.Tag = "1174"
        Me.cbXSEAM.TabIndex = 0
        '
        'lblXSEAM
        '
        Me.lblXSEAM.AutoSize = True
        Me.lblXSEAM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEAM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEAM.Name = "lblXSEAM"
        Me.lblXSEAM.Size = New System.Drawing.Size(92, 13)
        Me.lblXSEAM.Text = "Euro Dynamisch II"
        Me.lblXSEAM.TabIndex = 1
        '
        'plXSEBM
        '
        Me.plXSEBM.Controls.Add(Me.cbXSEBM)
        Me.plXSEBM.Controls.Add(Me.lblXSEBM)
        Me.plXSEBM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEBM.ForeColor = System.Drawing.Color.Black
        Me.plXSEBM.Location = New System.Drawing.Point(181, 139)
        Me.plXSEBM.Name = "plXSEBM"
        Me.plXSEBM.Size = New System.Drawing.Size(174, 31)
        Me.plXSEBM.TabIndex = 19
        '
        'cbXSEBM
        '
        Me.cbXSEBM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEBM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEBM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEBM.FormattingEnabled = True
        Me.cbXSEBM.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEBM.Name = "cbXSEBM"
        Me.cbXSEBM.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEBM.Tag = "1174"
        Me.cbXSEBM.TabIndex = 0
        '
        'lblXSEBM
        '
        Me.lblXSEBM.AutoSize = True
        Me.lblXSEBM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEBM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEBM.Name = "lblXSEBM"
        Me.lblXSEBM.Size = New System.Drawing.Size(103, 13)
        Me.lblXSEBM.Text = "Euro Ausgewogen II"
        Me.lblXSEBM.TabIndex = 1
        '
        'plXSECM
        '
        Me.plXSECM.Controls.Add(Me.cbXSECM)
        Me.plXSECM.Controls.Add(Me.lblXSECM)
        Me.plXSECM.BackColor = System.Drawing.SystemColors.Control
        Me.plXSECM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSECM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSECM.ForeColor = System.Drawing.Color.Black
        Me.plXSECM.Location = New System.Drawing.Point(6, 139)
        Me.plXSECM.Name = "plXSECM"
        Me.plXSECM.Size = New System.Drawing.Size(174, 31)
        Me.plXSECM.TabIndex = 20
        '
        'cbXSECM
        '
        Me.cbXSECM.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSECM.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSECM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSECM.FormattingEnabled = True
        Me.cbXSECM.Location = New System.Drawing.Point(122, 4)
        Me.cbXSECM.Name = "cbXSECM"
        Me.cbXSECM.Size = New System.Drawing.Size(46, 21)
        Me.cbXSECM.Tag = "1174"
        Me.cbXSECM.TabIndex = 0
        '
        'lblXSECM
        '
        Me.lblXSECM.AutoSize = True
        Me.lblXSECM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSECM.ForeColor = System.Drawing.Color.Black
        Me.lblXSECM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSECM.Name = "lblXSECM"
        Me.lblXSECM.Size = New System.Drawing.Size(107, 26)
        Me.lblXSECM.Text = "Euro " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sicherheitsorientiert II"
        Me.lblXSECM.TabIndex = 1
        '
        'plXJPRD
        '
        Me.plXJPRD.Controls.Add(Me.cbXJPRD)
        Me.plXJPRD.Controls.Add(Me.lblXJPRD)
        Me.plXJPRD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXJPRD.ForeColor = System.Drawing.Color.Black
        Me.plXJPRD.Location = New System.Drawing.Point(356, 88)
        Me.plXJPRD.Name = "plXJPRD"
        Me.plXJPRD.Size = New System.Drawing.Size(174, 31)
        Me.plXJPRD.TabIndex = 21
        '
        'cbXJPRD
        '
        Me.cbXJPRD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXJPRD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXJPRD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXJPRD.FormattingEnabled = True
        Me.cbXJPRD.Location = New System.Drawing.Point(122, 4)
        Me.cbXJPRD.Name = "cbXJPRD"
        Me.cbXJPRD.Size = New System.Drawing.Size(46, 21)
        Me.cbXJPRD.Tag = "1174"
        Me.cbXJPRD.TabIndex = 0
        '
        'lblXJPRD
        '
        Me.lblXJPRD.AutoSize = True
        Me.lblXJPRD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXJPRD.Location = New System.Drawing.Point(3, 0)
        Me.lblXJPRD.Name = "lblXJPRD"
        Me.lblXJPRD.Size = New System.Drawing.Size(67, 26)
        Me.lblXJPRD.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dynamisch II"
        Me.lblXJPRD.TabIndex = 1
        '
        'plXAERA
        '
        Me.plXAERA.Controls.Add(Me.cbXAERA)
        Me.plXAERA.Controls.Add(Me.lblXAERA)
        Me.plXAERA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXAERA.ForeColor = System.Drawing.Color.Black
        Me.plXAERA.Location = New System.Drawing.Point(181, 88)
        Me.plXAERA.Name = "plXAERA"
        Me.plXAERA.Size = New System.Drawing.Size(174, 31)
        Me.plXAERA.TabIndex = 22
        '
        'cbXAERA
        '
        Me.cbXAERA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXAERA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXAERA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXAERA.FormattingEnabled = True
        Me.cbXAERA.Location = New System.Drawing.Point(122, 4)
        Me.cbXAERA.Name = "cbXAERA"
        Me.cbXAERA.Size = New System.Drawing.Size(46, 21)
        Me.cbXAERA.Tag = "1174"
        Me.cbXAERA.TabIndex = 0
        '
        'lblXAERA
        '
        Me.lblXAERA.AutoSize = True
        Me.lblXAERA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXAERA.Location = New System.Drawing.Point(3, 0)
        Me.lblXAERA.Name = "lblXAERA"
        Me.lblXAERA.Size = New System.Drawing.Size(78, 26)
        Me.lblXAERA.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ausgewogen II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblXAERA.TabIndex = 1
        '
        'plXSEDB
        '
        Me.plXSEDB.Controls.Add(Me.cbXSEDB)
        Me.plXSEDB.Controls.Add(Me.lblXSEDB)
        Me.plXSEDB.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDB.ForeColor = System.Drawing.Color.Black
        Me.plXSEDB.Location = New System.Drawing.Point(6, 88)
        Me.plXSEDB.Name = "plXSEDB"
        Me.plXSEDB.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDB.TabIndex = 23
        '
        'cbXSEDB
        '
        Me.cbXSEDB.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEDB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEDB.FormattingEnabled = True
        Me.cbXSEDB.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEDB.Name = "cbXSEDB"
        Me.cbXSEDB.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEDB.Tag = "1174"
        Me.cbXSEDB.TabIndex = 0
        '
        'lblXSEDB
        '
        Me.lblXSEDB.AutoSize = True
        Me.lblXSEDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDB.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDB.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDB.Name = "lblXSEDB"
        Me.lblXSEDB.Size = New System.Drawing.Size(50, 26)
        Me.lblXSEDB.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblXSEDB.TabIndex = 1
        '
        'plXSEDD
        '
        Me.plXSEDD.Controls.Add(Me.cbXSEDD)
        Me.plXSEDD.Controls.Add(Me.lblXSEDD)
        Me.plXSEDD.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDD.ForeColor = System.Drawing.Color.Black
        Me.plXSEDD.Location = New System.Drawing.Point(6, 35)
        Me.plXSEDD.Name = "plXSEDD"
        Me.plXSEDD.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDD.TabIndex = 24
        '
        'cbXSEDD
        '
        Me.cbXSEDD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSEDD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSEDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSEDD.FormattingEnabled = True
        Me.cbXSEDD.Location = New System.Drawing.Point(122, 4)
        Me.cbXSEDD.Name = "cbXSEDD"
        Me.cbXSEDD.Size = New System.Drawing.Size(46, 21)
        Me.cbXSEDD.Tag = "1174"
        Me.cbXSEDD.TabIndex = 0
        '
        'lblXSEDD
        '
        Me.lblXSEDD.AutoSize = True
        Me.lblXSEDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDD.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDD.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDD.Name = "lblXSEDD"
        Me.lblXSEDD.Size = New System.Drawing.Size(55, 26)
        Me.lblXSEDD.Text = "Geldwerte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblXSEDD.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(5, 443)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(258, 13)
        Me.Label46.Text = "Aktienfonds mit Schwerpunkt Nachhaltigkeit"
        Me.Label46.TabIndex = 25
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 308)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.Text = "Aktienfonds"
        Me.Label45.TabIndex = 26
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 255)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 13)
        Me.Label43.Text = "Indexfonds"
        Me.Label43.TabIndex = 27
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 69)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 13)
        Me.Label41.Text = "Rentenfonds"
        Me.Label41.TabIndex = 28
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(98, 13)
        Me.Label25.Text = "Geldmarktfonds"
        Me.Label25.TabIndex = 29
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 122)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.Text = "Mischfonds"
        Me.Label42.TabIndex = 30
        '
        'grpAPM
        '
        Me.grpAPM.Controls.Add(Me.Label16)
        Me.grpAPM.Controls.Add(Me.Label15)
        Me.grpAPM.Controls.Add(Me.Label14)
        Me.grpAPM.Controls.Add(Me.Label12)
        Me.grpAPM.Controls.Add(Me.cbApm)
        Me.grpAPM.Controls.Add(Me.cbFentatiaApm)
        Me.grpAPM.Location = New System.Drawing.Point(6, 187)
        Me.grpAPM.Name = "grpAPM"
        Me.grpAPM.Size = New System.Drawing.Size(713, 62)
        Me.grpAPM.TabStop = False
        Me.grpAPM.Text = "FENTATIA-Fonds mit Automatisches Portfolio Management"
        Me.grpAPM.Visible = False
        Me.grpAPM.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(576, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.Text = "%"
        Me.Label16.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(220, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.Text = "%"
        Me.Label15.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(327, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(182, 13)
        Me.Label14.Text = "Automatisches Portfolio Management"
        Me.Label14.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(86, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.Text = "FENTATIA-Fonds:"
        Me.Label12.TabIndex = 3
        '
        'cbApm
        '
        Me.cbApm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbApm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbApm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbApm.FormattingEnabled = True
        Me.cbApm.Location = New System.Drawing.Point(524, 27)
        Me.cbApm.Name = "cbApm"
        Me.cbApm.Size = New System.Drawing.Size(46, 21)
        Me.cbApm.TabIndex = 4
        '
        'cbFentatiaApm
        '
        Me.cbFentatiaApm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbFentatiaApm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFentatiaApm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFentatiaApm.FormattingEnabled = True
        Me.cbFentatiaApm.Location = New System.Drawing.Point(168, 27)
        Me.cbFentatiaApm.Name = "cbFentatiaApm"
        Me.cbFentatiaApm.Size = New System.Drawing.Size(46, 21)
        Me.cbFentatiaApm.TabIndex = 5
        '
        'grpSingleFundstatus
        '
        Me.grpSingleFundstatus.Controls.Add(Me.Label17)
        Me.grpSingleFundstatus.Controls.Add(Me.cmdResetSingleFunds)
        Me.grpSingleFundstatus.Controls.Add(Me.lblFundsLeft)
        Me.grpSingleFundstatus.Controls.Add(Me.lblFundPercentleft)
        Me.grpSingleFundstatus.Location = New System.Drawing.Point(369, 92)
        Me.grpSingleFundstatus.Name = "grpSingleFundstatus"
        Me.grpSingleFundstatus.Size = New System.Drawing.Size(384, 89)
        Me.grpSingleFundstatus.TabStop = False
        Me.grpSingleFundstatus.Text = "Information zur Fondsauswahl  "
        Me.grpSingleFundstatus.Visible = False
        Me.grpSingleFundstatus.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(167, 13)
        Me.Label17.Text = "Mindestanteil pro Fonds sind 5 %. "
        Me.Label17.Visible = False
        Me.Label17.TabIndex = 0
        '
        'cmdResetSingleFunds
        '
        Me.cmdResetSingleFunds.Location = New System.Drawing.Point(6, 59)
        Me.cmdResetSingleFunds.Name = "cmdResetSingleFunds"
        Me.cmdResetSingleFunds.Size = New System.Drawing.Size(219, 22)
        Me.cmdResetSingleFunds.Text = "Alle Eingaben zurücksetzen"
        Me.cmdResetSingleFunds.UseVisualStyleBackColor = True
        Me.cmdResetSingleFunds.TabIndex = 1
        '
        'lblFundsLeft
        '
        Me.lblFundsLeft.AutoSize = True
        Me.lblFundsLeft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFundsLeft.Location = New System.Drawing.Point(7, 36)
        Me.lblFundsLeft.Name = "lblFundsLeft"
        Me.lblFundsLeft.Size = New System.Drawing.Size(159, 13)
        Me.lblFundsLeft.Text = "Maximal wählbare Fonds: 0"
        Me.lblFundsLeft.TabIndex = 2
        '
        'lblFundPercentleft
        '
        Me.lblFundPercentleft.AutoSize = True
        Me.lblFundPercentleft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFundPercentleft.Location = New System.Drawing.Point(6, 15)
        Me.lblFundPercentleft.Name = "lblFundPercentleft"
        Me.lblFundPercentleft.Size = New System.Drawing.Size(163, 13)
        Me.lblFundPercentleft.Text = "Zu vergebener Prozentwert"
        Me.lblFundPercentleft.TabIndex = 3
        '
        'grpGrowthRates
        '
        Me.grpGrowthRates.Controls.Add(Me.optBrutto)
        Me.grpGrowthRates.Controls.Add(Me.optNetto)
        Me.grpGrowthRates.Controls.Add(Me.cmbFundGrowthGroup)
        Me.grpGrowthRates.Controls.Add(Me.cmbFundGrowthRate)
        Me.grpGrowthRates.Location = New System.Drawing.Point(369, 6)
        Me.grpGrowthRates.Name = "grpGrowthRates"
        Me.grpGrowthRates.Size = New System.Drawing.Size(384, 80)
        Me.grpGrowthRates.TabStop = False
        Me.grpGrowthRates.TabIndex = 3
        '
        'optBrutto
        '
        Me.optBrutto.Location = New System.Drawing.Point(10, 44)
        Me.optBrutto.Name = "optBrutto"
        Me.optBrutto.Size = New System.Drawing.Size(182, 30)
        Me.optBrutto.Text = "Wertentwicklung (brutto) für Beispielrechnung"
        Me.optBrutto.UseVisualStyleBackColor = True
        Me.optBrutto.TabIndex = 0
        '
        'optNetto
        '
        Me.optNetto.Location = New System.Drawing.Point(10, 12)
        Me.optNetto.Name = "optNetto"
        Me.optNetto.Size = New System.Drawing.Size(164, 32)
        Me.optNetto.TabStop = True
        Me.optNetto.Text = "Wertentwicklung (netto) für Beispielrechnung"
        Me.optNetto.UseVisualStyleBackColor = True
        Me.optNetto.TabIndex = 1
        '
        'cmbFundGrowthGroup
        '
        Me.cmbFundGrowthGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbFundGrowthGroup.FormattingEnabled = True
        Me.cmbFundGrowthGroup.Location = New System.Drawing.Point(201, 19)
        Me.cmbFundGrowthGroup.Name = "cmbFundGrowthGroup"
        Me.cmbFundGrowthGroup.Size = New System.Drawing.Size(111, 21)
        Me.cmbFundGrowthGroup.Tag = "143"
        Me.cmbFundGrowthGroup.TabIndex = 2
        '
        'cmbFundGrowthRate
        '
        Me.cmbFundGrowthRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundGrowthRate.Location = New System.Drawing.Point(318, 19)
        Me.cmbFundGrowthRate.Name = "cmbFundGrowthRate"
        Me.cmbFundGrowthRate.Size = New System.Drawing.Size(60, 21)
        Me.cmbFundGrowthRate.Tag = "116"
        Me.cmbFundGrowthRate.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdFENTATIA)
        Me.GroupBox1.Controls.Add(Me.rbUWPwithSF)
        Me.GroupBox1.Controls.Add(Me.rbUWPwithAPM)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.rbSF)
        Me.GroupBox1.Controls.Add(Me.rbAPM)
        Me.GroupBox1.Controls.Add(Me.rbFENTATIA)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 175)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.TabIndex = 4
        '
        'cmdFENTATIA
        '
        Me.cmdFENTATIA.Location = New System.Drawing.Point(304, 12)
        Me.cmdFENTATIA.Name = "cmdFENTATIA"
        Me.cmdFENTATIA.Size = New System.Drawing.Size(45, 33)
        Me.cmdFENTATIA.UseVisualStyleBackColor = True
        Me.cmdFENTATIA.Text = "?"
        Me.cmdFENTATIA.TabIndex = 0
        '
        'rbUWPwithSF
        '
        Me.rbUWPwithSF.AutoSize = True
        Me.rbUWPwithSF.Location = New System.Drawing.Point(7, 145)
        Me.rbUWPwithSF.Name = "rbUWPwithSF"
        Me.rbUWPwithSF.Size = New System.Drawing.Size(156, 17)
        Me.rbUWPwithSF.Text = "FENTATIA-Fonds mit Einzelfonds"
        Me.rbUWPwithSF.UseVisualStyleBackColor = True
        Me.rbUWPwithSF.TabIndex = 1
        '
        'rbUWPwithAPM
        '
        Me.rbUWPwithAPM.AutoSize = True
        Me.rbUWPwithAPM.Location = New System.Drawing.Point(6, 122)
        Me.rbUWPwithAPM.Name = "rbUWPwithAPM"
        Me.rbUWPwithAPM.Size = New System.Drawing.Size(280, 17)
        Me.rbUWPwithAPM.Text = "FENTATIA-Fonds mit Automatischem Portfolio Management"
        Me.rbUWPwithAPM.UseVisualStyleBackColor = True
        Me.rbUWPwithAPM.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(328, 21)
        Me.Label11.Text = "Kombination der Investmentbausteine"
        Me.Label11.TabIndex = 3
        '
        'rbSF
        '
        Me.rbSF.AutoSize = True
        Me.rbSF.Location = New System.Drawing.Point(6, 78)
        Me.rbSF.Name = "rbSF"
        Me.rbSF.Size = New System.Drawing.Size(79, 17)
        Me.rbSF.Text = "Einzelfonds"
        Me.rbSF.UseVisualStyleBackColor = True
        Me.rbSF.TabIndex = 4
        '
        'rbAPM
        '
        Me.rbAPM.AutoSize = True
        Me.rbAPM.Location = New System.Drawing.Point(6, 55)
        Me.rbAPM.Name = "rbAPM"
        Me.rbAPM.Size = New System.Drawing.Size(200, 17)
        Me.rbAPM.Text = "Automatisches Portfolio Management"
        Me.rbAPM.UseVisualStyleBackColor = True
        Me.rbAPM.TabIndex = 5
        '
        'rbFENTATIA
        '
        Me.rbFENTATIA.AutoSize = True
        Me.rbFENTATIA.Location = New System.Drawing.Point(6, 32)
        Me.rbFENTATIA.Name = "rbFENTATIA"
        Me.rbFENTATIA.Size = New System.Drawing.Size(148, 17)
        Me.rbFENTATIA.Text = "FENTATIA-Fonds mit Garantien"
        Me.rbFENTATIA.UseVisualStyleBackColor = True
        Me.rbFENTATIA.TabIndex = 6
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeOccupation)
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeCalculationDetails)
        Me._SSTab1_TabPage1.Controls.Add(Me.grpWOP)
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeBenefits)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage1.Text = "Zusatzoptionen"
        Me._SSTab1_TabPage1.TabIndex = 2
        '
        'fmeOccupation
        '
        Me.fmeOccupation.Controls.Add(Me.lblOccupationClass)
        Me.fmeOccupation.Controls.Add(Me.Berufsklasse)
        Me.fmeOccupation.Controls.Add(Me.cmdEducationInfo)
        Me.fmeOccupation.Controls.Add(Me.cmdOccupationInfo)
        Me.fmeOccupation.Controls.Add(Me.cmbDeskWorkAllocation)
        Me.fmeOccupation.Controls.Add(Me.Label3)
        Me.fmeOccupation.Controls.Add(Me.cmbEducation)
        Me.fmeOccupation.Controls.Add(Me.Label4)
        Me.fmeOccupation.Controls.Add(Me.cmbOccupation)
        Me.fmeOccupation.Controls.Add(Me.lblOccupation)
        Me.fmeOccupation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeOccupation.Name = "fmeOccupation"
        Me.fmeOccupation.Size = New System.Drawing.Size(674, 108)
        Me.fmeOccupation.TabStop = False
        Me.fmeOccupation.Text = "Angaben zum Beruf"
        Me.fmeOccupation.Location = New System.Drawing.Point(4, 89)
        Me.fmeOccupation.TabIndex = 0
        '
        'lblOccupationClass
        '
        Me.lblOccupationClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOccupationClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOccupationClass.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOccupationClass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOccupationClass.Location = New System.Drawing.Point(602, 71)
        Me.lblOccupationClass.Name = "lblOccupationClass"
        Me.lblOccupationClass.Size = New System.Drawing.Size(33, 20)
        Me.lblOccupationClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOccupationClass.Visible = False
        Me.lblOccupationClass.TabIndex = 0
        '
        'Berufsklasse
        '
        Me.Berufsklasse.AutoSize = True
        Me.Berufsklasse.Location = New System.Drawing.Point(523, 74)
        Me.Berufsklasse.Name = "Berufsklasse"
        Me.Berufsklasse.Size = New System.Drawing.Size(73, 13)
        Me.Berufsklasse.Text = " Berufsklasse:"
        Me.Berufsklasse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Berufsklasse.Visible = False
        Me.Berufsklasse.TabIndex = 1
        '
        'cmdEducationInfo
        '
        Me.cmdEducationInfo.Location = New System.Drawing.Point(641, 42)
        Me.cmdEducationInfo.Name = "cmdEducationInfo"
        Me.cmdEducationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdEducationInfo.UseVisualStyleBackColor = True
        Me.cmdEducationInfo.Text = "?"
        Me.cmdEducationInfo.TabIndex = 2
        '
        'cmdOccupationInfo
        '
        Me.cmdOccupationInfo.Location = New System.Drawing.Point(641, 15)
        Me.cmdOccupationInfo.Name = "cmdOccupationInfo"
        Me.cmdOccupationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdOccupationInfo.UseVisualStyleBackColor = True
        Me.cmdOccupationInfo.Text = "?"
        Me.cmdOccupationInfo.TabIndex = 3
        '
        'cmbDeskWorkAllocation
        '
        Me.cmbDeskWorkAllocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeskWorkAllocation.Enabled = False
        Me.cmbDeskWorkAllocation.FormattingEnabled = True
        Me.cmbDeskWorkAllocation.Location = New System.Drawing.Point(167, 71)
        Me.cmbDeskWorkAllocation.Name = "cmbDeskWorkAllocation"
        Me.cmbDeskWorkAllocation.Size = New System.Drawing.Size(138, 21)
        Me.cmbDeskWorkAllocation.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 13)
        Me.Label3.Text = "Anteil der Bürotätigkeit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.TabIndex = 5
        '
        'cmbEducation
        '
        Me.cmbEducation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEducation.Enabled = False
        Me.cmbEducation.FormattingEnabled = True
        Me.cmbEducation.Location = New System.Drawing.Point(167, 46)
        Me.cmbEducation.Name = "cmbEducation"
        Me.cmbEducation.Size = New System.Drawing.Size(468, 21)
        Me.cmbEducation.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.CausesValidation = False
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 29)
        Me.Label4.Text = "Bildungs-/Berufsabschluss (höchster Abschluss):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.TabIndex = 7
        '
        'cmbOccupation
        '
        Me.cmbOccupation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOccupation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOccupation.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOccupation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOccupation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOccupation.Location = New System.Drawing.Point(167, 19)
        Me.cmbOccupation.Name = "cmbOccupation"
        Me.cmbOccupation.Size = New System.Drawing.Size(468, 21)
        Me.cmbOccupation.Sorted = True
        Me.cmbOccupation.Tag = ""
        Me.cmbOccupation.Text = "(Beruf eingeben)"
        Me.cmbOccupation.TabIndex = 8
        '
        'lblOccupation
        '
        Me.lblOccupation.Location = New System.Drawing.Point(12, 22)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(148, 13)
        Me.lblOccupation.Tag = ""
        Me.lblOccupation.Text = "Beruf:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOccupation.TabIndex = 9
        '
        'fmeCalculationDetails
        '
        Me.fmeCalculationDetails.Controls.Add(Me.cmdPostClaimEscalationInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.cmdPreClaimIndexationInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.cmdMaxAgeOfCoverInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.Label5)
        Me.fmeCalculationDetails.Controls.Add(Me.txtCoverageEndAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriodMonths)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbBUDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbClaimEndAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblRetirementAge)
        Me.fmeCalculationDetails.Controls.Add(Me.Label7)
        Me.fmeCalculationDetails.Controls.Add(Me.txtMonatsrente)
        Me.fmeCalculationDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCalculationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCalculationDetails.Name = "fmeCalculationDetails"
        Me.fmeCalculationDetails.Size = New System.Drawing.Size(674, 98)
        Me.fmeCalculationDetails.TabStop = False
        Me.fmeCalculationDetails.Text = "Berufsunfähigkeitsrente"
        Me.fmeCalculationDetails.Location = New System.Drawing.Point(3, 203)
        Me.fmeCalculationDetails.TabIndex = 1
        '
        'cmdPostClaimEscalationInfo
        '
        Me.cmdPostClaimEscalationInfo.Location = New System.Drawing.Point(594, 68)
        Me.cmdPostClaimEscalationInfo.Name = "cmdPostClaimEscalationInfo"
        Me.cmdPostClaimEscalationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdPostClaimEscalationInfo.UseVisualStyleBackColor = True
        Me.cmdPostClaimEscalationInfo.Text = "?"
        Me.cmdPostClaimEscalationInfo.TabIndex = 0
        '
        'cmdPreClaimIndexationInfo
        '
        Me.cmdPreClaimIndexationInfo.Location = New System.Drawing.Point(251, 68)
        Me.cmdPreClaimIndexationInfo.Name = "cmdPreClaimIndexationInfo"
        Me.cmdPreClaimIndexationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdPreClaimIndexationInfo.UseVisualStyleBackColor = True
        Me.cmdPreClaimIndexationInfo.Text = "?"
        Me.cmdPreClaimIndexationInfo.TabIndex = 1
        '
        'cmdMaxAgeOfCoverInfo
        '
        Me.cmdMaxAgeOfCoverInfo.Location = New System.Drawing.Point(594, 39)
        Me.cmdMaxAgeOfCoverInfo.Name = "cmdMaxAgeOfCoverInfo"
        Me.cmdMaxAgeOfCoverInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdMaxAgeOfCoverInfo.UseVisualStyleBackColor = True
        Me.cmdMaxAgeOfCoverInfo.Text = "?"
        Me.cmdMaxAgeOfCoverInfo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.CausesValidation = False
        Me.Label5.Location = New System.Drawing.Point(319, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 13)
        Me.Label5.Text = "Versicherungsdauer bis Lebensjahr:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.TabIndex = 3
        '
        'txtCoverageEndAge
        '
        Me.txtCoverageEndAge.BackColor = System.Drawing.SystemColors.Control
        Me.txtCoverageEndAge.Enabled = False
        Me.txtCoverageEndAge.Location = New System.Drawing.Point(514, 42)
        Me.txtCoverageEndAge.Name = "txtCoverageEndAge"
        Me.txtCoverageEndAge.Size = New System.Drawing.Size(74, 20)
        Me.txtCoverageEndAge.TabIndex = 4
        '
        'lblDeferredPeriodMonths
        '
        Me.lblDeferredPeriodMonths.AutoSize = True
        Me.lblDeferredPeriodMonths.Location = New System.Drawing.Point(248, 45)
        Me.lblDeferredPeriodMonths.Name = "lblDeferredPeriodMonths"
        Me.lblDeferredPeriodMonths.Size = New System.Drawing.Size(43, 13)
        Me.lblDeferredPeriodMonths.Text = "Monate"
        Me.lblDeferredPeriodMonths.TabIndex = 5
        '
        'cmbPreClaimIndexation
        '
        Me.cmbPreClaimIndexation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreClaimIndexation.Enabled = False
        Me.cmbPreClaimIndexation.FormattingEnabled = True
        Me.cmbPreClaimIndexation.Location = New System.Drawing.Point(167, 68)
        Me.cmbPreClaimIndexation.Name = "cmbPreClaimIndexation"
        Me.cmbPreClaimIndexation.Size = New System.Drawing.Size(76, 21)
        Me.cmbPreClaimIndexation.TabIndex = 6
        '
        'lblPreClaimIndexation
        '
        Me.lblPreClaimIndexation.AutoSize = True
        Me.lblPreClaimIndexation.Location = New System.Drawing.Point(25, 72)
        Me.lblPreClaimIndexation.Name = "lblPreClaimIndexation"
        Me.lblPreClaimIndexation.Size = New System.Drawing.Size(135, 13)
        Me.lblPreClaimIndexation.Text = "Erhöhung vor Leistungsfall:"
        Me.lblPreClaimIndexation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPreClaimIndexation.TabIndex = 7
        '
        'cmbBUDeferredPeriod
        '
        Me.cmbBUDeferredPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBUDeferredPeriod.FormattingEnabled = True
        Me.cmbBUDeferredPeriod.Location = New System.Drawing.Point(167, 41)
        Me.cmbBUDeferredPeriod.Name = "cmbBUDeferredPeriod"
        Me.cmbBUDeferredPeriod.Size = New System.Drawing.Size(76, 21)
        Me.cmbBUDeferredPeriod.TabIndex = 8
        '
        'lblDeferredPeriod
        '
        Me.lblDeferredPeriod.Location = New System.Drawing.Point(25, 45)
        Me.lblDeferredPeriod.Name = "lblDeferredPeriod"
        Me.lblDeferredPeriod.Size = New System.Drawing.Size(135, 13)
        Me.lblDeferredPeriod.Text = "Karenzzeit:"
        Me.lblDeferredPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDeferredPeriod.TabIndex = 9
        '
        'cmbPostClaimEscalation
        '
        Me.cmbPostClaimEscalation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPostClaimEscalation.FormattingEnabled = True
        Me.cmbPostClaimEscalation.Location = New System.Drawing.Point(514, 68)
        Me.cmbPostClaimEscalation.Name = "cmbPostClaimEscalation"
        Me.cmbPostClaimEscalation.Size = New System.Drawing.Size(75, 21)
        Me.cmbPostClaimEscalation.TabIndex = 10
        '
        'lblPostClaimEscalation
        '
        Me.lblPostClaimEscalation.Location = New System.Drawing.Point(341, 71)
        Me.lblPostClaimEscalation.Name = "lblPostClaimEscalation"
        Me.lblPostClaimEscalation.Size = New System.Drawing.Size(167, 13)
        Me.lblPostClaimEscalation.Text = "Erhöhung im Leistungsfall:"
        Me.lblPostClaimEscalation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPostClaimEscalation.TabIndex = 11
        '
        'cmbClaimEndAge
        '
        Me.cmbClaimEndAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClaimEndAge.FormattingEnabled = True
        Me.cmbClaimEndAge.Location = New System.Drawing.Point(513, 15)
        Me.cmbClaimEndAge.Name = "cmbClaimEndAge"
        Me.cmbClaimEndAge.Size = New System.Drawing.Size(75, 21)
        Me.cmbClaimEndAge.TabIndex = 12
        '
        'lblRetirementAge
        '
        Me.lblRetirementAge.CausesValidation = False
        Me.lblRetirementAge.Location = New System.Drawing.Point(336, 16)
        Me.lblRetirementAge.Name = "lblRetirementAge"
        Me.lblRetirementAge.Size = New System.Drawing.Size(172, 13)
        Me.lblRetirementAge.Text = "Leistungsdauer bis Lebensjahr:"
        Me.lblRetirementAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRetirementAge.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(25, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.Text = "Monatsrente:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.TabIndex = 14
        '
        'txtMonatsrente
        '
        Me.txtMonatsrente.Location = New System.Drawing.Point(167, 13)
        Me.txtMonatsrente.MaxLength = 5
        Me.txtMonatsrente.Name = "txtMonatsrente"
        Me.txtMonatsrente.Size = New System.Drawing.Size(108, 20)
        Me.txtMonatsrente.TabIndex = 15
        '
        'grpWOP
        '
        Me.grpWOP.Controls.Add(Me.CmbWopIndexationRate)
        Me.grpWOP.Controls.Add(Me.cmdWopIndexationInfo)
        Me.grpWOP.Controls.Add(Me.Label8)
        Me.grpWOP.Name = "grpWOP"
        Me.grpWOP.Size = New System.Drawing.Size(674, 62)
        Me.grpWOP.TabStop = False
        Me.grpWOP.Text = "Beitragsbefreiung bei Berufsunfähigkeit"
        Me.grpWOP.Location = New System.Drawing.Point(4, 307)
        Me.grpWOP.TabIndex = 2
        '
        'CmbWopIndexationRate
        '
        Me.CmbWopIndexationRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWopIndexationRate.FormattingEnabled = True
        Me.CmbWopIndexationRate.Location = New System.Drawing.Point(283, 19)
        Me.CmbWopIndexationRate.Name = "CmbWopIndexationRate"
        Me.CmbWopIndexationRate.Size = New System.Drawing.Size(75, 21)
        Me.CmbWopIndexationRate.TabIndex = 0
        '
        'cmdWopIndexationInfo
        '
        Me.cmdWopIndexationInfo.Location = New System.Drawing.Point(364, 19)
        Me.cmdWopIndexationInfo.Name = "cmdWopIndexationInfo"
        Me.cmdWopIndexationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdWopIndexationInfo.UseVisualStyleBackColor = True
        Me.cmdWopIndexationInfo.Text = "?"
        Me.cmdWopIndexationInfo.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(226, 13)
        Me.Label8.Text = "Erhöhung des Hauptvertrages im Leistungsfall:"
        Me.Label8.TabIndex = 2
        '
        'fmeBenefits
        '
        Me.fmeBenefits.Controls.Add(Me.cmdWOPBenefitInfo)
        Me.fmeBenefits.Controls.Add(Me.Label6)
        Me.fmeBenefits.Controls.Add(Me.Label1)
        Me.fmeBenefits.Controls.Add(Me.cmbBU)
        Me.fmeBenefits.Controls.Add(Me.cmbWaiverOfPremium)
        Me.fmeBenefits.Controls.Add(Me.ctlLabel3)
        Me.fmeBenefits.BackColor = System.Drawing.SystemColors.Control
        Me.fmeBenefits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeBenefits.Location = New System.Drawing.Point(4, 3)
        Me.fmeBenefits.Name = "fmeBenefits"
        Me.fmeBenefits.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeBenefits.TabStop = False
        Me.fmeBenefits.Text = "Auswahl von Zusatzoptionen"
        Me.fmeBenefits.Size = New System.Drawing.Size(392, 80)
        Me.fmeBenefits.TabIndex = 3
        '
        'cmdWOPBenefitInfo
        '
        Me.cmdWOPBenefitInfo.Location = New System.Drawing.Point(359, 45)
        Me.cmdWOPBenefitInfo.Name = "cmdWOPBenefitInfo"
        Me.cmdWOPBenefitInfo.Size = New System.Drawing.Size(23, 23)
        Me.cmdWOPBenefitInfo.UseVisualStyleBackColor = True
        Me.cmdWOPBenefitInfo.Text = "?"
        Me.cmdWOPBenefitInfo.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(305, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.Text = "Jahre"
        Me.Label6.Visible = False
        Me.Label6.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 21)
        Me.Label1.Tag = ""
        Me.Label1.Text = "Berufsunfähigkeitsrente:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.TabIndex = 2
        '
        'cmbBU
        '
        Me.cmbBU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBU.FormattingEnabled = True
        Me.cmbBU.Location = New System.Drawing.Point(261, 20)
        Me.cmbBU.Name = "cmbBU"
        Me.cmbBU.Size = New System.Drawing.Size(121, 21)
        Me.cmbBU.Tag = "104"
        Me.cmbBU.TabIndex = 3
        '
        'cmbWaiverOfPremium
        '
        Me.cmbWaiverOfPremium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaiverOfPremium.Location = New System.Drawing.Point(261, 46)
        Me.cmbWaiverOfPremium.Name = "cmbWaiverOfPremium"
        Me.cmbWaiverOfPremium.Size = New System.Drawing.Size(94, 21)
        Me.cmbWaiverOfPremium.Tag = "102"
        Me.cmbWaiverOfPremium.TabIndex = 4
        '
        'ctlLabel3
        '
        Me.ctlLabel3.Location = New System.Drawing.Point(4, 45)
        Me.ctlLabel3.Name = "ctlLabel3"
        Me.ctlLabel3.Size = New System.Drawing.Size(251, 23)
        Me.ctlLabel3.Tag = ""
        Me.ctlLabel3.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.ctlLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctlLabel3.TabIndex = 5
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.freLoadings)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage2.Text = " ÄA – Zuschläge"
        Me._SSTab1_TabPage2.TabIndex = 3
        '
        'freLoadings
        '
        Me.freLoadings.Controls.Add(Me.lblBURating)
        Me.freLoadings.Controls.Add(Me.txtBU_PercentAdd)
        Me.freLoadings.Controls.Add(Me.txtBU_PerMilleDuration)
        Me.freLoadings.Controls.Add(Me.txtBU_PerMilleAddition)
        Me.freLoadings.Controls.Add(Me._lblLoading_WOP)
        Me.freLoadings.Controls.Add(Me.txtWOP_PercentAdd)
        Me.freLoadings.Controls.Add(Me.txtWOP_PerMilleDuration)
        Me.freLoadings.Controls.Add(Me.txtWOP_PerMilleAddition)
        Me.freLoadings.Controls.Add(Me.lblPerMilleAddition)
        Me.freLoadings.Controls.Add(Me.lblPerMilleDuration)
        Me.freLoadings.Controls.Add(Me.lblPercentAddition)
        Me.freLoadings.Controls.Add(Me.lblLoadingsInstructions)
        Me.freLoadings.BackColor = System.Drawing.SystemColors.Control
        Me.freLoadings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.freLoadings.Location = New System.Drawing.Point(14, 15)
        Me.freLoadings.Name = "freLoadings"
        Me.freLoadings.Padding = New System.Windows.Forms.Padding(0)
        Me.freLoadings.Size = New System.Drawing.Size(720, 452)
        Me.freLoadings.TabStop = False
        Me.freLoadings.Text = "Ratings"
        Me.freLoadings.Tag = "15615"
        Me.freLoadings.TabIndex = 0
        '
        'lblBURating
        '
        Me.lblBURating.Location = New System.Drawing.Point(3, 50)
        Me.lblBURating.Name = "lblBURating"
        Me.lblBURating.Size = New System.Drawing.Size(265, 19)
        Me.lblBURating.Tag = ""
        Me.lblBURating.Text = "Berufsunfähigkeitsrente:"
        Me.lblBURating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBURating.Visible = False
        Me.lblBURating.TabIndex = 0
        '
        'txtBU_PercentAdd
        '
        Me.txtBU_PercentAdd.AcceptsReturn = True
        Me.txtBU_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBU_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBU_PercentAdd.Location = New System.Drawing.Point(557, 50)
        Me.txtBU_PercentAdd.MaxLength = 3
        Me.txtBU_PercentAdd.Name = "txtBU_PercentAdd"
        Me.txtBU_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtBU_PercentAdd.Tag = "15658"
        Me.txtBU_PercentAdd.Visible = False
        Me.txtBU_PercentAdd.TabIndex = 1
        '
        'txtBU_PerMilleDuration
        '
        Me.txtBU_PerMilleDuration.AcceptsReturn = True
        Me.txtBU_PerMilleDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBU_PerMilleDuration.Enabled = False
        Me.txtBU_PerMilleDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBU_PerMilleDuration.Location = New System.Drawing.Point(421, 50)
        Me.txtBU_PerMilleDuration.MaxLength = 2
        Me.txtBU_PerMilleDuration.Name = "txtBU_PerMilleDuration"
        Me.txtBU_PerMilleDuration.Size = New System.Drawing.Size(57, 20)
        Me.txtBU_PerMilleDuration.Tag = "15658"
        Me.txtBU_PerMilleDuration.Visible = False
        Me.txtBU_PerMilleDuration.TabIndex = 2
        '
        'txtBU_PerMilleAddition
        '
        Me.txtBU_PerMilleAddition.AcceptsReturn = True
        Me.txtBU_PerMilleAddition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBU_PerMilleAddition.Enabled = False
        Me.txtBU_PerMilleAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBU_PerMilleAddition.Location = New System.Drawing.Point(274, 50)
        Me.txtBU_PerMilleAddition.MaxLength = 3
        Me.txtBU_PerMilleAddition.Name = "txtBU_PerMilleAddition"
        Me.txtBU_PerMilleAddition.Size = New System.Drawing.Size(57, 20)
        Me.txtBU_PerMilleAddition.Tag = "15658"
        Me.txtBU_PerMilleAddition.Visible = False
        Me.txtBU_PerMilleAddition.TabIndex = 3
        '
        '_lblLoading_WOP
        '
        Me._lblLoading_WOP.Location = New System.Drawing.Point(3, 117)
        Me._lblLoading_WOP.Name = "_lblLoading_WOP"
        Me._lblLoading_WOP.Size = New System.Drawing.Size(264, 19)
        Me._lblLoading_WOP.Tag = ""
        Me._lblLoading_WOP.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me._lblLoading_WOP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblLoading_WOP.Visible = False
        Me._lblLoading_WOP.TabIndex = 4
        '
        'txtWOP_PercentAdd
        '
        Me.txtWOP_PercentAdd.AcceptsReturn = True
        Me.txtWOP_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOP_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOP_PercentAdd.Location = New System.Drawing.Point(557, 117)
        Me.txtWOP_PercentAdd.MaxLength = 3
        Me.txtWOP_PercentAdd.Name = "txtWOP_PercentAdd"
        Me.txtWOP_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtWOP_PercentAdd.Tag = "15658"
        Me.txtWOP_PercentAdd.Visible = False
        Me.txtWOP_PercentAdd.TabIndex = 5
        '
        'txtWOP_PerMilleDuration
        '
        Me.txtWOP_PerMilleDuration.AcceptsReturn = True
        Me.txtWOP_PerMilleDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOP_PerMilleDuration.Enabled = False
        Me.txtWOP_PerMilleDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOP_PerMilleDuration.Location = New System.Drawing.Point(421, 114)
        Me.txtWOP_PerMilleDuration.MaxLength = 2
        Me.txtWOP_PerMilleDuration.Name = "txtWOP_PerMilleDuration"
        Me.txtWOP_PerMilleDuration.Size = New System.Drawing.Size(57, 20)
        Me.txtWOP_PerMilleDuration.Tag = "15658"
        Me.txtWOP_PerMilleDuration.Visible = False
        Me.txtWOP_PerMilleDuration.TabIndex = 6
        '
        'txtWOP_PerMilleAddition
        '
        Me.txtWOP_PerMilleAddition.AcceptsReturn = True
        Me.txtWOP_PerMilleAddition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOP_PerMilleAddition.Enabled = False
        Me.txtWOP_PerMilleAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOP_PerMilleAddition.Location = New System.Drawing.Point(273, 114)
        Me.txtWOP_PerMilleAddition.MaxLength = 3
        Me.txtWOP_PerMilleAddition.Name = "txtWOP_PerMilleAddition"
        Me.txtWOP_PerMilleAddition.Size = New System.Drawing.Size(57, 20)
        Me.txtWOP_PerMilleAddition.Tag = "15658"
        Me.txtWOP_PerMilleAddition.Visible = False
        Me.txtWOP_PerMilleAddition.TabIndex = 7
        '
        'lblPerMilleAddition
        '
        Me.lblPerMilleAddition.Location = New System.Drawing.Point(243, 16)
        Me.lblPerMilleAddition.Name = "lblPerMilleAddition"
        Me.lblPerMilleAddition.Size = New System.Drawing.Size(119, 27)
        Me.lblPerMilleAddition.Tag = ""
        Me.lblPerMilleAddition.Text = "Promille"
        Me.lblPerMilleAddition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPerMilleAddition.TabIndex = 8
        '
        'lblPerMilleDuration
        '
        Me.lblPerMilleDuration.Location = New System.Drawing.Point(360, 16)
        Me.lblPerMilleDuration.Name = "lblPerMilleDuration"
        Me.lblPerMilleDuration.Size = New System.Drawing.Size(178, 27)
        Me.lblPerMilleDuration.Tag = ""
        Me.lblPerMilleDuration.Text = "Jahre"
        Me.lblPerMilleDuration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPerMilleDuration.TabIndex = 9
        '
        'lblPercentAddition
        '
        Me.lblPercentAddition.Location = New System.Drawing.Point(510, 16)
        Me.lblPercentAddition.Name = "lblPercentAddition"
        Me.lblPercentAddition.Size = New System.Drawing.Size(151, 27)
        Me.lblPercentAddition.Tag = ""
        Me.lblPercentAddition.Text = "Prozent"
        Me.lblPercentAddition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPercentAddition.TabIndex = 10
        '
        'lblLoadingsInstructions
        '
        Me.lblLoadingsInstructions.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadingsInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadingsInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadingsInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadingsInstructions.Location = New System.Drawing.Point(125, 308)
        Me.lblLoadingsInstructions.Name = "lblLoadingsInstructions"
        Me.lblLoadingsInstructions.Size = New System.Drawing.Size(489, 48)
        Me.lblLoadingsInstructions.Text = "Bitte Maus benutzen, um ein Feld zu aktivieren."
        Me.lblLoadingsInstructions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLoadingsInstructions.TabIndex = 11
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.lblRecalcMessage)
        Me._SSTab1_TabPage3.Controls.Add(Me.Label10)
        Me._SSTab1_TabPage3.Controls.Add(Me.Label9)
        Me._SSTab1_TabPage3.Controls.Add(Me.OptIncreasedPremium)
        Me._SSTab1_TabPage3.Controls.Add(Me.OptDecreasedBenefit)
        Me._SSTab1_TabPage3.Controls.Add(Me.groupBoxFundGrowthDecBenefit)
        Me._SSTab1_TabPage3.Controls.Add(Me.GrpCobe)
        Me._SSTab1_TabPage3.Controls.Add(Me.fmeResultFundGrowth)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage3.Text = "Ergebnis"
        Me._SSTab1_TabPage3.TabIndex = 4
        '
        'lblRecalcMessage
        '
        Me.lblRecalcMessage.AutoSize = True
        Me.lblRecalcMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecalcMessage.Location = New System.Drawing.Point(19, 8)
        Me.lblRecalcMessage.Name = "lblRecalcMessage"
        Me.lblRecalcMessage.Size = New System.Drawing.Size(576, 13)
        Me.lblRecalcMessage.Text = "Der angegebene Beitrag ist zu gering. Die Berechnung wurde mit angepassten Werten" & " durchgeführt."
        Me.lblRecalcMessage.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(248, 13)
        Me.Label10.Text = "Berechnung mit angepasstem Versicherungsschutz"
        Me.Label10.Location = New System.Drawing.Point(19, 314)
        Me.Label10.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 13)
        Me.Label9.Text = "Berechnung mit angepasstem Beitrag"
        Me.Label9.TabIndex = 2
        '
        'OptIncreasedPremium
        '
        Me.OptIncreasedPremium.AutoSize = True
        Me.OptIncreasedPremium.Checked = True
        Me.OptIncreasedPremium.Location = New System.Drawing.Point(307, 38)
        Me.OptIncreasedPremium.Name = "OptIncreasedPremium"
        Me.OptIncreasedPremium.Size = New System.Drawing.Size(14, 13)
        Me.OptIncreasedPremium.TabStop = True
        Me.OptIncreasedPremium.UseVisualStyleBackColor = True
        Me.OptIncreasedPremium.TabIndex = 3
        '
        'OptDecreasedBenefit
        '
        Me.OptDecreasedBenefit.AutoSize = True
        Me.OptDecreasedBenefit.Name = "OptDecreasedBenefit"
        Me.OptDecreasedBenefit.Size = New System.Drawing.Size(14, 13)
        Me.OptDecreasedBenefit.UseVisualStyleBackColor = True
        Me.OptDecreasedBenefit.Location = New System.Drawing.Point(307, 314)
        Me.OptDecreasedBenefit.TabIndex = 4
        '
        'groupBoxFundGrowthDecBenefit
        '
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelMatValDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelPremTextDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.groupBoxOptionsDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelMonthlyAnnValueDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelsinglePremiumTextDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelGMVDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabeldynmaicGesRenteDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabeldynamicGesamteRentValDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelGuaranteedMatValDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelMatValueDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelmonthlyAnnValDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelPremValDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.LabelsinglepremAmountDecBenefit)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.lblCRKdec)
        Me.groupBoxFundGrowthDecBenefit.Controls.Add(Me.lblresCRKdec)
        Me.groupBoxFundGrowthDecBenefit.BackColor = System.Drawing.SystemColors.Control
        Me.groupBoxFundGrowthDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.groupBoxFundGrowthDecBenefit.Name = "groupBoxFundGrowthDecBenefit"
        Me.groupBoxFundGrowthDecBenefit.Padding = New System.Windows.Forms.Padding(0)
        Me.groupBoxFundGrowthDecBenefit.TabStop = False
        Me.groupBoxFundGrowthDecBenefit.Tag = ""
        Me.groupBoxFundGrowthDecBenefit.Text = "Ergebnis"
        Me.groupBoxFundGrowthDecBenefit.Visible = False
        Me.groupBoxFundGrowthDecBenefit.Location = New System.Drawing.Point(11, 332)
        Me.groupBoxFundGrowthDecBenefit.Size = New System.Drawing.Size(609, 245)
        Me.groupBoxFundGrowthDecBenefit.TabIndex = 5
        '
        'LabelMatValDecBenefit
        '
        Me.LabelMatValDecBenefit.Location = New System.Drawing.Point(312, 18)
        Me.LabelMatValDecBenefit.Name = "LabelMatValDecBenefit"
        Me.LabelMatValDecBenefit.Size = New System.Drawing.Size(161, 31)
        Me.LabelMatValDecBenefit.Tag = "6628"
        Me.LabelMatValDecBenefit.Text = "Maturity Value at 0%"
        Me.LabelMatValDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelMatValDecBenefit.TabIndex = 0
        '
        'LabelPremTextDecBenefit
        '
        Me.LabelPremTextDecBenefit.Name = "LabelPremTextDecBenefit"
        Me.LabelPremTextDecBenefit.Size = New System.Drawing.Size(161, 17)
        Me.LabelPremTextDecBenefit.Text = "??? Premium"
        Me.LabelPremTextDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelPremTextDecBenefit.Location = New System.Drawing.Point(9, 51)
        Me.LabelPremTextDecBenefit.TabIndex = 1
        '
        'groupBoxOptionsDecBenefit
        '
        Me.groupBoxOptionsDecBenefit.Controls.Add(Me.LabelBUDecBenefit)
        Me.groupBoxOptionsDecBenefit.Controls.Add(Me.LabelBUValueDecBenefit)
        Me.groupBoxOptionsDecBenefit.Controls.Add(Me.LabelWOPDecBenefit)
        Me.groupBoxOptionsDecBenefit.Controls.Add(Me.LabelWOPValueDecBenefit)
        Me.groupBoxOptionsDecBenefit.BackColor = System.Drawing.SystemColors.Control
        Me.groupBoxOptionsDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.groupBoxOptionsDecBenefit.Name = "groupBoxOptionsDecBenefit"
        Me.groupBoxOptionsDecBenefit.Padding = New System.Windows.Forms.Padding(0)
        Me.groupBoxOptionsDecBenefit.Size = New System.Drawing.Size(609, 114)
        Me.groupBoxOptionsDecBenefit.TabStop = False
        Me.groupBoxOptionsDecBenefit.Tag = "175"
        Me.groupBoxOptionsDecBenefit.Text = "Ergebnis - Zusatzoptionen"
        Me.groupBoxOptionsDecBenefit.Location = New System.Drawing.Point(0, 130)
        Me.groupBoxOptionsDecBenefit.TabIndex = 2
        '
        'LabelBUDecBenefit
        '
        Me.LabelBUDecBenefit.Location = New System.Drawing.Point(11, 20)
        Me.LabelBUDecBenefit.Name = "LabelBUDecBenefit"
        Me.LabelBUDecBenefit.Size = New System.Drawing.Size(159, 23)
        Me.LabelBUDecBenefit.Tag = ""
        Me.LabelBUDecBenefit.Text = "Monatsrente Berufsunfähigkeit:"
        Me.LabelBUDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelBUDecBenefit.TabIndex = 0
        '
        'LabelBUValueDecBenefit
        '
        Me.LabelBUValueDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelBUValueDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBUValueDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelBUValueDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelBUValueDecBenefit.Location = New System.Drawing.Point(176, 24)
        Me.LabelBUValueDecBenefit.Name = "LabelBUValueDecBenefit"
        Me.LabelBUValueDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelBUValueDecBenefit.TabIndex = 1
        '
        'LabelWOPDecBenefit
        '
        Me.LabelWOPDecBenefit.Location = New System.Drawing.Point(11, 47)
        Me.LabelWOPDecBenefit.Name = "LabelWOPDecBenefit"
        Me.LabelWOPDecBenefit.Size = New System.Drawing.Size(159, 23)
        Me.LabelWOPDecBenefit.Tag = ""
        Me.LabelWOPDecBenefit.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.LabelWOPDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelWOPDecBenefit.TabIndex = 2
        '
        'LabelWOPValueDecBenefit
        '
        Me.LabelWOPValueDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelWOPValueDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelWOPValueDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelWOPValueDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelWOPValueDecBenefit.Location = New System.Drawing.Point(176, 51)
        Me.LabelWOPValueDecBenefit.Name = "LabelWOPValueDecBenefit"
        Me.LabelWOPValueDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelWOPValueDecBenefit.TabIndex = 3
        '
        'LabelMonthlyAnnValueDecBenefit
        '
        Me.LabelMonthlyAnnValueDecBenefit.Name = "LabelMonthlyAnnValueDecBenefit"
        Me.LabelMonthlyAnnValueDecBenefit.Size = New System.Drawing.Size(177, 17)
        Me.LabelMonthlyAnnValueDecBenefit.Tag = "14013"
        Me.LabelMonthlyAnnValueDecBenefit.Text = "Monthly Annuity"
        Me.LabelMonthlyAnnValueDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelMonthlyAnnValueDecBenefit.Location = New System.Drawing.Point(296, 51)
        Me.LabelMonthlyAnnValueDecBenefit.TabIndex = 3
        '
        'LabelsinglePremiumTextDecBenefit
        '
        Me.LabelsinglePremiumTextDecBenefit.Location = New System.Drawing.Point(9, 98)
        Me.LabelsinglePremiumTextDecBenefit.Name = "LabelsinglePremiumTextDecBenefit"
        Me.LabelsinglePremiumTextDecBenefit.Size = New System.Drawing.Size(161, 17)
        Me.LabelsinglePremiumTextDecBenefit.Tag = "6645"
        Me.LabelsinglePremiumTextDecBenefit.Text = "Single Premium"
        Me.LabelsinglePremiumTextDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelsinglePremiumTextDecBenefit.TabIndex = 4
        '
        'LabelGMVDecBenefit
        '
        Me.LabelGMVDecBenefit.Location = New System.Drawing.Point(8, 18)
        Me.LabelGMVDecBenefit.Name = "LabelGMVDecBenefit"
        Me.LabelGMVDecBenefit.Size = New System.Drawing.Size(159, 33)
        Me.LabelGMVDecBenefit.Tag = "6630"
        Me.LabelGMVDecBenefit.Text = "Guaranteed Maturity Value"
        Me.LabelGMVDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelGMVDecBenefit.TabIndex = 5
        '
        'LabeldynmaicGesRenteDecBenefit
        '
        Me.LabeldynmaicGesRenteDecBenefit.Name = "LabeldynmaicGesRenteDecBenefit"
        Me.LabeldynmaicGesRenteDecBenefit.Size = New System.Drawing.Size(177, 17)
        Me.LabeldynmaicGesRenteDecBenefit.Text = "Dynamische Rente:"
        Me.LabeldynmaicGesRenteDecBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabeldynmaicGesRenteDecBenefit.Location = New System.Drawing.Point(296, 79)
        Me.LabeldynmaicGesRenteDecBenefit.TabIndex = 6
        '
        'LabeldynamicGesamteRentValDecBenefit
        '
        Me.LabeldynamicGesamteRentValDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabeldynamicGesamteRentValDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabeldynamicGesamteRentValDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabeldynamicGesamteRentValDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabeldynamicGesamteRentValDecBenefit.Name = "LabeldynamicGesamteRentValDecBenefit"
        Me.LabeldynamicGesamteRentValDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabeldynamicGesamteRentValDecBenefit.Location = New System.Drawing.Point(480, 77)
        Me.LabeldynamicGesamteRentValDecBenefit.TabIndex = 7
        '
        'LabelGuaranteedMatValDecBenefit
        '
        Me.LabelGuaranteedMatValDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelGuaranteedMatValDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGuaranteedMatValDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGuaranteedMatValDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGuaranteedMatValDecBenefit.Location = New System.Drawing.Point(173, 26)
        Me.LabelGuaranteedMatValDecBenefit.Name = "LabelGuaranteedMatValDecBenefit"
        Me.LabelGuaranteedMatValDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelGuaranteedMatValDecBenefit.TabIndex = 8
        '
        'LabelMatValueDecBenefit
        '
        Me.LabelMatValueDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMatValueDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMatValueDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMatValueDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMatValueDecBenefit.Location = New System.Drawing.Point(480, 26)
        Me.LabelMatValueDecBenefit.Name = "LabelMatValueDecBenefit"
        Me.LabelMatValueDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelMatValueDecBenefit.TabIndex = 9
        '
        'LabelmonthlyAnnValDecBenefit
        '
        Me.LabelmonthlyAnnValDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelmonthlyAnnValDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelmonthlyAnnValDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelmonthlyAnnValDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelmonthlyAnnValDecBenefit.Name = "LabelmonthlyAnnValDecBenefit"
        Me.LabelmonthlyAnnValDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelmonthlyAnnValDecBenefit.Location = New System.Drawing.Point(480, 49)
        Me.LabelmonthlyAnnValDecBenefit.TabIndex = 10
        '
        'LabelPremValDecBenefit
        '
        Me.LabelPremValDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPremValDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPremValDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPremValDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPremValDecBenefit.Name = "LabelPremValDecBenefit"
        Me.LabelPremValDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelPremValDecBenefit.Location = New System.Drawing.Point(176, 49)
        Me.LabelPremValDecBenefit.TabIndex = 11
        '
        'LabelsinglepremAmountDecBenefit
        '
        Me.LabelsinglepremAmountDecBenefit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelsinglepremAmountDecBenefit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelsinglepremAmountDecBenefit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelsinglepremAmountDecBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelsinglepremAmountDecBenefit.Location = New System.Drawing.Point(176, 96)
        Me.LabelsinglepremAmountDecBenefit.Name = "LabelsinglepremAmountDecBenefit"
        Me.LabelsinglepremAmountDecBenefit.Size = New System.Drawing.Size(118, 17)
        Me.LabelsinglepremAmountDecBenefit.TabIndex = 12
        '
        'lblCRKdec
        '
        Me.lblCRKdec.Name = "lblCRKdec"
        Me.lblCRKdec.Size = New System.Drawing.Size(177, 17)
        Me.lblCRKdec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCRKdec.Location = New System.Drawing.Point(296, 107)
        Me.lblCRKdec.Text = "Chancen-Risiko-Klasse:"
        Me.lblCRKdec.TabIndex = 13
        '
        'lblresCRKdec
        '
        Me.lblresCRKdec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblresCRKdec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblresCRKdec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblresCRKdec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblresCRKdec.Name = "lblresCRKdec"
        Me.lblresCRKdec.Size = New System.Drawing.Size(118, 17)
        Me.lblresCRKdec.Location = New System.Drawing.Point(480, 105)
        Me.lblresCRKdec.TabIndex = 14
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(606, 46)
        Me.GrpCobe.TabStop = False
        Me.GrpCobe.Visible = False
        Me.GrpCobe.Location = New System.Drawing.Point(8, 590)
        Me.GrpCobe.TabIndex = 6
        '
        'lblCobeName
        '
        Me.lblCobeName.AutoSize = True
        Me.lblCobeName.Location = New System.Drawing.Point(15, 19)
        Me.lblCobeName.Name = "lblCobeName"
        Me.lblCobeName.Size = New System.Drawing.Size(35, 13)
        Me.lblCobeName.Text = "Cobe:"
        Me.lblCobeName.TabIndex = 0
        '
        'lblCobe
        '
        Me.lblCobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCobe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCobe.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCobe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCobe.Location = New System.Drawing.Point(68, 18)
        Me.lblCobe.Name = "lblCobe"
        Me.lblCobe.Size = New System.Drawing.Size(226, 17)
        Me.lblCobe.TabIndex = 1
        '
        'fmeResultFundGrowth
        '
        Me.fmeResultFundGrowth.Controls.Add(Me.lblMaturity)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblPremium)
        Me.fmeResultFundGrowth.Controls.Add(Me.fmeResultZusatzoptionen)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblMonthlyAnn)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblSngPrem)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblGuarMaturity)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblDynamicGesamtrente)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblDynamicGesamtrenteVal)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblGaurMatVal)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblMatVal)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblMonthlyAnnVal)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblPremVal)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblSinglePremAmt)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblCRK)
        Me.fmeResultFundGrowth.Controls.Add(Me.lblresCRK)
        Me.fmeResultFundGrowth.BackColor = System.Drawing.SystemColors.Control
        Me.fmeResultFundGrowth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeResultFundGrowth.Location = New System.Drawing.Point(8, 54)
        Me.fmeResultFundGrowth.Name = "fmeResultFundGrowth"
        Me.fmeResultFundGrowth.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeResultFundGrowth.TabStop = False
        Me.fmeResultFundGrowth.Tag = ""
        Me.fmeResultFundGrowth.Text = "Ergebnis"
        Me.fmeResultFundGrowth.Visible = False
        Me.fmeResultFundGrowth.Size = New System.Drawing.Size(617, 252)
        Me.fmeResultFundGrowth.TabIndex = 7
        '
        'lblMaturity
        '
        Me.lblMaturity.Location = New System.Drawing.Point(312, 17)
        Me.lblMaturity.Name = "lblMaturity"
        Me.lblMaturity.Size = New System.Drawing.Size(161, 31)
        Me.lblMaturity.Tag = "6628"
        Me.lblMaturity.Text = "Maturity Value at 0%"
        Me.lblMaturity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMaturity.TabIndex = 0
        '
        'lblPremium
        '
        Me.lblPremium.Location = New System.Drawing.Point(8, 58)
        Me.lblPremium.Name = "lblPremium"
        Me.lblPremium.Size = New System.Drawing.Size(161, 17)
        Me.lblPremium.Text = "??? Premium"
        Me.lblPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPremium.TabIndex = 1
        '
        'fmeResultZusatzoptionen
        '
        Me.fmeResultZusatzoptionen.Controls.Add(Me.Label2)
        Me.fmeResultZusatzoptionen.Controls.Add(Me.lblBUValue)
        Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResultBU)
        Me.fmeResultZusatzoptionen.Controls.Add(Me.lblValueWOP)
        Me.fmeResultZusatzoptionen.BackColor = System.Drawing.SystemColors.Control
        Me.fmeResultZusatzoptionen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeResultZusatzoptionen.Name = "fmeResultZusatzoptionen"
        Me.fmeResultZusatzoptionen.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeResultZusatzoptionen.Size = New System.Drawing.Size(598, 114)
        Me.fmeResultZusatzoptionen.TabStop = False
        Me.fmeResultZusatzoptionen.Tag = "175"
        Me.fmeResultZusatzoptionen.Text = "Ergebnis - Zusatzoptionen"
        Me.fmeResultZusatzoptionen.Visible = False
        Me.fmeResultZusatzoptionen.Location = New System.Drawing.Point(11, 132)
        Me.fmeResultZusatzoptionen.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 29)
        Me.Label2.Tag = ""
        Me.Label2.Text = "Monatsrente Berufsunfähigkeit:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.TabIndex = 0
        '
        'lblBUValue
        '
        Me.lblBUValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBUValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBUValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBUValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBUValue.Location = New System.Drawing.Point(165, 23)
        Me.lblBUValue.Name = "lblBUValue"
        Me.lblBUValue.Size = New System.Drawing.Size(118, 17)
        Me.lblBUValue.TabIndex = 1
        '
        'lblResultBU
        '
        Me.lblResultBU.Location = New System.Drawing.Point(9, 47)
        Me.lblResultBU.Name = "lblResultBU"
        Me.lblResultBU.Size = New System.Drawing.Size(149, 28)
        Me.lblResultBU.Tag = ""
        Me.lblResultBU.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lblResultBU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultBU.TabIndex = 2
        '
        'lblValueWOP
        '
        Me.lblValueWOP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValueWOP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValueWOP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValueWOP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueWOP.Location = New System.Drawing.Point(165, 52)
        Me.lblValueWOP.Name = "lblValueWOP"
        Me.lblValueWOP.Size = New System.Drawing.Size(118, 17)
        Me.lblValueWOP.TabIndex = 3
        '
        'lblMonthlyAnn
        '
        Me.lblMonthlyAnn.Location = New System.Drawing.Point(320, 58)
        Me.lblMonthlyAnn.Name = "lblMonthlyAnn"
        Me.lblMonthlyAnn.Size = New System.Drawing.Size(153, 17)
        Me.lblMonthlyAnn.Tag = "14013"
        Me.lblMonthlyAnn.Text = "Monthly Annuity"
        Me.lblMonthlyAnn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMonthlyAnn.TabIndex = 3
        '
        'lblSngPrem
        '
        Me.lblSngPrem.Location = New System.Drawing.Point(8, 88)
        Me.lblSngPrem.Name = "lblSngPrem"
        Me.lblSngPrem.Size = New System.Drawing.Size(161, 17)
        Me.lblSngPrem.Tag = "6645"
        Me.lblSngPrem.Text = "Single Premium"
        Me.lblSngPrem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSngPrem.TabIndex = 4
        '
        'lblGuarMaturity
        '
        Me.lblGuarMaturity.Location = New System.Drawing.Point(3, 14)
        Me.lblGuarMaturity.Name = "lblGuarMaturity"
        Me.lblGuarMaturity.Size = New System.Drawing.Size(163, 33)
        Me.lblGuarMaturity.Tag = "6630"
        Me.lblGuarMaturity.Text = "Guaranteed Maturity Value"
        Me.lblGuarMaturity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuarMaturity.TabIndex = 5
        '
        'lblDynamicGesamtrente
        '
        Me.lblDynamicGesamtrente.Location = New System.Drawing.Point(312, 89)
        Me.lblDynamicGesamtrente.Name = "lblDynamicGesamtrente"
        Me.lblDynamicGesamtrente.Size = New System.Drawing.Size(161, 17)
        Me.lblDynamicGesamtrente.Text = "Dynamische Rente:"
        Me.lblDynamicGesamtrente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDynamicGesamtrente.TabIndex = 6
        '
        'lblDynamicGesamtrenteVal
        '
        Me.lblDynamicGesamtrenteVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteVal.Location = New System.Drawing.Point(480, 89)
        Me.lblDynamicGesamtrenteVal.Name = "lblDynamicGesamtrenteVal"
        Me.lblDynamicGesamtrenteVal.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteVal.TabIndex = 7
        '
        'lblGaurMatVal
        '
        Me.lblGaurMatVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGaurMatVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGaurMatVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGaurMatVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaurMatVal.Location = New System.Drawing.Point(176, 23)
        Me.lblGaurMatVal.Name = "lblGaurMatVal"
        Me.lblGaurMatVal.Size = New System.Drawing.Size(118, 17)
        Me.lblGaurMatVal.TabIndex = 8
        '
        'lblMatVal
        '
        Me.lblMatVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMatVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMatVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMatVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMatVal.Location = New System.Drawing.Point(480, 23)
        Me.lblMatVal.Name = "lblMatVal"
        Me.lblMatVal.Size = New System.Drawing.Size(118, 17)
        Me.lblMatVal.TabIndex = 9
        '
        'lblMonthlyAnnVal
        '
        Me.lblMonthlyAnnVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyAnnVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyAnnVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyAnnVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyAnnVal.Location = New System.Drawing.Point(480, 58)
        Me.lblMonthlyAnnVal.Name = "lblMonthlyAnnVal"
        Me.lblMonthlyAnnVal.Size = New System.Drawing.Size(118, 17)
        Me.lblMonthlyAnnVal.TabIndex = 10
        '
        'lblPremVal
        '
        Me.lblPremVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPremVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPremVal.Location = New System.Drawing.Point(176, 58)
        Me.lblPremVal.Name = "lblPremVal"
        Me.lblPremVal.Size = New System.Drawing.Size(118, 17)
        Me.lblPremVal.TabIndex = 11
        '
        'lblSinglePremAmt
        '
        Me.lblSinglePremAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSinglePremAmt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSinglePremAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSinglePremAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSinglePremAmt.Location = New System.Drawing.Point(176, 89)
        Me.lblSinglePremAmt.Name = "lblSinglePremAmt"
        Me.lblSinglePremAmt.Size = New System.Drawing.Size(118, 17)
        Me.lblSinglePremAmt.TabIndex = 12
        '
        'lblCRK
        '
        Me.lblCRK.Name = "lblCRK"
        Me.lblCRK.Size = New System.Drawing.Size(161, 17)
        Me.lblCRK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCRK.Location = New System.Drawing.Point(312, 112)
        Me.lblCRK.Text = "Chancen-Risiko-Klasse:"
        Me.lblCRK.TabIndex = 13
        '
        'lblresCRK
        '
        Me.lblresCRK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblresCRK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblresCRK.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblresCRK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblresCRK.Name = "lblresCRK"
        Me.lblresCRK.Size = New System.Drawing.Size(118, 17)
        Me.lblresCRK.Location = New System.Drawing.Point(480, 110)
        Me.lblresCRK.TabIndex = 14
        '
        '_SSTab1_TabPage4
        '
        Me._SSTab1_TabPage4.Controls.Add(Me._fmeLoading_ResultFundGrowth_1)
        Me._SSTab1_TabPage4.Controls.Add(Me._fmeLoading_ResultFundGrowth_0)
        Me._SSTab1_TabPage4.Controls.Add(Me.frameRatedResultsOption3)
        Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage4.Text = "AÄ - Optionen"
        Me._SSTab1_TabPage4.TabIndex = 5
        '
        '_fmeLoading_ResultFundGrowth_1
        '
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResultBUPaymentOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblValueBUPaymentOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_4)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_4)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_6)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_5)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_7)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResultBUOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblGuarMaturityOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblDynamicGesamtrenteOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblDynamicGesamtrenteValOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblGaurMatValOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblValueBUOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_5)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_6)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_7)
        Me._fmeLoading_ResultFundGrowth_1.BackColor = System.Drawing.SystemColors.Control
        Me._fmeLoading_ResultFundGrowth_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fmeLoading_ResultFundGrowth_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fmeLoading_ResultFundGrowth_1.Location = New System.Drawing.Point(8, 272)
        Me._fmeLoading_ResultFundGrowth_1.Name = "_fmeLoading_ResultFundGrowth_1"
        Me._fmeLoading_ResultFundGrowth_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeLoading_ResultFundGrowth_1.Size = New System.Drawing.Size(609, 218)
        Me._fmeLoading_ResultFundGrowth_1.TabStop = False
        Me._fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung"
        Me._fmeLoading_ResultFundGrowth_1.Visible = False
        Me._fmeLoading_ResultFundGrowth_1.TabIndex = 0
        '
        'lblResultBUPaymentOffer2
        '
        Me.lblResultBUPaymentOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultBUPaymentOffer2.Location = New System.Drawing.Point(22, 133)
        Me.lblResultBUPaymentOffer2.Name = "lblResultBUPaymentOffer2"
        Me.lblResultBUPaymentOffer2.Size = New System.Drawing.Size(149, 29)
        Me.lblResultBUPaymentOffer2.Tag = ""
        Me.lblResultBUPaymentOffer2.Text = "Monatsrente Berufsunfähigkeit:"
        Me.lblResultBUPaymentOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultBUPaymentOffer2.TabIndex = 0
        '
        'lblValueBUPaymentOffer2
        '
        Me.lblValueBUPaymentOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValueBUPaymentOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValueBUPaymentOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValueBUPaymentOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueBUPaymentOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueBUPaymentOffer2.Location = New System.Drawing.Point(177, 137)
        Me.lblValueBUPaymentOffer2.Name = "lblValueBUPaymentOffer2"
        Me.lblValueBUPaymentOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblValueBUPaymentOffer2.TabIndex = 1
        '
        '_lblLoadingResult_4
        '
        Me._lblLoadingResult_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_4.Location = New System.Drawing.Point(480, 28)
        Me._lblLoadingResult_4.Name = "_lblLoadingResult_4"
        Me._lblLoadingResult_4.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_4.TabIndex = 2
        '
        '_ctlLoadingLabel_4
        '
        Me._ctlLoadingLabel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_4.Location = New System.Drawing.Point(328, 20)
        Me._ctlLoadingLabel_4.Name = "_ctlLoadingLabel_4"
        Me._ctlLoadingLabel_4.Size = New System.Drawing.Size(145, 27)
        Me._ctlLoadingLabel_4.Tag = "6628"
        Me._ctlLoadingLabel_4.Text = "Maturity Value at 0%"
        Me._ctlLoadingLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_4.TabIndex = 3
        '
        '_ctlLoadingLabel_6
        '
        Me._ctlLoadingLabel_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_6.Location = New System.Drawing.Point(8, 63)
        Me._ctlLoadingLabel_6.Name = "_ctlLoadingLabel_6"
        Me._ctlLoadingLabel_6.Size = New System.Drawing.Size(161, 17)
        Me._ctlLoadingLabel_6.Text = "??? Premium"
        Me._ctlLoadingLabel_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_6.TabIndex = 4
        '
        '_ctlLoadingLabel_5
        '
        Me._ctlLoadingLabel_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_5.Location = New System.Drawing.Point(320, 64)
        Me._ctlLoadingLabel_5.Name = "_ctlLoadingLabel_5"
        Me._ctlLoadingLabel_5.Size = New System.Drawing.Size(153, 17)
        Me._ctlLoadingLabel_5.Tag = "14013"
        Me._ctlLoadingLabel_5.Text = "Monthly Annuity"
        Me._ctlLoadingLabel_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_5.TabIndex = 5
        '
        '_ctlLoadingLabel_7
        '
        Me._ctlLoadingLabel_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_7.Location = New System.Drawing.Point(8, 98)
        Me._ctlLoadingLabel_7.Name = "_ctlLoadingLabel_7"
        Me._ctlLoadingLabel_7.Size = New System.Drawing.Size(161, 17)
        Me._ctlLoadingLabel_7.Tag = "6645"
        Me._ctlLoadingLabel_7.Text = "Single Premium"
        Me._ctlLoadingLabel_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_7.TabIndex = 6
        '
        'lblResultBUOffer2
        '
        Me.lblResultBUOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultBUOffer2.Location = New System.Drawing.Point(24, 163)
        Me.lblResultBUOffer2.Name = "lblResultBUOffer2"
        Me.lblResultBUOffer2.Size = New System.Drawing.Size(145, 17)
        Me.lblResultBUOffer2.Tag = "14055"
        Me.lblResultBUOffer2.Text = "BU"
        Me.lblResultBUOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultBUOffer2.TabIndex = 7
        '
        'lblGuarMaturityOffer2
        '
        Me.lblGuarMaturityOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuarMaturityOffer2.Location = New System.Drawing.Point(16, 20)
        Me.lblGuarMaturityOffer2.Name = "lblGuarMaturityOffer2"
        Me.lblGuarMaturityOffer2.Size = New System.Drawing.Size(153, 33)
        Me.lblGuarMaturityOffer2.Tag = "6630"
        Me.lblGuarMaturityOffer2.Text = "Guaranteed Maturity Value"
        Me.lblGuarMaturityOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuarMaturityOffer2.TabIndex = 8
        '
        'lblDynamicGesamtrenteOffer2
        '
        Me.lblDynamicGesamtrenteOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDynamicGesamtrenteOffer2.Location = New System.Drawing.Point(328, 96)
        Me.lblDynamicGesamtrenteOffer2.Name = "lblDynamicGesamtrenteOffer2"
        Me.lblDynamicGesamtrenteOffer2.Size = New System.Drawing.Size(145, 17)
        Me.lblDynamicGesamtrenteOffer2.Text = "Dynamische Rente"
        Me.lblDynamicGesamtrenteOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDynamicGesamtrenteOffer2.TabIndex = 9
        '
        'lblDynamicGesamtrenteValOffer2
        '
        Me.lblDynamicGesamtrenteValOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteValOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteValOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteValOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDynamicGesamtrenteValOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteValOffer2.Location = New System.Drawing.Point(480, 96)
        Me.lblDynamicGesamtrenteValOffer2.Name = "lblDynamicGesamtrenteValOffer2"
        Me.lblDynamicGesamtrenteValOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteValOffer2.TabIndex = 10
        '
        'lblGaurMatValOffer2
        '
        Me.lblGaurMatValOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGaurMatValOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGaurMatValOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGaurMatValOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGaurMatValOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaurMatValOffer2.Location = New System.Drawing.Point(176, 28)
        Me.lblGaurMatValOffer2.Name = "lblGaurMatValOffer2"
        Me.lblGaurMatValOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblGaurMatValOffer2.TabIndex = 11
        '
        'lblValueBUOffer2
        '
        Me.lblValueBUOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValueBUOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValueBUOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValueBUOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueBUOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueBUOffer2.Location = New System.Drawing.Point(176, 160)
        Me.lblValueBUOffer2.Name = "lblValueBUOffer2"
        Me.lblValueBUOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblValueBUOffer2.TabIndex = 12
        '
        '_lblLoadingResult_5
        '
        Me._lblLoadingResult_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_5.Location = New System.Drawing.Point(480, 64)
        Me._lblLoadingResult_5.Name = "_lblLoadingResult_5"
        Me._lblLoadingResult_5.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_5.TabIndex = 13
        '
        '_lblLoadingResult_6
        '
        Me._lblLoadingResult_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_6.Location = New System.Drawing.Point(176, 61)
        Me._lblLoadingResult_6.Name = "_lblLoadingResult_6"
        Me._lblLoadingResult_6.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_6.TabIndex = 14
        '
        '_lblLoadingResult_7
        '
        Me._lblLoadingResult_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_7.Location = New System.Drawing.Point(176, 96)
        Me._lblLoadingResult_7.Name = "_lblLoadingResult_7"
        Me._lblLoadingResult_7.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_7.TabIndex = 15
        '
        '_fmeLoading_ResultFundGrowth_0
        '
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultBUPaymentOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblValueBUPaymentOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_0)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_2)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_3)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultBUOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblGuarMaturityOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblDynamicGesamtrenteOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblDynamicGesamtrenteValOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblGaurMatValOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblValueBUOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_3)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_2)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_0)
        Me._fmeLoading_ResultFundGrowth_0.BackColor = System.Drawing.SystemColors.Control
        Me._fmeLoading_ResultFundGrowth_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fmeLoading_ResultFundGrowth_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fmeLoading_ResultFundGrowth_0.Location = New System.Drawing.Point(8, 40)
        Me._fmeLoading_ResultFundGrowth_0.Name = "_fmeLoading_ResultFundGrowth_0"
        Me._fmeLoading_ResultFundGrowth_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fmeLoading_ResultFundGrowth_0.Size = New System.Drawing.Size(609, 226)
        Me._fmeLoading_ResultFundGrowth_0.TabStop = False
        Me._fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung"
        Me._fmeLoading_ResultFundGrowth_0.TabIndex = 1
        '
        'lblResultBUPaymentOffer1
        '
        Me.lblResultBUPaymentOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultBUPaymentOffer1.Location = New System.Drawing.Point(21, 130)
        Me.lblResultBUPaymentOffer1.Name = "lblResultBUPaymentOffer1"
        Me.lblResultBUPaymentOffer1.Size = New System.Drawing.Size(149, 29)
        Me.lblResultBUPaymentOffer1.Tag = ""
        Me.lblResultBUPaymentOffer1.Text = "Monatsrente Berufsunfähigkeit:"
        Me.lblResultBUPaymentOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultBUPaymentOffer1.TabIndex = 0
        '
        'lblValueBUPaymentOffer1
        '
        Me.lblValueBUPaymentOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValueBUPaymentOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValueBUPaymentOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValueBUPaymentOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueBUPaymentOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueBUPaymentOffer1.Location = New System.Drawing.Point(176, 134)
        Me.lblValueBUPaymentOffer1.Name = "lblValueBUPaymentOffer1"
        Me.lblValueBUPaymentOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblValueBUPaymentOffer1.TabIndex = 1
        '
        '_ctlLoadingLabel_0
        '
        Me._ctlLoadingLabel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_0.Location = New System.Drawing.Point(328, 28)
        Me._ctlLoadingLabel_0.Name = "_ctlLoadingLabel_0"
        Me._ctlLoadingLabel_0.Size = New System.Drawing.Size(145, 27)
        Me._ctlLoadingLabel_0.Tag = "6628"
        Me._ctlLoadingLabel_0.Text = "Maturity Value at 0%"
        Me._ctlLoadingLabel_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_0.TabIndex = 2
        '
        '_ctlLoadingLabel_2
        '
        Me._ctlLoadingLabel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_2.Location = New System.Drawing.Point(8, 60)
        Me._ctlLoadingLabel_2.Name = "_ctlLoadingLabel_2"
        Me._ctlLoadingLabel_2.Size = New System.Drawing.Size(161, 17)
        Me._ctlLoadingLabel_2.Text = "??? Premium"
        Me._ctlLoadingLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_2.TabIndex = 3
        '
        '_ctlLoadingLabel_1
        '
        Me._ctlLoadingLabel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_1.Location = New System.Drawing.Point(320, 60)
        Me._ctlLoadingLabel_1.Name = "_ctlLoadingLabel_1"
        Me._ctlLoadingLabel_1.Size = New System.Drawing.Size(153, 17)
        Me._ctlLoadingLabel_1.Tag = "14013"
        Me._ctlLoadingLabel_1.Text = "Monthly Annuity"
        Me._ctlLoadingLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_1.TabIndex = 4
        '
        '_ctlLoadingLabel_3
        '
        Me._ctlLoadingLabel_3.Tag = "6645"
        Me._ctlLoadingLabel_3.Text = "Single Premium"
        Me._ctlLoadingLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ctlLoadingLabel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ctlLoadingLabel_3.Location = New System.Drawing.Point(24, 95)
        Me._ctlLoadingLabel_3.Name = "_ctlLoadingLabel_3"
        Me._ctlLoadingLabel_3.Size = New System.Drawing.Size(145, 17)
        Me._ctlLoadingLabel_3.TabIndex = 5
        '
        'lblResultBUOffer1
        '
        Me.lblResultBUOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultBUOffer1.Location = New System.Drawing.Point(24, 159)
        Me.lblResultBUOffer1.Name = "lblResultBUOffer1"
        Me.lblResultBUOffer1.Size = New System.Drawing.Size(145, 17)
        Me.lblResultBUOffer1.Tag = "14055"
        Me.lblResultBUOffer1.Text = "BU"
        Me.lblResultBUOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultBUOffer1.TabIndex = 6
        '
        'lblGuarMaturityOffer1
        '
        Me.lblGuarMaturityOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuarMaturityOffer1.Location = New System.Drawing.Point(16, 25)
        Me.lblGuarMaturityOffer1.Name = "lblGuarMaturityOffer1"
        Me.lblGuarMaturityOffer1.Size = New System.Drawing.Size(153, 33)
        Me.lblGuarMaturityOffer1.Tag = "6630"
        Me.lblGuarMaturityOffer1.Text = "Guaranteed Maturity Value"
        Me.lblGuarMaturityOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuarMaturityOffer1.TabIndex = 7
        '
        'lblDynamicGesamtrenteOffer1
        '
        Me.lblDynamicGesamtrenteOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDynamicGesamtrenteOffer1.Location = New System.Drawing.Point(328, 95)
        Me.lblDynamicGesamtrenteOffer1.Name = "lblDynamicGesamtrenteOffer1"
        Me.lblDynamicGesamtrenteOffer1.Size = New System.Drawing.Size(145, 17)
        Me.lblDynamicGesamtrenteOffer1.Text = "Dynamische Rente:"
        Me.lblDynamicGesamtrenteOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDynamicGesamtrenteOffer1.TabIndex = 8
        '
        'lblDynamicGesamtrenteValOffer1
        '
        Me.lblDynamicGesamtrenteValOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteValOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteValOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteValOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDynamicGesamtrenteValOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteValOffer1.Location = New System.Drawing.Point(480, 95)
        Me.lblDynamicGesamtrenteValOffer1.Name = "lblDynamicGesamtrenteValOffer1"
        Me.lblDynamicGesamtrenteValOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteValOffer1.TabIndex = 9
        '
        'lblGaurMatValOffer1
        '
        Me.lblGaurMatValOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGaurMatValOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGaurMatValOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGaurMatValOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGaurMatValOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaurMatValOffer1.Location = New System.Drawing.Point(176, 32)
        Me.lblGaurMatValOffer1.Name = "lblGaurMatValOffer1"
        Me.lblGaurMatValOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblGaurMatValOffer1.TabIndex = 10
        '
        'lblValueBUOffer1
        '
        Me.lblValueBUOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValueBUOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValueBUOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValueBUOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueBUOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueBUOffer1.Location = New System.Drawing.Point(176, 160)
        Me.lblValueBUOffer1.Name = "lblValueBUOffer1"
        Me.lblValueBUOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblValueBUOffer1.TabIndex = 11
        '
        '_lblLoadingResult_3
        '
        Me._lblLoadingResult_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_3.Location = New System.Drawing.Point(176, 96)
        Me._lblLoadingResult_3.Name = "_lblLoadingResult_3"
        Me._lblLoadingResult_3.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_3.TabIndex = 12
        '
        '_lblLoadingResult_2
        '
        Me._lblLoadingResult_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_2.Location = New System.Drawing.Point(176, 61)
        Me._lblLoadingResult_2.Name = "_lblLoadingResult_2"
        Me._lblLoadingResult_2.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_2.TabIndex = 13
        '
        '_lblLoadingResult_1
        '
        Me._lblLoadingResult_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_1.Location = New System.Drawing.Point(480, 60)
        Me._lblLoadingResult_1.Name = "_lblLoadingResult_1"
        Me._lblLoadingResult_1.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_1.TabIndex = 14
        '
        '_lblLoadingResult_0
        '
        Me._lblLoadingResult_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_0.Location = New System.Drawing.Point(480, 32)
        Me._lblLoadingResult_0.Name = "_lblLoadingResult_0"
        Me._lblLoadingResult_0.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_0.TabIndex = 15
        '
        'frameRatedResultsOption3
        '
        Me.frameRatedResultsOption3.Controls.Add(Me.labelPremiumOffer3)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelPremiumOffer3Value)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelMaturityValueatPercentageXOffer3)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelMaturityValueatPercentageXOffer3Value)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelMonthlyAnnuityOffer3)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelMonthlyAnnuityOffer3Value)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelGuarMaturityOffer3)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelGuarMaturityOffer3Value)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelDynamicAnnuityOffer3)
        Me.frameRatedResultsOption3.Controls.Add(Me.labelDynamicAnnuityOffer3Value)
        Me.frameRatedResultsOption3.Location = New System.Drawing.Point(8, 496)
        Me.frameRatedResultsOption3.Name = "frameRatedResultsOption3"
        Me.frameRatedResultsOption3.Size = New System.Drawing.Size(609, 130)
        Me.frameRatedResultsOption3.TabIndex = 2
        Me.frameRatedResultsOption3.TabStop = False
        Me.frameRatedResultsOption3.Text = "Option 3: Angepasster Versicherungsschutz"
        Me.frameRatedResultsOption3.Visible = False
        '
        'labelPremiumOffer3
        '
        Me.labelPremiumOffer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelPremiumOffer3.Name = "labelPremiumOffer3"
        Me.labelPremiumOffer3.Size = New System.Drawing.Size(161, 17)
        Me.labelPremiumOffer3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelPremiumOffer3.Location = New System.Drawing.Point(8, 60)
        Me.labelPremiumOffer3.Text = "Beitrag:"
        Me.labelPremiumOffer3.TabIndex = 0
        '
        'labelPremiumOffer3Value
        '
        Me.labelPremiumOffer3Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labelPremiumOffer3Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelPremiumOffer3Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelPremiumOffer3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelPremiumOffer3Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelPremiumOffer3Value.Name = "labelPremiumOffer3Value"
        Me.labelPremiumOffer3Value.Size = New System.Drawing.Size(118, 17)
        Me.labelPremiumOffer3Value.Location = New System.Drawing.Point(176, 60)
        Me.labelPremiumOffer3Value.TabIndex = 1
        '
        'labelMaturityValueatPercentageXOffer3
        '
        Me.labelMaturityValueatPercentageXOffer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMaturityValueatPercentageXOffer3.Name = "labelMaturityValueatPercentageXOffer3"
        Me.labelMaturityValueatPercentageXOffer3.Size = New System.Drawing.Size(145, 27)
        Me.labelMaturityValueatPercentageXOffer3.Tag = "6628"
        Me.labelMaturityValueatPercentageXOffer3.Text = "Maturity Value at 0%"
        Me.labelMaturityValueatPercentageXOffer3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelMaturityValueatPercentageXOffer3.Location = New System.Drawing.Point(328, 20)
        Me.labelMaturityValueatPercentageXOffer3.TabIndex = 2
        '
        'labelMaturityValueatPercentageXOffer3Value
        '
        Me.labelMaturityValueatPercentageXOffer3Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labelMaturityValueatPercentageXOffer3Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelMaturityValueatPercentageXOffer3Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelMaturityValueatPercentageXOffer3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMaturityValueatPercentageXOffer3Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelMaturityValueatPercentageXOffer3Value.Name = "labelMaturityValueatPercentageXOffer3Value"
        Me.labelMaturityValueatPercentageXOffer3Value.Size = New System.Drawing.Size(118, 17)
        Me.labelMaturityValueatPercentageXOffer3Value.Location = New System.Drawing.Point(480, 28)
        Me.labelMaturityValueatPercentageXOffer3Value.TabIndex = 3
        '
        'labelMonthlyAnnuityOffer3
        '
        Me.labelMonthlyAnnuityOffer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMonthlyAnnuityOffer3.Name = "labelMonthlyAnnuityOffer3"
        Me.labelMonthlyAnnuityOffer3.Size = New System.Drawing.Size(153, 17)
        Me.labelMonthlyAnnuityOffer3.Tag = "14013"
        Me.labelMonthlyAnnuityOffer3.Text = "Monthly Annuity"
        Me.labelMonthlyAnnuityOffer3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelMonthlyAnnuityOffer3.Location = New System.Drawing.Point(320, 60)
        Me.labelMonthlyAnnuityOffer3.TabIndex = 4
        '
        'labelMonthlyAnnuityOffer3Value
        '
        Me.labelMonthlyAnnuityOffer3Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labelMonthlyAnnuityOffer3Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelMonthlyAnnuityOffer3Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelMonthlyAnnuityOffer3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelMonthlyAnnuityOffer3Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelMonthlyAnnuityOffer3Value.Name = "labelMonthlyAnnuityOffer3Value"
        Me.labelMonthlyAnnuityOffer3Value.Size = New System.Drawing.Size(118, 17)
        Me.labelMonthlyAnnuityOffer3Value.Location = New System.Drawing.Point(480, 60)
        Me.labelMonthlyAnnuityOffer3Value.TabIndex = 5
        '
        'labelGuarMaturityOffer3
        '
        Me.labelGuarMaturityOffer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelGuarMaturityOffer3.Name = "labelGuarMaturityOffer3"
        Me.labelGuarMaturityOffer3.Size = New System.Drawing.Size(153, 33)
        Me.labelGuarMaturityOffer3.Tag = "6630"
        Me.labelGuarMaturityOffer3.Text = "Guaranteed Maturity Value"
        Me.labelGuarMaturityOffer3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelGuarMaturityOffer3.Location = New System.Drawing.Point(16, 20)
        Me.labelGuarMaturityOffer3.TabIndex = 6
        '
        'labelGuarMaturityOffer3Value
        '
        Me.labelGuarMaturityOffer3Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labelGuarMaturityOffer3Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelGuarMaturityOffer3Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelGuarMaturityOffer3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelGuarMaturityOffer3Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelGuarMaturityOffer3Value.Name = "labelGuarMaturityOffer3Value"
        Me.labelGuarMaturityOffer3Value.Size = New System.Drawing.Size(118, 17)
        Me.labelGuarMaturityOffer3Value.Location = New System.Drawing.Point(176, 28)
        Me.labelGuarMaturityOffer3Value.TabIndex = 7
        '
        'labelDynamicAnnuityOffer3
        '
        Me.labelDynamicAnnuityOffer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelDynamicAnnuityOffer3.Name = "labelDynamicAnnuityOffer3"
        Me.labelDynamicAnnuityOffer3.Size = New System.Drawing.Size(145, 17)
        Me.labelDynamicAnnuityOffer3.Text = "Dynamische Rente"
        Me.labelDynamicAnnuityOffer3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelDynamicAnnuityOffer3.Location = New System.Drawing.Point(328, 96)
        Me.labelDynamicAnnuityOffer3.TabIndex = 8
        '
        'labelDynamicAnnuityOffer3Value
        '
        Me.labelDynamicAnnuityOffer3Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labelDynamicAnnuityOffer3Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelDynamicAnnuityOffer3Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelDynamicAnnuityOffer3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelDynamicAnnuityOffer3Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelDynamicAnnuityOffer3Value.Name = "labelDynamicAnnuityOffer3Value"
        Me.labelDynamicAnnuityOffer3Value.Size = New System.Drawing.Size(118, 17)
        Me.labelDynamicAnnuityOffer3Value.Location = New System.Drawing.Point(480, 96)
        Me.labelDynamicAnnuityOffer3Value.TabIndex = 9
        '
        'FrmGNR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 740)
        Me.Controls.Add(Me.SSTab1)
        Me.Name = "FrmGNR"
        Me.frameRatedResultsOption3.ResumeLayout(False)
        Me._fmeLoading_ResultFundGrowth_0.ResumeLayout(False)
        Me._fmeLoading_ResultFundGrowth_1.ResumeLayout(False)
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me.fmeResultZusatzoptionen.ResumeLayout(False)
        Me.fmeResultFundGrowth.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.groupBoxOptionsDecBenefit.ResumeLayout(False)
        Me.groupBoxFundGrowthDecBenefit.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage3.PerformLayout()
        Me.freLoadings.ResumeLayout(False)
        Me.freLoadings.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.fmeBenefits.ResumeLayout(False)
        Me.grpWOP.ResumeLayout(False)
        Me.fmeCalculationDetails.ResumeLayout(False)
        Me.fmeCalculationDetails.PerformLayout()
        Me.fmeOccupation.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpGrowthRates.ResumeLayout(False)
        Me.grpGrowthRates.PerformLayout()
        Me.grpSingleFundstatus.ResumeLayout(False)
        Me.grpAPM.ResumeLayout(False)
        Me.plXSEDD.ResumeLayout(False)
        Me.plXSEDB.ResumeLayout(False)
        Me.plXAERA.ResumeLayout(False)
        Me.plXJPRD.ResumeLayout(False)
        Me.plXSECM.ResumeLayout(False)
        Me.plXSEBM.ResumeLayout(False)
        Me.plXSEAM.ResumeLayout(False)
        Me.plXFTPI.ResumeLayout(False)
        Me.plXUPPB.ResumeLayout(False)
        Me.plXSKN5.ResumeLayout(False)
        Me.plXSEIT.ResumeLayout(False)
        Me.plXSDIT.ResumeLayout(False)
        Me.plXSEDE.ResumeLayout(False)
        Me.plXFDEE.ResumeLayout(False)
        Me.plXSSIT.ResumeLayout(False)
        Me.plXTNUS.ResumeLayout(False)
        Me.plXINAE.ResumeLayout(False)
        Me.plXSEIE.ResumeLayout(False)
        Me.plXMLEM.ResumeLayout(False)
        Me.plXSDIV.ResumeLayout(False)
        Me.plXSKN4.ResumeLayout(False)
        Me.plXSETH.ResumeLayout(False)
        Me.plXSGRN.ResumeLayout(False)
        Me.plXSEIP.ResumeLayout(False)
        Me.plSF_FENTATIA.ResumeLayout(False)
        Me.grpSingleFunds.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me.fmeCommonData.ResumeLayout(False)
        Me.fmeCommonData.PerformLayout()
        Me.fmePersonalDetails.ResumeLayout(False)
        Me.fmePersonalDetails.PerformLayout()
        Me.fmeQuoteOptions.ResumeLayout(False)
        Me.fmeQuoteOptions.PerformLayout()
        Me.fmeProductDetails.ResumeLayout(False)
        Me.fmeProductDetails.PerformLayout()
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
