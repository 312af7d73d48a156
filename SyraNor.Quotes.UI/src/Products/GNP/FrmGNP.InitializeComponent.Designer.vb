Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm
#Region "Windows Form Designer generated code "
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGNP))
    Me.SSTab1 = New System.Windows.Forms.TabControl()
    Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
    Me.fmeProductDetails = New System.Windows.Forms.GroupBox()
    Me.txtShortenedPremiumPaymentTerm = New System.Windows.Forms.TextBox()
    Me.cmdInfo = New System.Windows.Forms.Button()
    Me.chkSinglePremiumTopUp = New System.Windows.Forms.CheckBox()
    Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox()
    Me.fmeQuoteOptions = New System.Windows.Forms.GroupBox()
    Me.optBothPremiumTypes = New System.Windows.Forms.RadioButton()
    Me.optRegularPremium = New System.Windows.Forms.RadioButton()
    Me.optSinglePremium = New System.Windows.Forms.RadioButton()
    Me.chkShortenedPremiumPaymentTerm = New System.Windows.Forms.CheckBox()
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
    Me.ctlTopUp = New System.Windows.Forms.Label()
    Me.cmbGuaranteedPeriod = New System.Windows.Forms.ComboBox()
    Me.lblGuaranteePeriod = New System.Windows.Forms.Label()
    Me.lblGPYears = New System.Windows.Forms.Label()
    Me.cmbRetirementAgeOrTerm = New System.Windows.Forms.ComboBox()
    Me.lblSPPTYears = New System.Windows.Forms.Label()
    Me.lblPolicyRidersNotSelectedNote = New System.Windows.Forms.Label()
    Me.lblPolicyRidersSelectedNote = New System.Windows.Forms.Label()
    Me.fmePersonalDetails = New System.Windows.Forms.GroupBox()
    Me.chkIsNonSmoker = New System.Windows.Forms.CheckBox()
    Me.cmbGender = New System.Windows.Forms.ComboBox()
    Me.dtDateofBirth = New System.Windows.Forms.MaskedTextBox()
    Me.lblGender = New System.Windows.Forms.Label()
    Me.lblIsNonSmoker = New System.Windows.Forms.Label()
    Me.lblAgeLast = New System.Windows.Forms.Label()
    Me.lblDisplayAgeAtCommencement = New System.Windows.Forms.Label()
    Me.lblDateofBirth = New System.Windows.Forms.Label()
    Me.fmeCommonData = New System.Windows.Forms.GroupBox()
    Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
    Me.lblPolicyStartDate = New System.Windows.Forms.Label()
    Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
    Me.grpSingleFunds = New System.Windows.Forms.GroupBox()
    Me.plXSKN1 = New System.Windows.Forms.Panel()
    Me.cbXSKN1 = New System.Windows.Forms.ComboBox()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.plXSKN7 = New System.Windows.Forms.Panel()
    Me.cbXSKN7 = New System.Windows.Forms.ComboBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.plXSKN3 = New System.Windows.Forms.Panel()
    Me.cbXSKN3 = New System.Windows.Forms.ComboBox()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.plXSK10 = New System.Windows.Forms.Panel()
    Me.cbXSK10 = New System.Windows.Forms.ComboBox()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.plXSKN8 = New System.Windows.Forms.Panel()
    Me.cbXSKN8 = New System.Windows.Forms.ComboBox()
    Me.Label9 = New System.Windows.Forms.Label()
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
    Me.Label10 = New System.Windows.Forms.Label()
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
    Me.lblOverwriteCI = New System.Windows.Forms.Label()
    Me.chkOverwriteCI = New System.Windows.Forms.CheckBox()
    Me.txtOverwriteCI = New System.Windows.Forms.TextBox()
    Me.cmdWOPBenefitInfo = New System.Windows.Forms.Button()
    Me.cmdCIInfo = New System.Windows.Forms.Button()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cmbCI = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cmbBU = New System.Windows.Forms.ComboBox()
    Me.txtDisabilityTerm = New System.Windows.Forms.TextBox()
    Me.txtDisabilityBenefit = New System.Windows.Forms.TextBox()
    Me.txtLifeCoverBenefit = New System.Windows.Forms.TextBox()
    Me.lblDeathBenefit = New System.Windows.Forms.Label()
    Me.cmbWaiverOfPremium = New System.Windows.Forms.ComboBox()
    Me.lblDisabilityBenefit = New System.Windows.Forms.Label()
    Me.lblWaiverOfPremium = New System.Windows.Forms.Label()
    Me.lblDisabilityTerm = New System.Windows.Forms.Label()
    Me.fmeAnnuityAmount = New System.Windows.Forms.GroupBox()
    Me.ctlVersicherungMsgLabel = New System.Windows.Forms.Label()
    Me.lblMin101Amount = New System.Windows.Forms.Label()
    Me.lblDisplayMinAmount = New System.Windows.Forms.Label()
    Me.lblMaxAmount = New System.Windows.Forms.Label()
    Me.lblDisplayMaxAmount = New System.Windows.Forms.Label()
    Me.lblTitle = New System.Windows.Forms.Label()
    Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
    Me.fmeRatings = New System.Windows.Forms.GroupBox()
    Me.lblCI_Rating = New System.Windows.Forms.Label()
    Me.txtCI_PercentAdd = New System.Windows.Forms.TextBox()
    Me.txtCI_PerMilleDuration = New System.Windows.Forms.TextBox()
    Me.txtCI_PerMilleAddition = New System.Windows.Forms.TextBox()
    Me.lblBURating = New System.Windows.Forms.Label()
    Me.txtBU_PercentAdd = New System.Windows.Forms.TextBox()
    Me.txtBU_PerMilleDuration = New System.Windows.Forms.TextBox()
    Me.txtBU_PerMilleAddition = New System.Windows.Forms.TextBox()
    Me.lblWOP_Rating = New System.Windows.Forms.Label()
    Me.txtWOP_PercentAdd = New System.Windows.Forms.TextBox()
    Me.txtWOP_PerMilleDuration = New System.Windows.Forms.TextBox()
    Me.txtWOP_PerMilleAddition = New System.Windows.Forms.TextBox()
    Me.txtDB_PercentAdd = New System.Windows.Forms.TextBox()
    Me.txtDB_PerMilleDur = New System.Windows.Forms.TextBox()
    Me.txtDB_PerMilleAdd = New System.Windows.Forms.TextBox()
    Me.txtLC_PercentAdd = New System.Windows.Forms.TextBox()
    Me.txtLC_PerMilleDur = New System.Windows.Forms.TextBox()
    Me.txtLC_PerMilleAdd = New System.Windows.Forms.TextBox()
    Me.lblPerMilleAddition = New System.Windows.Forms.Label()
    Me.lblPerMilleDuration = New System.Windows.Forms.Label()
    Me.lblPercentAddition = New System.Windows.Forms.Label()
    Me.lblLC_Rating = New System.Windows.Forms.Label()
    Me.lblDB_Rating = New System.Windows.Forms.Label()
    Me.lblLoadingsInstructions = New System.Windows.Forms.Label()
    Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
    Me.lblRecalcMessage2 = New System.Windows.Forms.Label()
    Me.lblRecalcMessage = New System.Windows.Forms.Label()
    Me.LbldecreasedBenefit = New System.Windows.Forms.Label()
    Me.LblIncreasedPremium = New System.Windows.Forms.Label()
    Me.OptIncreaedPremium = New System.Windows.Forms.RadioButton()
    Me.OptDecreasedBenefit = New System.Windows.Forms.RadioButton()
    Me.GrpDecreasedBenefit = New System.Windows.Forms.GroupBox()
    Me.lblMaturityDecBen = New System.Windows.Forms.Label()
    Me.lblPremiumDecBen = New System.Windows.Forms.Label()
    Me.fmeResultZusatzoptionenDecr = New System.Windows.Forms.GroupBox()
    Me.LblBUDecBen = New System.Windows.Forms.Label()
    Me.lblResult_BUDecBen = New System.Windows.Forms.Label()
    Me.lblResultCIDecBen = New System.Windows.Forms.Label()
    Me.LblCI_SumAssuredDecBen = New System.Windows.Forms.Label()
    Me.lblResult_LCDecBen = New System.Windows.Forms.Label()
    Me.lblResultWOPDecBen = New System.Windows.Forms.Label()
    Me.lblResult_DBDecBen = New System.Windows.Forms.Label()
    Me.lblResultLCollateralDecBen = New System.Windows.Forms.Label()
    Me.lblResult_WOPDecBen = New System.Windows.Forms.Label()
    Me.lblResult_DB_TermDecBen = New System.Windows.Forms.Label()
    Me.lblResult_DB_SumAssuredDecBen = New System.Windows.Forms.Label()
    Me.lblResult_LC_SumAssuredDecBen = New System.Windows.Forms.Label()
    Me.lblMonthlyAnnDecBen = New System.Windows.Forms.Label()
    Me.lblSngPremDecBen = New System.Windows.Forms.Label()
    Me.lblGuarMaturityDecBen = New System.Windows.Forms.Label()
    Me.lblDynamicGesamtrenteDecBen = New System.Windows.Forms.Label()
    Me.lblResult_GuarAnnuityIndexedDecBen = New System.Windows.Forms.Label()
    Me.LblResult_GuarFENTATIAFundDecBen = New System.Windows.Forms.Label()
    Me.lblMatValDecBen = New System.Windows.Forms.Label()
    Me.lblMonthlyAnnValDecBen = New System.Windows.Forms.Label()
    Me.lblPremValDecBen = New System.Windows.Forms.Label()
    Me.lblSinglePremAmtDecBen = New System.Windows.Forms.Label()
    Me.GrpCobe = New System.Windows.Forms.GroupBox()
    Me.lblCobeName = New System.Windows.Forms.Label()
    Me.lblCobe = New System.Windows.Forms.Label()
    Me.fmeResultFundGrowth = New System.Windows.Forms.GroupBox()
    Me.lblMaturity = New System.Windows.Forms.Label()
    Me.lblPremium = New System.Windows.Forms.Label()
    Me.fmeResultZusatzoptionen = New System.Windows.Forms.GroupBox()
    Me.LblBU = New System.Windows.Forms.Label()
    Me.lblResult_BU = New System.Windows.Forms.Label()
    Me.lblResultCI = New System.Windows.Forms.Label()
    Me.LblCI_SumAssured = New System.Windows.Forms.Label()
    Me.lblResult_LC = New System.Windows.Forms.Label()
    Me.lblResultWOP = New System.Windows.Forms.Label()
    Me.lblResult_DB = New System.Windows.Forms.Label()
    Me.lblResultLCollateral = New System.Windows.Forms.Label()
    Me.lblResult_WOP = New System.Windows.Forms.Label()
    Me.lblResult_DB_Term = New System.Windows.Forms.Label()
    Me.lblResult_DB_SumAssured = New System.Windows.Forms.Label()
    Me.lblResult_LC_SumAssured = New System.Windows.Forms.Label()
    Me.lblMonthlyAnn = New System.Windows.Forms.Label()
    Me.lblSngPrem = New System.Windows.Forms.Label()
    Me.lblGuarMaturity = New System.Windows.Forms.Label()
    Me.lblDynamicGesamtrente = New System.Windows.Forms.Label()
    Me.lblResult_GuarAnnuityIndexed = New System.Windows.Forms.Label()
    Me.LblResult_GuarFENTATIAFund = New System.Windows.Forms.Label()
    Me.lblMatVal = New System.Windows.Forms.Label()
    Me.lblMonthlyAnnVal = New System.Windows.Forms.Label()
    Me.lblPremVal = New System.Windows.Forms.Label()
    Me.lblSinglePremAmt = New System.Windows.Forms.Label()
    Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
    Me._fmeLoading_ResultFundGrowth_1 = New System.Windows.Forms.GroupBox()
    Me.lblBU_Offer2 = New System.Windows.Forms.Label()
    Me.lblResult_BU_SA_Offer2 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_4 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_4 = New System.Windows.Forms.Label()
    Me.lblCI_Offer2 = New System.Windows.Forms.Label()
    Me.lblResult_CI_SA_Offer2 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_6 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_5 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_7 = New System.Windows.Forms.Label()
    Me.lblResultPaymentOnDeathOffer2 = New System.Windows.Forms.Label()
    Me.lblResultBUOffer2 = New System.Windows.Forms.Label()
    Me.lblResultDisabilityOffer2 = New System.Windows.Forms.Label()
    Me.lblResultDisabilityTermOffer2 = New System.Windows.Forms.Label()
    Me.lblGuarMaturityOffer2 = New System.Windows.Forms.Label()
    Me.lblDynamicGesamtrenteOffer2 = New System.Windows.Forms.Label()
    Me.lblDynamicGesamtrenteValOffer2 = New System.Windows.Forms.Label()
    Me.lblGaurMatValOffer2 = New System.Windows.Forms.Label()
    Me.lbResult_DB_Term_Offer2 = New System.Windows.Forms.Label()
    Me.lbResult_DB_SA_Offer2 = New System.Windows.Forms.Label()
    Me.lblValue_WOP_Offer2 = New System.Windows.Forms.Label()
    Me.lbResult_LC_SA_Offer2 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_5 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_6 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_7 = New System.Windows.Forms.Label()
    Me._fmeLoading_ResultFundGrowth_0 = New System.Windows.Forms.GroupBox()
    Me.lblBU_Offer1 = New System.Windows.Forms.Label()
    Me.lblResult_BU_SA_Offer1 = New System.Windows.Forms.Label()
    Me.lblCI_Offer1 = New System.Windows.Forms.Label()
    Me.lblResult_CI_SA_Offer1 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_0 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_2 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_1 = New System.Windows.Forms.Label()
    Me._ctlLoadingLabel_3 = New System.Windows.Forms.Label()
    Me.lblResultPaymentOnDeathOffer1 = New System.Windows.Forms.Label()
    Me.lblResultBUOffer1 = New System.Windows.Forms.Label()
    Me.lblResultDisabilityOffer1 = New System.Windows.Forms.Label()
    Me.lblResultDisabilityTermOffer1 = New System.Windows.Forms.Label()
    Me.lblGuarMaturityOffer1 = New System.Windows.Forms.Label()
    Me.lblDynamicGesamtrenteOffer1 = New System.Windows.Forms.Label()
    Me.lblDynamicGesamtrenteValOffer1 = New System.Windows.Forms.Label()
    Me.lblGaurMatValOffer1 = New System.Windows.Forms.Label()
    Me.lbResult_DB_Term_Offer1 = New System.Windows.Forms.Label()
    Me.lbResult_DB_SA_Offer1 = New System.Windows.Forms.Label()
    Me.lblValue_WOP_Offer1 = New System.Windows.Forms.Label()
    Me.lbResult_LC_SA_Offer1 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_3 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_2 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_1 = New System.Windows.Forms.Label()
    Me._lblLoadingResult_0 = New System.Windows.Forms.Label()
    Me.SSTab1.SuspendLayout()
    Me._SSTab1_TabPage0.SuspendLayout()
    Me.fmeProductDetails.SuspendLayout()
    Me.fmeQuoteOptions.SuspendLayout()
    Me.fmePersonalDetails.SuspendLayout()
    Me.fmeCommonData.SuspendLayout()
    Me._SSTab1_TabPage5.SuspendLayout()
    Me.grpSingleFunds.SuspendLayout()
    Me.plXSKN1.SuspendLayout()
    Me.plXSKN7.SuspendLayout()
    Me.plXSKN3.SuspendLayout()
    Me.plXSK10.SuspendLayout()
    Me.plXSKN8.SuspendLayout()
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
    Me.fmeAnnuityAmount.SuspendLayout()
    Me._SSTab1_TabPage2.SuspendLayout()
    Me.fmeRatings.SuspendLayout()
    Me._SSTab1_TabPage3.SuspendLayout()
    Me.GrpDecreasedBenefit.SuspendLayout()
    Me.fmeResultZusatzoptionenDecr.SuspendLayout()
    Me.GrpCobe.SuspendLayout()
    Me.fmeResultFundGrowth.SuspendLayout()
    Me.fmeResultZusatzoptionen.SuspendLayout()
    Me._SSTab1_TabPage4.SuspendLayout()
    Me._fmeLoading_ResultFundGrowth_1.SuspendLayout()
    Me._fmeLoading_ResultFundGrowth_0.SuspendLayout()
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
    Me.SSTab1.TabIndex = 1
    '
    '_SSTab1_TabPage0
    '
    Me._SSTab1_TabPage0.Controls.Add(Me.fmeProductDetails)
    Me._SSTab1_TabPage0.Controls.Add(Me.fmePersonalDetails)
    Me._SSTab1_TabPage0.Controls.Add(Me.fmeCommonData)
    Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
    Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
    Me._SSTab1_TabPage0.Size = New System.Drawing.Size(765, 696)
    Me._SSTab1_TabPage0.TabIndex = 0
    Me._SSTab1_TabPage0.Text = "Persönliche Angaben"
    '
    'fmeProductDetails
    '
    Me.fmeProductDetails.BackColor = System.Drawing.SystemColors.Control
    Me.fmeProductDetails.Controls.Add(Me.txtShortenedPremiumPaymentTerm)
    Me.fmeProductDetails.Controls.Add(Me.cmdInfo)
    Me.fmeProductDetails.Controls.Add(Me.chkSinglePremiumTopUp)
    Me.fmeProductDetails.Controls.Add(Me.txtCalculationBasisAmount)
    Me.fmeProductDetails.Controls.Add(Me.fmeQuoteOptions)
    Me.fmeProductDetails.Controls.Add(Me.chkShortenedPremiumPaymentTerm)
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
    Me.fmeProductDetails.Controls.Add(Me.ctlTopUp)
    Me.fmeProductDetails.Controls.Add(Me.cmbGuaranteedPeriod)
    Me.fmeProductDetails.Controls.Add(Me.lblGuaranteePeriod)
    Me.fmeProductDetails.Controls.Add(Me.lblGPYears)
    Me.fmeProductDetails.Controls.Add(Me.cmbRetirementAgeOrTerm)
    Me.fmeProductDetails.Controls.Add(Me.lblSPPTYears)
    Me.fmeProductDetails.Controls.Add(Me.lblPolicyRidersNotSelectedNote)
    Me.fmeProductDetails.Controls.Add(Me.lblPolicyRidersSelectedNote)
    Me.fmeProductDetails.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fmeProductDetails.Location = New System.Drawing.Point(8, 122)
    Me.fmeProductDetails.Name = "fmeProductDetails"
    Me.fmeProductDetails.Padding = New System.Windows.Forms.Padding(0)
    Me.fmeProductDetails.Size = New System.Drawing.Size(609, 371)
    Me.fmeProductDetails.TabIndex = 12
    Me.fmeProductDetails.TabStop = False
    Me.fmeProductDetails.Tag = "6676"
    Me.fmeProductDetails.Text = "GENERATION Private"
    '
    'txtShortenedPremiumPaymentTerm
    '
    Me.txtShortenedPremiumPaymentTerm.Location = New System.Drawing.Point(328, 176)
    Me.txtShortenedPremiumPaymentTerm.MaxLength = 2
    Me.txtShortenedPremiumPaymentTerm.Name = "txtShortenedPremiumPaymentTerm"
    Me.txtShortenedPremiumPaymentTerm.Size = New System.Drawing.Size(49, 20)
    Me.txtShortenedPremiumPaymentTerm.TabIndex = 18
    Me.txtShortenedPremiumPaymentTerm.Tag = "14039"
    Me.txtShortenedPremiumPaymentTerm.Visible = False
    '
    'cmdInfo
    '
    Me.cmdInfo.BackColor = System.Drawing.SystemColors.Control
    Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdInfo.Image = CType(resources.GetObject("cmdInfo.Image"), System.Drawing.Image)
    Me.cmdInfo.Location = New System.Drawing.Point(417, 126)
    Me.cmdInfo.Name = "cmdInfo"
    Me.cmdInfo.Size = New System.Drawing.Size(27, 27)
    Me.cmdInfo.TabIndex = 15
    Me.cmdInfo.UseVisualStyleBackColor = False
    '
    'chkSinglePremiumTopUp
    '
    Me.chkSinglePremiumTopUp.BackColor = System.Drawing.SystemColors.Control
    Me.chkSinglePremiumTopUp.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkSinglePremiumTopUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkSinglePremiumTopUp.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkSinglePremiumTopUp.Location = New System.Drawing.Point(480, 176)
    Me.chkSinglePremiumTopUp.Name = "chkSinglePremiumTopUp"
    Me.chkSinglePremiumTopUp.Size = New System.Drawing.Size(15, 17)
    Me.chkSinglePremiumTopUp.TabIndex = 29
    Me.chkSinglePremiumTopUp.TabStop = False
    Me.chkSinglePremiumTopUp.Tag = "6691"
    Me.chkSinglePremiumTopUp.UseVisualStyleBackColor = False
    Me.chkSinglePremiumTopUp.Visible = False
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
    Me.txtCalculationBasisAmount.TabIndex = 10
    Me.txtCalculationBasisAmount.Tag = "137"
    '
    'fmeQuoteOptions
    '
    Me.fmeQuoteOptions.BackColor = System.Drawing.SystemColors.Control
    Me.fmeQuoteOptions.Controls.Add(Me.optBothPremiumTypes)
    Me.fmeQuoteOptions.Controls.Add(Me.optRegularPremium)
    Me.fmeQuoteOptions.Controls.Add(Me.optSinglePremium)
    Me.fmeQuoteOptions.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fmeQuoteOptions.Location = New System.Drawing.Point(8, 16)
    Me.fmeQuoteOptions.Name = "fmeQuoteOptions"
    Me.fmeQuoteOptions.Padding = New System.Windows.Forms.Padding(0)
    Me.fmeQuoteOptions.Size = New System.Drawing.Size(593, 41)
    Me.fmeQuoteOptions.TabIndex = 0
    Me.fmeQuoteOptions.TabStop = False
    Me.fmeQuoteOptions.Tag = "6647"
    Me.fmeQuoteOptions.Text = "Quote Options"
    '
    'optBothPremiumTypes
    '
    Me.optBothPremiumTypes.BackColor = System.Drawing.SystemColors.Control
    Me.optBothPremiumTypes.Cursor = System.Windows.Forms.Cursors.Default
    Me.optBothPremiumTypes.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optBothPremiumTypes.Location = New System.Drawing.Point(448, 17)
    Me.optBothPremiumTypes.Name = "optBothPremiumTypes"
    Me.optBothPremiumTypes.Size = New System.Drawing.Size(57, 21)
    Me.optBothPremiumTypes.TabIndex = 7
    Me.optBothPremiumTypes.TabStop = True
    Me.optBothPremiumTypes.Tag = "6644"
    Me.optBothPremiumTypes.Text = "Both"
    Me.optBothPremiumTypes.UseVisualStyleBackColor = False
    '
    'optRegularPremium
    '
    Me.optRegularPremium.BackColor = System.Drawing.SystemColors.Control
    Me.optRegularPremium.Cursor = System.Windows.Forms.Cursors.Default
    Me.optRegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optRegularPremium.Location = New System.Drawing.Point(280, 16)
    Me.optRegularPremium.Name = "optRegularPremium"
    Me.optRegularPremium.Size = New System.Drawing.Size(161, 22)
    Me.optRegularPremium.TabIndex = 6
    Me.optRegularPremium.TabStop = True
    Me.optRegularPremium.Tag = "6643"
    Me.optRegularPremium.Text = "Regular Premium"
    Me.optRegularPremium.UseVisualStyleBackColor = False
    '
    'optSinglePremium
    '
    Me.optSinglePremium.BackColor = System.Drawing.SystemColors.Control
    Me.optSinglePremium.Cursor = System.Windows.Forms.Cursors.Default
    Me.optSinglePremium.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optSinglePremium.Location = New System.Drawing.Point(112, 16)
    Me.optSinglePremium.Name = "optSinglePremium"
    Me.optSinglePremium.Size = New System.Drawing.Size(121, 22)
    Me.optSinglePremium.TabIndex = 5
    Me.optSinglePremium.TabStop = True
    Me.optSinglePremium.Tag = "6642"
    Me.optSinglePremium.Text = "Single Premium"
    Me.optSinglePremium.UseVisualStyleBackColor = False
    '
    'chkShortenedPremiumPaymentTerm
    '
    Me.chkShortenedPremiumPaymentTerm.BackColor = System.Drawing.SystemColors.Control
    Me.chkShortenedPremiumPaymentTerm.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkShortenedPremiumPaymentTerm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkShortenedPremiumPaymentTerm.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkShortenedPremiumPaymentTerm.Location = New System.Drawing.Point(308, 178)
    Me.chkShortenedPremiumPaymentTerm.Name = "chkShortenedPremiumPaymentTerm"
    Me.chkShortenedPremiumPaymentTerm.Size = New System.Drawing.Size(14, 17)
    Me.chkShortenedPremiumPaymentTerm.TabIndex = 17
    Me.chkShortenedPremiumPaymentTerm.Tag = "155"
    Me.chkShortenedPremiumPaymentTerm.UseVisualStyleBackColor = False
    '
    'lblYears
    '
    Me.lblYears.Location = New System.Drawing.Point(379, 130)
    Me.lblYears.Name = "lblYears"
    Me.lblYears.Size = New System.Drawing.Size(34, 17)
    Me.lblYears.TabIndex = 28
    Me.lblYears.Tag = "6617"
    Me.lblYears.Text = "Years"
    Me.lblYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblCalculationBasis
    '
    Me.lblCalculationBasis.Location = New System.Drawing.Point(3, 64)
    Me.lblCalculationBasis.Name = "lblCalculationBasis"
    Me.lblCalculationBasis.Size = New System.Drawing.Size(126, 21)
    Me.lblCalculationBasis.TabIndex = 17
    Me.lblCalculationBasis.Tag = "6612"
    Me.lblCalculationBasis.Text = "Calculation Based On"
    Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblDurationCode
    '
    Me.lblDurationCode.Location = New System.Drawing.Point(8, 130)
    Me.lblDurationCode.Name = "lblDurationCode"
    Me.lblDurationCode.Size = New System.Drawing.Size(121, 17)
    Me.lblDurationCode.TabIndex = 25
    Me.lblDurationCode.Tag = "6671"
    Me.lblDurationCode.Text = "Selected Option"
    Me.lblDurationCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblCalculationBasisAmount
    '
    Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(347, 66)
    Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
    Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(114, 17)
    Me.lblCalculationBasisAmount.TabIndex = 19
    Me.lblCalculationBasisAmount.Tag = "6614"
    Me.lblCalculationBasisAmount.Text = "Of"
    Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbCalculationBasis
    '
    Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbCalculationBasis.Location = New System.Drawing.Point(136, 64)
    Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
    Me.cmbCalculationBasis.Size = New System.Drawing.Size(185, 21)
    Me.cmbCalculationBasis.TabIndex = 9
    Me.cmbCalculationBasis.Tag = "104"
    '
    'lblIndexationRate
    '
    Me.lblIndexationRate.Location = New System.Drawing.Point(188, 198)
    Me.lblIndexationRate.Name = "lblIndexationRate"
    Me.lblIndexationRate.Size = New System.Drawing.Size(129, 28)
    Me.lblIndexationRate.TabIndex = 39
    Me.lblIndexationRate.Tag = "6637"
    Me.lblIndexationRate.Text = "Indexation Rate"
    Me.lblIndexationRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbIndexationRate
    '
    Me.cmbIndexationRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbIndexationRate.Location = New System.Drawing.Point(328, 202)
    Me.cmbIndexationRate.Name = "cmbIndexationRate"
    Me.cmbIndexationRate.Size = New System.Drawing.Size(46, 21)
    Me.cmbIndexationRate.TabIndex = 23
    Me.cmbIndexationRate.Tag = "104"
    '
    'lblSinglePremium
    '
    Me.lblSinglePremium.Location = New System.Drawing.Point(323, 98)
    Me.lblSinglePremium.Name = "lblSinglePremium"
    Me.lblSinglePremium.Size = New System.Drawing.Size(138, 17)
    Me.lblSinglePremium.TabIndex = 23
    Me.lblSinglePremium.Tag = "6641"
    Me.lblSinglePremium.Text = "Single Premium Contract"
    Me.lblSinglePremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbPremiumFrequency
    '
    Me.cmbPremiumFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbPremiumFrequency.Location = New System.Drawing.Point(136, 96)
    Me.cmbPremiumFrequency.Name = "cmbPremiumFrequency"
    Me.cmbPremiumFrequency.Size = New System.Drawing.Size(185, 21)
    Me.cmbPremiumFrequency.TabIndex = 11
    Me.cmbPremiumFrequency.Tag = "138"
    '
    'lblPremiumFrequency
    '
    Me.lblPremiumFrequency.Location = New System.Drawing.Point(8, 98)
    Me.lblPremiumFrequency.Name = "lblPremiumFrequency"
    Me.lblPremiumFrequency.Size = New System.Drawing.Size(121, 17)
    Me.lblPremiumFrequency.TabIndex = 21
    Me.lblPremiumFrequency.Tag = "6606"
    Me.lblPremiumFrequency.Text = "Premium Frequency"
    Me.lblPremiumFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbDurationCode
    '
    Me.cmbDurationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbDurationCode.Location = New System.Drawing.Point(136, 128)
    Me.cmbDurationCode.Name = "cmbDurationCode"
    Me.cmbDurationCode.Size = New System.Drawing.Size(185, 21)
    Me.cmbDurationCode.TabIndex = 13
    Me.cmbDurationCode.Tag = "104"
    '
    'txtSinglePremium
    '
    Me.txtSinglePremium.Location = New System.Drawing.Point(467, 96)
    Me.txtSinglePremium.MaxLength = 8
    Me.txtSinglePremium.Name = "txtSinglePremium"
    Me.txtSinglePremium.Size = New System.Drawing.Size(97, 20)
    Me.txtSinglePremium.TabIndex = 12
    Me.txtSinglePremium.Tag = "141"
    '
    'lblShortenedPremiumPaymentTerm
    '
    Me.lblShortenedPremiumPaymentTerm.Location = New System.Drawing.Point(43, 178)
    Me.lblShortenedPremiumPaymentTerm.Name = "lblShortenedPremiumPaymentTerm"
    Me.lblShortenedPremiumPaymentTerm.Size = New System.Drawing.Size(261, 17)
    Me.lblShortenedPremiumPaymentTerm.TabIndex = 32
    Me.lblShortenedPremiumPaymentTerm.Tag = "6655"
    Me.lblShortenedPremiumPaymentTerm.Text = "Shortened Premium Payment Term"
    Me.lblShortenedPremiumPaymentTerm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ctlTopUp
    '
    Me.ctlTopUp.Location = New System.Drawing.Point(32, 184)
    Me.ctlTopUp.Name = "ctlTopUp"
    Me.ctlTopUp.Size = New System.Drawing.Size(193, 17)
    Me.ctlTopUp.TabIndex = 28
    Me.ctlTopUp.Visible = False
    '
    'cmbGuaranteedPeriod
    '
    Me.cmbGuaranteedPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbGuaranteedPeriod.Location = New System.Drawing.Point(328, 152)
    Me.cmbGuaranteedPeriod.Name = "cmbGuaranteedPeriod"
    Me.cmbGuaranteedPeriod.Size = New System.Drawing.Size(49, 21)
    Me.cmbGuaranteedPeriod.TabIndex = 16
    Me.cmbGuaranteedPeriod.Tag = "15693"
    '
    'lblGuaranteePeriod
    '
    Me.lblGuaranteePeriod.Location = New System.Drawing.Point(60, 154)
    Me.lblGuaranteePeriod.Name = "lblGuaranteePeriod"
    Me.lblGuaranteePeriod.Size = New System.Drawing.Size(244, 17)
    Me.lblGuaranteePeriod.TabIndex = 30
    Me.lblGuaranteePeriod.Text = "Guarantee Period"
    Me.lblGuaranteePeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblGPYears
    '
    Me.lblGPYears.Location = New System.Drawing.Point(379, 154)
    Me.lblGPYears.Name = "lblGPYears"
    Me.lblGPYears.Size = New System.Drawing.Size(34, 17)
    Me.lblGPYears.TabIndex = 156
    Me.lblGPYears.Tag = "6617"
    Me.lblGPYears.Text = "Years"
    Me.lblGPYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'cmbRetirementAgeOrTerm
    '
    Me.cmbRetirementAgeOrTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbRetirementAgeOrTerm.Location = New System.Drawing.Point(328, 128)
    Me.cmbRetirementAgeOrTerm.Name = "cmbRetirementAgeOrTerm"
    Me.cmbRetirementAgeOrTerm.Size = New System.Drawing.Size(49, 21)
    Me.cmbRetirementAgeOrTerm.TabIndex = 14
    Me.cmbRetirementAgeOrTerm.Tag = "15693"
    '
    'lblSPPTYears
    '
    Me.lblSPPTYears.Location = New System.Drawing.Point(379, 178)
    Me.lblSPPTYears.Name = "lblSPPTYears"
    Me.lblSPPTYears.Size = New System.Drawing.Size(34, 17)
    Me.lblSPPTYears.TabIndex = 35
    Me.lblSPPTYears.Tag = "6617"
    Me.lblSPPTYears.Text = "Years"
    Me.lblSPPTYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.lblSPPTYears.Visible = False
    '
    'lblPolicyRidersNotSelectedNote
    '
    Me.lblPolicyRidersNotSelectedNote.BackColor = System.Drawing.SystemColors.Control
    Me.lblPolicyRidersNotSelectedNote.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblPolicyRidersNotSelectedNote.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPolicyRidersNotSelectedNote.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblPolicyRidersNotSelectedNote.Location = New System.Drawing.Point(32, 310)
    Me.lblPolicyRidersNotSelectedNote.Name = "lblPolicyRidersNotSelectedNote"
    Me.lblPolicyRidersNotSelectedNote.Size = New System.Drawing.Size(553, 19)
    Me.lblPolicyRidersNotSelectedNote.TabIndex = 85
    Me.lblPolicyRidersNotSelectedNote.Tag = "176"
    Me.lblPolicyRidersNotSelectedNote.Text = "Klicken Sie auf das Feld ""Zusatzoptionen"", um die Zusatzoptionen anzuzeigen."
    Me.lblPolicyRidersNotSelectedNote.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.lblPolicyRidersNotSelectedNote.Visible = False
    '
    'lblPolicyRidersSelectedNote
    '
    Me.lblPolicyRidersSelectedNote.BackColor = System.Drawing.SystemColors.Control
    Me.lblPolicyRidersSelectedNote.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblPolicyRidersSelectedNote.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPolicyRidersSelectedNote.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblPolicyRidersSelectedNote.Location = New System.Drawing.Point(24, 286)
    Me.lblPolicyRidersSelectedNote.Name = "lblPolicyRidersSelectedNote"
    Me.lblPolicyRidersSelectedNote.Size = New System.Drawing.Size(553, 19)
    Me.lblPolicyRidersSelectedNote.TabIndex = 86
    Me.lblPolicyRidersSelectedNote.Tag = "14052"
    Me.lblPolicyRidersSelectedNote.Text = "Es sind Zusatzoption(en) gewählt worden."
    Me.lblPolicyRidersSelectedNote.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'fmePersonalDetails
    '
    Me.fmePersonalDetails.BackColor = System.Drawing.SystemColors.Control
    Me.fmePersonalDetails.Controls.Add(Me.chkIsNonSmoker)
    Me.fmePersonalDetails.Controls.Add(Me.cmbGender)
    Me.fmePersonalDetails.Controls.Add(Me.dtDateofBirth)
    Me.fmePersonalDetails.Controls.Add(Me.lblGender)
    Me.fmePersonalDetails.Controls.Add(Me.lblIsNonSmoker)
    Me.fmePersonalDetails.Controls.Add(Me.lblAgeLast)
    Me.fmePersonalDetails.Controls.Add(Me.lblDisplayAgeAtCommencement)
    Me.fmePersonalDetails.Controls.Add(Me.lblDateofBirth)
    Me.fmePersonalDetails.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fmePersonalDetails.Location = New System.Drawing.Point(8, 10)
    Me.fmePersonalDetails.Name = "fmePersonalDetails"
    Me.fmePersonalDetails.Padding = New System.Windows.Forms.Padding(0)
    Me.fmePersonalDetails.Size = New System.Drawing.Size(609, 52)
    Me.fmePersonalDetails.TabIndex = 0
    Me.fmePersonalDetails.TabStop = False
    Me.fmePersonalDetails.Tag = "6600"
    Me.fmePersonalDetails.Text = "Personal Details"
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
    Me.chkIsNonSmoker.TabIndex = 3
    Me.chkIsNonSmoker.Tag = "108"
    Me.chkIsNonSmoker.UseVisualStyleBackColor = False
    '
    'cmbGender
    '
    Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbGender.Location = New System.Drawing.Point(389, 16)
    Me.cmbGender.Name = "cmbGender"
    Me.cmbGender.Size = New System.Drawing.Size(105, 21)
    Me.cmbGender.TabIndex = 2
    Me.cmbGender.Tag = "135"
    '
    'dtDateofBirth
    '
    Me.dtDateofBirth.Location = New System.Drawing.Point(100, 16)
    Me.dtDateofBirth.Mask = "00-00-0000"
    Me.dtDateofBirth.Name = "dtDateofBirth"
    Me.dtDateofBirth.Size = New System.Drawing.Size(63, 20)
    Me.dtDateofBirth.TabIndex = 1
    Me.dtDateofBirth.Tag = "117"
    '
    'lblGender
    '
    Me.lblGender.Location = New System.Drawing.Point(318, 18)
    Me.lblGender.Name = "lblGender"
    Me.lblGender.Size = New System.Drawing.Size(65, 17)
    Me.lblGender.TabIndex = 5
    Me.lblGender.Tag = "6603"
    Me.lblGender.Text = "Gender"
    Me.lblGender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblIsNonSmoker
    '
    Me.lblIsNonSmoker.Location = New System.Drawing.Point(500, 18)
    Me.lblIsNonSmoker.Name = "lblIsNonSmoker"
    Me.lblIsNonSmoker.Size = New System.Drawing.Size(73, 17)
    Me.lblIsNonSmoker.TabIndex = 7
    Me.lblIsNonSmoker.Tag = "6633"
    Me.lblIsNonSmoker.Text = "Non Smoker"
    Me.lblIsNonSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblAgeLast
    '
    Me.lblAgeLast.Location = New System.Drawing.Point(173, 18)
    Me.lblAgeLast.Name = "lblAgeLast"
    Me.lblAgeLast.Size = New System.Drawing.Size(93, 17)
    Me.lblAgeLast.TabIndex = 3
    Me.lblAgeLast.Text = "Eintrittsalter:"
    Me.lblAgeLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblDisplayAgeAtCommencement
    '
    Me.lblDisplayAgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblDisplayAgeAtCommencement.Location = New System.Drawing.Point(271, 16)
    Me.lblDisplayAgeAtCommencement.Name = "lblDisplayAgeAtCommencement"
    Me.lblDisplayAgeAtCommencement.Size = New System.Drawing.Size(41, 20)
    Me.lblDisplayAgeAtCommencement.TabIndex = 4
    Me.lblDisplayAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblDateofBirth
    '
    Me.lblDateofBirth.Location = New System.Drawing.Point(13, 18)
    Me.lblDateofBirth.Name = "lblDateofBirth"
    Me.lblDateofBirth.Size = New System.Drawing.Size(81, 17)
    Me.lblDateofBirth.TabIndex = 1
    Me.lblDateofBirth.Tag = "6601"
    Me.lblDateofBirth.Text = "DOB"
    Me.lblDateofBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'fmeCommonData
    '
    Me.fmeCommonData.BackColor = System.Drawing.SystemColors.Control
    Me.fmeCommonData.Controls.Add(Me.dtPolicyStartDate)
    Me.fmeCommonData.Controls.Add(Me.lblPolicyStartDate)
    Me.fmeCommonData.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fmeCommonData.Location = New System.Drawing.Point(8, 66)
    Me.fmeCommonData.Name = "fmeCommonData"
    Me.fmeCommonData.Padding = New System.Windows.Forms.Padding(0)
    Me.fmeCommonData.Size = New System.Drawing.Size(609, 49)
    Me.fmeCommonData.TabIndex = 9
    Me.fmeCommonData.TabStop = False
    Me.fmeCommonData.Tag = "6604"
    Me.fmeCommonData.Text = "Common Data"
    '
    'dtPolicyStartDate
    '
    Me.dtPolicyStartDate.Location = New System.Drawing.Point(136, 19)
    Me.dtPolicyStartDate.Mask = "00-00-0000"
    Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
    Me.dtPolicyStartDate.Size = New System.Drawing.Size(63, 20)
    Me.dtPolicyStartDate.TabIndex = 4
    Me.dtPolicyStartDate.Tag = "139"
    '
    'lblPolicyStartDate
    '
    Me.lblPolicyStartDate.Location = New System.Drawing.Point(8, 20)
    Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
    Me.lblPolicyStartDate.Size = New System.Drawing.Size(121, 17)
    Me.lblPolicyStartDate.TabIndex = 10
    Me.lblPolicyStartDate.Tag = "6605"
    Me.lblPolicyStartDate.Text = "Commencement Date"
    Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    '_SSTab1_TabPage5
    '
    Me._SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
    Me._SSTab1_TabPage5.Controls.Add(Me.grpSingleFunds)
    Me._SSTab1_TabPage5.Controls.Add(Me.grpAPM)
    Me._SSTab1_TabPage5.Controls.Add(Me.grpSingleFundstatus)
    Me._SSTab1_TabPage5.Controls.Add(Me.grpGrowthRates)
    Me._SSTab1_TabPage5.Controls.Add(Me.GroupBox1)
    Me._SSTab1_TabPage5.Location = New System.Drawing.Point(4, 22)
    Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
    Me._SSTab1_TabPage5.Padding = New System.Windows.Forms.Padding(3)
    Me._SSTab1_TabPage5.Size = New System.Drawing.Size(765, 696)
    Me._SSTab1_TabPage5.TabIndex = 5
    Me._SSTab1_TabPage5.Text = "Fondsauswahl"
    '
    'grpSingleFunds
    '
    Me.grpSingleFunds.Controls.Add(Me.plXSKN1)
    Me.grpSingleFunds.Controls.Add(Me.plXSKN7)
    Me.grpSingleFunds.Controls.Add(Me.plXSKN3)
    Me.grpSingleFunds.Controls.Add(Me.plXSK10)
    Me.grpSingleFunds.Controls.Add(Me.plXSKN8)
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
    Me.grpSingleFunds.TabIndex = 12
    Me.grpSingleFunds.TabStop = False
    Me.grpSingleFunds.Visible = False
    '
    'plXSKN1
    '
    Me.plXSKN1.BackColor = System.Drawing.SystemColors.Control
    Me.plXSKN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.plXSKN1.Controls.Add(Me.cbXSKN1)
    Me.plXSKN1.Controls.Add(Me.Label20)
    Me.plXSKN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.plXSKN1.ForeColor = System.Drawing.Color.Black
    Me.plXSKN1.Location = New System.Drawing.Point(531, 362)
    Me.plXSKN1.Name = "plXSKN1"
    Me.plXSKN1.Size = New System.Drawing.Size(174, 31)
    Me.plXSKN1.TabIndex = 37
    '
    'cbXSKN1
    '
    Me.cbXSKN1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
    Me.cbXSKN1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cbXSKN1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbXSKN1.FormattingEnabled = True
    Me.cbXSKN1.Location = New System.Drawing.Point(122, 4)
    Me.cbXSKN1.Name = "cbXSKN1"
    Me.cbXSKN1.Size = New System.Drawing.Size(46, 21)
    Me.cbXSKN1.TabIndex = 54
    Me.cbXSKN1.Tag = "1174"
    '
    'Label20
    '
    Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.ForeColor = System.Drawing.Color.Black
    Me.Label20.Location = New System.Drawing.Point(3, 0)
    Me.Label20.Name = "Label20"
    Me.InitializeComponentPart2()
    Me.InitializeComponentPart3()
    Me.InitializeComponentPart4()
    Me.InitializeComponentPart5()
  End Sub
#End Region
End Class
End Namespace
