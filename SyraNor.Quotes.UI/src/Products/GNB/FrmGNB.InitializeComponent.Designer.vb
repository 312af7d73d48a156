Namespace Products.GNB
Partial Class FrmGNB

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabMain1 = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.fmeProductDetails = New System.Windows.Forms.GroupBox()
        Me.txtShortenedPremiumPaymentTerm = New System.Windows.Forms.TextBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optBothPremiumTypes = New System.Windows.Forms.RadioButton()
        Me.optRegularPremium = New System.Windows.Forms.RadioButton()
        Me.optSinglePremium = New System.Windows.Forms.RadioButton()
        Me.chkShortenedPremiumPaymentTerm = New System.Windows.Forms.CheckBox()
        Me.lblRetirementAgeOrTermYears = New System.Windows.Forms.Label()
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
        Me.lblShortenedPremiumPayment = New System.Windows.Forms.Label()
        Me.cmbGuaranteedPeriod = New System.Windows.Forms.ComboBox()
        Me.lblGuaranteedPeriod = New System.Windows.Forms.Label()
        Me.lblGuaranteedPeriodYears = New System.Windows.Forms.Label()
        Me.cmbRetirementAgeOrTerm = New System.Windows.Forms.ComboBox()
        Me.lblShortenedPremiumPaymentTermYears = New System.Windows.Forms.Label()
        Me.fmePersonalDetails = New System.Windows.Forms.GroupBox()
        Me.chkIsNonSmoker = New System.Windows.Forms.CheckBox()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.dtDateOfBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.lblIsNonSmoker = New System.Windows.Forms.Label()
        Me.lblAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblDisplayAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.fmeCommonData = New System.Windows.Forms.GroupBox()
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblPolicyStartDate = New System.Windows.Forms.Label()
        Me.fmeWaiverOfPremium = New System.Windows.Forms.GroupBox()
        Me.lblPercentAddWOP = New System.Windows.Forms.Label()
        Me.txtPercentAddWOP = New System.Windows.Forms.TextBox()
        Me.cmdInfo2 = New System.Windows.Forms.Button()
        Me.lblBenefitMessage = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbGrowthRateGroups = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbFundGrowthRate = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optBrutto = New System.Windows.Forms.RadioButton()
        Me.optNetto = New System.Windows.Forms.RadioButton()
        Me.Tab2 = New System.Windows.Forms.TabPage()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbBU = New System.Windows.Forms.ComboBox()
        Me.cmbWaiverOfPremium = New System.Windows.Forms.ComboBox()
        Me.lblWaiverOfPremium = New System.Windows.Forms.Label()
        Me.Tab3 = New System.Windows.Forms.TabPage()
        Me.fmeRatings = New System.Windows.Forms.GroupBox()
        Me.lblBURating = New System.Windows.Forms.Label()
        Me.txtBU_PercentAdd = New System.Windows.Forms.TextBox()
        Me.txtBU_PerMilleDuration = New System.Windows.Forms.TextBox()
        Me.txtBU_PerMilleAddition = New System.Windows.Forms.TextBox()
        Me.lblWOP_Rating = New System.Windows.Forms.Label()
        Me.txtWOP_PercentAdd = New System.Windows.Forms.TextBox()
        Me.txtWOP_PerMilleDuration = New System.Windows.Forms.TextBox()
        Me.txtWOP_PerMilleAddition = New System.Windows.Forms.TextBox()
        Me.lblLoadingsInstructions = New System.Windows.Forms.Label()
        Me.Tab4 = New System.Windows.Forms.TabPage()
        Me.LbldecreasedBenefit = New System.Windows.Forms.Label()
        Me.LblIncreasedPremium = New System.Windows.Forms.Label()
        Me.OptIncreasedPremium = New System.Windows.Forms.RadioButton()
        Me.OptDecreasedBenefit = New System.Windows.Forms.RadioButton()
        Me.GrpDecreasedBenefit = New System.Windows.Forms.GroupBox()
        Me.lblMaturityDecBen = New System.Windows.Forms.Label()
        Me.lblPremiumDecBen = New System.Windows.Forms.Label()
        Me.fmeResultZusatzoptionenDecr = New System.Windows.Forms.GroupBox()
        Me.LblBUDecBen = New System.Windows.Forms.Label()
        Me.lblResult_BUDecBen = New System.Windows.Forms.Label()
        Me.lbl_WOPDecBen = New System.Windows.Forms.Label()
        Me.lblResult_WOPDecBen = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnDecBen = New System.Windows.Forms.Label()
        Me.lblSngPremDecBen = New System.Windows.Forms.Label()
        Me.lblGuarMaturityDecBen = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteDecBen = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValDecBen = New System.Windows.Forms.Label()
        Me.lblGuarMatValDecBen = New System.Windows.Forms.Label()
        Me.lblMatValDecBen = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnValDecBen = New System.Windows.Forms.Label()
        Me.lblPremValDecBen = New System.Windows.Forms.Label()
        Me.lblSinglePremAmtDecBen = New System.Windows.Forms.Label()
        Me.lblGuaranteedMonthlyAnnDecBen = New System.Windows.Forms.Label()
        Me.lblGuaranteedMonthlyAnnValDecBen = New System.Windows.Forms.Label()
        Me.ctlAnnuityNoteDecBen = New System.Windows.Forms.Label()
        Me.GrpCobe = New System.Windows.Forms.GroupBox()
        Me.lblCobeName = New System.Windows.Forms.Label()
        Me.lblCobe = New System.Windows.Forms.Label()
        Me.fmeRetireResult = New System.Windows.Forms.GroupBox()
        Me.lblMaturity = New System.Windows.Forms.Label()
        Me.lblPremium = New System.Windows.Forms.Label()
        Me.fmeResultZusatzoptionen = New System.Windows.Forms.GroupBox()
        Me.LblBU = New System.Windows.Forms.Label()
        Me.lblResult_BU = New System.Windows.Forms.Label()
        Me.lbl_WOP = New System.Windows.Forms.Label()
        Me.lblResult_WOP = New System.Windows.Forms.Label()
        Me.lblMonthlyAnn = New System.Windows.Forms.Label()
        Me.lblSngPrem = New System.Windows.Forms.Label()
        Me.lblGuarMaturity = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrente = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteVal = New System.Windows.Forms.Label()
        Me.lblGuarMatVal = New System.Windows.Forms.Label()
        Me.lblMatVal = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnVal = New System.Windows.Forms.Label()
        Me.lblPremVal = New System.Windows.Forms.Label()
        Me.lblSinglePremAmt = New System.Windows.Forms.Label()
        Me.lblGuaranteedMonthlyAnn = New System.Windows.Forms.Label()
        Me.lblGuaranteedMonthlyAnnVal = New System.Windows.Forms.Label()
        Me.ctlAnnuityNote = New System.Windows.Forms.Label()
        Me.Tab5 = New System.Windows.Forms.TabPage()
        Me._fmeLoading_ResultFundGrowth_1 = New System.Windows.Forms.GroupBox()
        Me.lblBUOffer2 = New System.Windows.Forms.Label()
        Me.lblBUMonatsrentVAlueOffer2 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_4 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_4 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_6 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_5 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_7 = New System.Windows.Forms.Label()
        Me.lblWOPOFfer2 = New System.Windows.Forms.Label()
        Me.lblGuarMaturityOffer2 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteOffer2 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValOffer2 = New System.Windows.Forms.Label()
        Me.lblGaurMatValOffer2 = New System.Windows.Forms.Label()
        Me.lblWOPVAlueOffer2 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_5 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_6 = New System.Windows.Forms.Label()
        Me._lblLoadingResult_7 = New System.Windows.Forms.Label()
        Me._fmeLoading_ResultFundGrowth_0 = New System.Windows.Forms.GroupBox()
        Me.lblBUMonatsrenteOffer1 = New System.Windows.Forms.Label()
        Me.lblBUMonatsrenteValueOffer1 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_0 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_2 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_1 = New System.Windows.Forms.Label()
        Me._ctlLoadingLabel_3 = New System.Windows.Forms.Label()
        Me.lblResultWOPOffer1 = New System.Windows.Forms.Label()
        Me.lblGuarMaturityOffer1 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteOffer1 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValOffer1 = New System.Windows.Forms.Label()
        Me.lblGaurMatValOffer1 = New System.Windows.Forms.Label()
        Me.lblValueWOPOfferValue1 = New System.Windows.Forms.Label()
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
        Me.TabMain1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.fmeProductDetails.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fmePersonalDetails.SuspendLayout()
        Me.fmeCommonData.SuspendLayout()
        Me.fmeWaiverOfPremium.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.fmeOccupation.SuspendLayout()
        Me.fmeCalculationDetails.SuspendLayout()
        Me.grpWOP.SuspendLayout()
        Me.fmeBenefits.SuspendLayout()
        Me.Tab3.SuspendLayout()
        Me.fmeRatings.SuspendLayout()
        Me.Tab4.SuspendLayout()
        Me.GrpDecreasedBenefit.SuspendLayout()
        Me.fmeResultZusatzoptionenDecr.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.fmeRetireResult.SuspendLayout()
        Me.fmeResultZusatzoptionen.SuspendLayout()
        Me.Tab5.SuspendLayout()
        Me._fmeLoading_ResultFundGrowth_1.SuspendLayout()
        Me._fmeLoading_ResultFundGrowth_0.SuspendLayout()
        Me.frameRatedResultsOption3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabMain1
        '
        Me.TabMain1.Controls.Add(Me.Tab1)
        Me.TabMain1.Controls.Add(Me.Tab2)
        Me.TabMain1.Controls.Add(Me.Tab3)
        Me.TabMain1.Controls.Add(Me.Tab4)
        Me.TabMain1.Controls.Add(Me.Tab5)
        Me.TabMain1.ItemSize = New System.Drawing.Size(42, 18)
        Me.TabMain1.Location = New System.Drawing.Point(6, 8)
        Me.TabMain1.Name = "TabMain1"
        Me.TabMain1.SelectedIndex = 0
        Me.TabMain1.Size = New System.Drawing.Size(773, 722)
        Me.TabMain1.TabIndex = 0
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.fmeProductDetails)
        Me.Tab1.Controls.Add(Me.fmePersonalDetails)
        Me.Tab1.Controls.Add(Me.fmeCommonData)
        Me.Tab1.Controls.Add(Me.fmeWaiverOfPremium)
        Me.Tab1.Controls.Add(Me.GroupBox1)
        Me.Tab1.Location = New System.Drawing.Point(4, 22)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Size = New System.Drawing.Size(765, 696)
        Me.Tab1.Text = "Persönliche Angaben"
        Me.Tab1.TabIndex = 0
        '
        'fmeProductDetails
        '
        Me.fmeProductDetails.Controls.Add(Me.txtShortenedPremiumPaymentTerm)
        Me.fmeProductDetails.Controls.Add(Me.cmdInfo)
        Me.fmeProductDetails.Controls.Add(Me.txtCalculationBasisAmount)
        Me.fmeProductDetails.Controls.Add(Me.Frame1)
        Me.fmeProductDetails.Controls.Add(Me.chkShortenedPremiumPaymentTerm)
        Me.fmeProductDetails.Controls.Add(Me.lblRetirementAgeOrTermYears)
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
        Me.fmeProductDetails.Controls.Add(Me.lblShortenedPremiumPayment)
        Me.fmeProductDetails.Controls.Add(Me.cmbGuaranteedPeriod)
        Me.fmeProductDetails.Controls.Add(Me.lblGuaranteedPeriod)
        Me.fmeProductDetails.Controls.Add(Me.lblGuaranteedPeriodYears)
        Me.fmeProductDetails.Controls.Add(Me.cmbRetirementAgeOrTerm)
        Me.fmeProductDetails.Controls.Add(Me.lblShortenedPremiumPaymentTermYears)
        Me.fmeProductDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmeProductDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeProductDetails.Location = New System.Drawing.Point(8, 122)
        Me.fmeProductDetails.Name = "fmeProductDetails"
        Me.fmeProductDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeProductDetails.TabStop = False
        Me.fmeProductDetails.Text = "GENERATION Private"
        Me.fmeProductDetails.Size = New System.Drawing.Size(609, 232)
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
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.optBothPremiumTypes)
        Me.Frame1.Controls.Add(Me.optRegularPremium)
        Me.Frame1.Controls.Add(Me.optSinglePremium)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(593, 41)
        Me.Frame1.TabStop = False
        Me.Frame1.Tag = "6647"
        Me.Frame1.Text = "Quote Options"
        Me.Frame1.TabIndex = 3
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
        'chkShortenedPremiumPaymentTerm
        '
        Me.chkShortenedPremiumPaymentTerm.BackColor = System.Drawing.SystemColors.Control
        Me.chkShortenedPremiumPaymentTerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShortenedPremiumPaymentTerm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShortenedPremiumPaymentTerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShortenedPremiumPaymentTerm.Location = New System.Drawing.Point(308, 178)
        Me.chkShortenedPremiumPaymentTerm.Name = "chkShortenedPremiumPaymentTerm"
        Me.chkShortenedPremiumPaymentTerm.Size = New System.Drawing.Size(14, 17)
        Me.chkShortenedPremiumPaymentTerm.Tag = "155"
        Me.chkShortenedPremiumPaymentTerm.UseVisualStyleBackColor = False
        Me.chkShortenedPremiumPaymentTerm.TabIndex = 4
        '
        'lblRetirementAgeOrTermYears
        '
        Me.lblRetirementAgeOrTermYears.Location = New System.Drawing.Point(379, 130)
        Me.lblRetirementAgeOrTermYears.Name = "lblRetirementAgeOrTermYears"
        Me.lblRetirementAgeOrTermYears.Size = New System.Drawing.Size(34, 17)
        Me.lblRetirementAgeOrTermYears.Tag = "6617"
        Me.lblRetirementAgeOrTermYears.Text = "Years"
        Me.lblRetirementAgeOrTermYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRetirementAgeOrTermYears.TabIndex = 5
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
        'lblShortenedPremiumPayment
        '
        Me.lblShortenedPremiumPayment.Location = New System.Drawing.Point(43, 178)
        Me.lblShortenedPremiumPayment.Name = "lblShortenedPremiumPayment"
        Me.lblShortenedPremiumPayment.Size = New System.Drawing.Size(261, 17)
        Me.lblShortenedPremiumPayment.Tag = "6655"
        Me.lblShortenedPremiumPayment.Text = "Shortened Premium Payment Term"
        Me.lblShortenedPremiumPayment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblShortenedPremiumPayment.TabIndex = 17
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
        'lblGuaranteedPeriodYears
        '
        Me.lblGuaranteedPeriodYears.Location = New System.Drawing.Point(379, 154)
        Me.lblGuaranteedPeriodYears.Name = "lblGuaranteedPeriodYears"
        Me.lblGuaranteedPeriodYears.Size = New System.Drawing.Size(34, 17)
        Me.lblGuaranteedPeriodYears.Tag = "6617"
        Me.lblGuaranteedPeriodYears.Text = "Years"
        Me.lblGuaranteedPeriodYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuaranteedPeriodYears.TabIndex = 20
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
        'lblShortenedPremiumPaymentTermYears
        '
        Me.lblShortenedPremiumPaymentTermYears.Location = New System.Drawing.Point(379, 178)
        Me.lblShortenedPremiumPaymentTermYears.Name = "lblShortenedPremiumPaymentTermYears"
        Me.lblShortenedPremiumPaymentTermYears.Size = New System.Drawing.Size(34, 17)
        Me.lblShortenedPremiumPaymentTermYears.Tag = "6617"
        Me.lblShortenedPremiumPaymentTermYears.Text = "Years"
        Me.lblShortenedPremiumPaymentTermYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblShortenedPremiumPaymentTermYears.Visible = False
        Me.lblShortenedPremiumPaymentTermYears.TabIndex = 22
        '
        'fmePersonalDetails
        '
        Me.fmePersonalDetails.Controls.Add(Me.chkIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.cmbGender)
        Me.fmePersonalDetails.Controls.Add(Me.dtDateOfBirth)
        Me.fmePersonalDetails.Controls.Add(Me.lblGender)
        Me.fmePersonalDetails.Controls.Add(Me.lblIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblDisplayAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblDateOfBirth)
        Me.fmePersonalDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmePersonalDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmePersonalDetails.Location = New System.Drawing.Point(8, 10)
        Me.fmePersonalDetails.Name = "fmePersonalDetails"
        Me.fmePersonalDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmePersonalDetails.Size = New System.Drawing.Size(609, 52)
        Me.fmePersonalDetails.TabStop = False
        Me.fmePersonalDetails.Tag = "6600"
        Me.fmePersonalDetails.Text = "Personal Details"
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
        'dtDateOfBirth
        '
        Me.dtDateOfBirth.Location = New System.Drawing.Point(100, 16)
        Me.dtDateOfBirth.Mask = "00-00-0000"
        Me.dtDateOfBirth.Name = "dtDateOfBirth"
        Me.dtDateOfBirth.Size = New System.Drawing.Size(63, 20)
        Me.dtDateOfBirth.Tag = "117"
        Me.dtDateOfBirth.TabIndex = 2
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
        'lblIsNonSmoker
        '
        Me.lblIsNonSmoker.Location = New System.Drawing.Point(500, 18)
        Me.lblIsNonSmoker.Name = "lblIsNonSmoker"
        Me.lblIsNonSmoker.Size = New System.Drawing.Size(73, 17)
        Me.lblIsNonSmoker.Tag = "6633"
        Me.lblIsNonSmoker.Text = "Non Smoker"
        Me.lblIsNonSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIsNonSmoker.TabIndex = 4
        '
        'lblAgeAtCommencement
        '
        Me.lblAgeAtCommencement.Location = New System.Drawing.Point(173, 18)
        Me.lblAgeAtCommencement.Name = "lblAgeAtCommencement"
        Me.lblAgeAtCommencement.Size = New System.Drawing.Size(93, 17)
        Me.lblAgeAtCommencement.Text = "Eintrittsalter:"
        Me.lblAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAgeAtCommencement.TabIndex = 5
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
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.Location = New System.Drawing.Point(13, 18)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(81, 17)
        Me.lblDateOfBirth.Tag = "6601"
        Me.lblDateOfBirth.Text = "DOB"
        Me.lblDateOfBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateOfBirth.TabIndex = 7
        '
        'fmeCommonData
        '
        Me.fmeCommonData.Controls.Add(Me.dtPolicyStartDate)
        Me.fmeCommonData.Controls.Add(Me.lblPolicyStartDate)
        Me.fmeCommonData.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCommonData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCommonData.Location = New System.Drawing.Point(8, 66)
        Me.fmeCommonData.Name = "fmeCommonData"
        Me.fmeCommonData.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeCommonData.Size = New System.Drawing.Size(609, 49)
        Me.fmeCommonData.TabStop = False
        Me.fmeCommonData.Tag = "6604"
        Me.fmeCommonData.Text = "Common Data"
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
        'fmeWaiverOfPremium
        '
        Me.fmeWaiverOfPremium.Controls.Add(Me.lblPercentAddWOP)
        Me.fmeWaiverOfPremium.Controls.Add(Me.txtPercentAddWOP)
        Me.fmeWaiverOfPremium.Controls.Add(Me.cmdInfo2)
        Me.fmeWaiverOfPremium.Controls.Add(Me.lblBenefitMessage)
        Me.fmeWaiverOfPremium.Location = New System.Drawing.Point(8, 362)
        Me.fmeWaiverOfPremium.Name = "fmeWaiverOfPremium"
        Me.fmeWaiverOfPremium.Size = New System.Drawing.Size(609, 66)
        Me.fmeWaiverOfPremium.TabIndex = 3
        Me.fmeWaiverOfPremium.TabStop = False
        Me.fmeWaiverOfPremium.Text = "Beitragsbefreiung"
        '
        'lblPercentAddWOP
        '
        Me.lblPercentAddWOP.Location = New System.Drawing.Point(8, 22)
        Me.lblPercentAddWOP.Name = "lblPercentAddWOP"
        Me.lblPercentAddWOP.Size = New System.Drawing.Size(300, 17)
        Me.lblPercentAddWOP.TabIndex = 0
        Me.lblPercentAddWOP.Text = "Zuschlag Beitragsbefreiung (%):"
        Me.lblPercentAddWOP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPercentAddWOP
        '
        Me.txtPercentAddWOP.Location = New System.Drawing.Point(314, 20)
        Me.txtPercentAddWOP.MaxLength = 3
        Me.txtPercentAddWOP.Name = "txtPercentAddWOP"
        Me.txtPercentAddWOP.Size = New System.Drawing.Size(49, 20)
        Me.txtPercentAddWOP.TabIndex = 1
        Me.txtPercentAddWOP.Tag = "15658"
        Me.txtPercentAddWOP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdInfo2
        '
        Me.cmdInfo2.Location = New System.Drawing.Point(417, 16)
        Me.cmdInfo2.Name = "cmdInfo2"
        Me.cmdInfo2.Size = New System.Drawing.Size(27, 27)
        Me.cmdInfo2.TabIndex = 2
        Me.cmdInfo2.Text = "?"
        '
        'lblBenefitMessage
        '
        Me.lblBenefitMessage.Location = New System.Drawing.Point(8, 45)
        Me.lblBenefitMessage.Name = "lblBenefitMessage"
        Me.lblBenefitMessage.Size = New System.Drawing.Size(590, 17)
        Me.lblBenefitMessage.TabIndex = 3
        Me.lblBenefitMessage.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmbGrowthRateGroups)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbFundGrowthRate)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 434)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(609, 88)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wertentwicklung"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Fondsgruppe:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGrowthRateGroups
        '
        Me.cmbGrowthRateGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrowthRateGroups.Location = New System.Drawing.Point(136, 21)
        Me.cmbGrowthRateGroups.Name = "cmbGrowthRateGroups"
        Me.cmbGrowthRateGroups.Size = New System.Drawing.Size(185, 21)
        Me.cmbGrowthRateGroups.TabIndex = 1
        Me.cmbGrowthRateGroups.Tag = "143"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Wertentwicklung:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFundGrowthRate
        '
        Me.cmbFundGrowthRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundGrowthRate.Name = "cmbFundGrowthRate"
        Me.cmbFundGrowthRate.Tag = "116"
        Me.cmbFundGrowthRate.Location = New System.Drawing.Point(136, 51)
        Me.cmbFundGrowthRate.Size = New System.Drawing.Size(100, 21)
        Me.cmbFundGrowthRate.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optBrutto)
        Me.GroupBox2.Controls.Add(Me.optNetto)
        Me.GroupBox2.Location = New System.Drawing.Point(325, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(275, 66)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'optBrutto
        '
        Me.optBrutto.Name = "optBrutto"
        Me.optBrutto.Text = "Wertentwicklung (brutto) für Beispielrechnung"
        Me.optBrutto.UseVisualStyleBackColor = True
        Me.optBrutto.Location = New System.Drawing.Point(8, 16)
        Me.optBrutto.Size = New System.Drawing.Size(262, 20)
        Me.optBrutto.TabIndex = 0
        '
        'optNetto
        '
        Me.optNetto.Checked = True
        Me.optNetto.Name = "optNetto"
        Me.optNetto.TabStop = True
        Me.optNetto.Text = "Wertentwicklung (netto) für Beispielrechnung"
        Me.optNetto.UseVisualStyleBackColor = True
        Me.optNetto.Location = New System.Drawing.Point(8, 40)
        Me.optNetto.Size = New System.Drawing.Size(262, 20)
        Me.optNetto.TabIndex = 1
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.fmeOccupation)
        Me.Tab2.Controls.Add(Me.fmeCalculationDetails)
        Me.Tab2.Controls.Add(Me.grpWOP)
        Me.Tab2.Controls.Add(Me.fmeBenefits)
        Me.Tab2.Location = New System.Drawing.Point(4, 22)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Size = New System.Drawing.Size(765, 696)
        Me.Tab2.Text = "Zusatzoptionen"
        Me.Tab2.TabIndex = 1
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
        Me.fmeBenefits.Controls.Add(Me.Label2)
        Me.fmeBenefits.Controls.Add(Me.Label1)
        Me.fmeBenefits.Controls.Add(Me.cmbBU)
        Me.fmeBenefits.Controls.Add(Me.cmbWaiverOfPremium)
        Me.fmeBenefits.Controls.Add(Me.lblWaiverOfPremium)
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
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 23)
        Me.Label2.Tag = ""
        Me.Label2.Text = "Leistung bei bestimmten schweren Krankheiten:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        Me.Label2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 21)
        Me.Label1.Tag = ""
        Me.Label1.Text = "Berufsunfähigkeitsrente:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.TabIndex = 3
        '
        'cmbBU
        '
        Me.cmbBU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBU.FormattingEnabled = True
        Me.cmbBU.Location = New System.Drawing.Point(261, 20)
        Me.cmbBU.Name = "cmbBU"
        Me.cmbBU.Size = New System.Drawing.Size(121, 21)
        Me.cmbBU.Tag = "104"
        Me.cmbBU.TabIndex = 4
        '
        'cmbWaiverOfPremium
        '
        Me.cmbWaiverOfPremium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaiverOfPremium.Location = New System.Drawing.Point(261, 46)
        Me.cmbWaiverOfPremium.Name = "cmbWaiverOfPremium"
        Me.cmbWaiverOfPremium.Size = New System.Drawing.Size(94, 21)
        Me.cmbWaiverOfPremium.Tag = "102"
        Me.cmbWaiverOfPremium.TabIndex = 5
        '
        'lblWaiverOfPremium
        '
        Me.lblWaiverOfPremium.Location = New System.Drawing.Point(4, 45)
        Me.lblWaiverOfPremium.Name = "lblWaiverOfPremium"
        Me.lblWaiverOfPremium.Size = New System.Drawing.Size(251, 23)
        Me.lblWaiverOfPremium.Tag = ""
        Me.lblWaiverOfPremium.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lblWaiverOfPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWaiverOfPremium.TabIndex = 6
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.fmeRatings)
        Me.Tab3.Location = New System.Drawing.Point(4, 22)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Size = New System.Drawing.Size(765, 696)
        Me.Tab3.Text = " ÄA – Zuschläge"
        Me.Tab3.TabIndex = 2
        '
        'fmeRatings
        '
        Me.fmeRatings.Controls.Add(Me.lblBURating)
        Me.fmeRatings.Controls.Add(Me.txtBU_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtBU_PerMilleDuration)
        Me.fmeRatings.Controls.Add(Me.txtBU_PerMilleAddition)
        Me.fmeRatings.Controls.Add(Me.lblWOP_Rating)
        Me.fmeRatings.Controls.Add(Me.txtWOP_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtWOP_PerMilleDuration)
        Me.fmeRatings.Controls.Add(Me.txtWOP_PerMilleAddition)
        Me.fmeRatings.Controls.Add(Me.lblLoadingsInstructions)
        Me.fmeRatings.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRatings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRatings.Location = New System.Drawing.Point(14, 15)
        Me.fmeRatings.Name = "fmeRatings"
        Me.fmeRatings.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRatings.Size = New System.Drawing.Size(720, 452)
        Me.fmeRatings.TabStop = False
        Me.fmeRatings.Tag = "15615"
        Me.fmeRatings.Text = "Ratings"
        Me.fmeRatings.TabIndex = 0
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
        'lblWOP_Rating
        '
        Me.lblWOP_Rating.Location = New System.Drawing.Point(3, 117)
        Me.lblWOP_Rating.Name = "lblWOP_Rating"
        Me.lblWOP_Rating.Size = New System.Drawing.Size(264, 19)
        Me.lblWOP_Rating.Tag = ""
        Me.lblWOP_Rating.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lblWOP_Rating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWOP_Rating.Visible = False
        Me.lblWOP_Rating.TabIndex = 4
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
        Me.lblLoadingsInstructions.TabIndex = 8
        '
        'Tab4
        '
        Me.Tab4.Controls.Add(Me.LbldecreasedBenefit)
        Me.Tab4.Controls.Add(Me.LblIncreasedPremium)
        Me.Tab4.Controls.Add(Me.OptIncreasedPremium)
        Me.Tab4.Controls.Add(Me.OptDecreasedBenefit)
        Me.Tab4.Controls.Add(Me.GrpDecreasedBenefit)
        Me.Tab4.Controls.Add(Me.GrpCobe)
        Me.Tab4.Controls.Add(Me.fmeRetireResult)
        Me.Tab4.Location = New System.Drawing.Point(4, 22)
        Me.Tab4.Name = "Tab4"
        Me.Tab4.Size = New System.Drawing.Size(765, 696)
        Me.Tab4.Text = "Ergebnis"
        Me.Tab4.TabIndex = 3
        '
        'LbldecreasedBenefit
        '
        Me.LbldecreasedBenefit.AutoSize = True
        Me.LbldecreasedBenefit.Name = "LbldecreasedBenefit"
        Me.LbldecreasedBenefit.Size = New System.Drawing.Size(248, 13)
        Me.LbldecreasedBenefit.Text = "Berechnung mit angepasstem Versicherungsschutz"
        Me.LbldecreasedBenefit.Location = New System.Drawing.Point(19, 322)
        Me.LbldecreasedBenefit.TabIndex = 0
        '
        'LblIncreasedPremium
        '
        Me.LblIncreasedPremium.AutoSize = True
        Me.LblIncreasedPremium.Location = New System.Drawing.Point(19, 38)
        Me.LblIncreasedPremium.Name = "LblIncreasedPremium"
        Me.LblIncreasedPremium.Size = New System.Drawing.Size(183, 13)
        Me.LblIncreasedPremium.Text = "Berechnung mit angepasstem Beitrag"
        Me.LblIncreasedPremium.TabIndex = 1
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
        Me.OptIncreasedPremium.TabIndex = 2
        '
        'OptDecreasedBenefit
        '
        Me.OptDecreasedBenefit.AutoSize = True
        Me.OptDecreasedBenefit.Name = "OptDecreasedBenefit"
        Me.OptDecreasedBenefit.Size = New System.Drawing.Size(14, 13)
        Me.OptDecreasedBenefit.UseVisualStyleBackColor = True
        Me.OptDecreasedBenefit.Location = New System.Drawing.Point(307, 322)
        Me.OptDecreasedBenefit.TabIndex = 3
        '
        'GrpDecreasedBenefit
        '
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMaturityDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblPremiumDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.fmeResultZusatzoptionenDecr)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMonthlyAnnDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblSngPremDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblGuarMaturityDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblDynamicGesamtrenteDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblDynamicGesamtrenteValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblGuarMatValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMatValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMonthlyAnnValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblPremValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblSinglePremAmtDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblGuaranteedMonthlyAnnDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblGuaranteedMonthlyAnnValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.ctlAnnuityNoteDecBen)
        Me.GrpDecreasedBenefit.BackColor = System.Drawing.SystemColors.Control
        Me.GrpDecreasedBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GrpDecreasedBenefit.Name = "GrpDecreasedBenefit"
        Me.GrpDecreasedBenefit.Padding = New System.Windows.Forms.Padding(0)
        Me.GrpDecreasedBenefit.TabStop = False
        Me.GrpDecreasedBenefit.Tag = ""
        Me.GrpDecreasedBenefit.Text = "Ergebnis"
        Me.GrpDecreasedBenefit.Visible = False
        Me.GrpDecreasedBenefit.Location = New System.Drawing.Point(11, 340)
        Me.GrpDecreasedBenefit.Size = New System.Drawing.Size(609, 255)
        Me.GrpDecreasedBenefit.TabIndex = 4
        '
        'lblMaturityDecBen
        '
        Me.lblMaturityDecBen.Location = New System.Drawing.Point(312, 18)
        Me.lblMaturityDecBen.Name = "lblMaturityDecBen"
        Me.lblMaturityDecBen.Size = New System.Drawing.Size(161, 31)
        Me.lblMaturityDecBen.Tag = "6628"
        Me.lblMaturityDecBen.Text = "Maturity Value at 0%"
        Me.lblMaturityDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMaturityDecBen.TabIndex = 0
        '
        'lblPremiumDecBen
        '
        Me.lblPremiumDecBen.Location = New System.Drawing.Point(9, 63)
        Me.lblPremiumDecBen.Name = "lblPremiumDecBen"
        Me.lblPremiumDecBen.Size = New System.Drawing.Size(161, 17)
        Me.lblPremiumDecBen.Text = "??? Premium"
        Me.lblPremiumDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPremiumDecBen.TabIndex = 1
        '
        'fmeResultZusatzoptionenDecr
        '
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.LblBUDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_BUDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lbl_WOPDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_WOPDecBen)
        Me.fmeResultZusatzoptionenDecr.BackColor = System.Drawing.SystemColors.Control
        Me.fmeResultZusatzoptionenDecr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeResultZusatzoptionenDecr.Name = "fmeResultZusatzoptionenDecr"
        Me.fmeResultZusatzoptionenDecr.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeResultZusatzoptionenDecr.Size = New System.Drawing.Size(609, 114)
        Me.fmeResultZusatzoptionenDecr.TabStop = False
        Me.fmeResultZusatzoptionenDecr.Tag = "175"
        Me.fmeResultZusatzoptionenDecr.Text = "Ergebnis - Zusatzoptionen"
        Me.fmeResultZusatzoptionenDecr.Location = New System.Drawing.Point(0, 140)
        Me.fmeResultZusatzoptionenDecr.TabIndex = 2
        '
        'LblBUDecBen
        '
        Me.LblBUDecBen.Location = New System.Drawing.Point(11, 20)
        Me.LblBUDecBen.Name = "LblBUDecBen"
        Me.LblBUDecBen.Size = New System.Drawing.Size(159, 23)
        Me.LblBUDecBen.Tag = ""
        Me.LblBUDecBen.Text = "Monatsrente Berufsunfähigkeit:"
        Me.LblBUDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblBUDecBen.TabIndex = 0
        '
        'lblResult_BUDecBen
        '
        Me.lblResult_BUDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResult_BUDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult_BUDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResult_BUDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResult_BUDecBen.Location = New System.Drawing.Point(176, 24)
        Me.lblResult_BUDecBen.Name = "lblResult_BUDecBen"
        Me.lblResult_BUDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblResult_BUDecBen.TabIndex = 1
        '
        'lbl_WOPDecBen
        '
        Me.lbl_WOPDecBen.Location = New System.Drawing.Point(11, 47)
        Me.lbl_WOPDecBen.Name = "lbl_WOPDecBen"
        Me.lbl_WOPDecBen.Size = New System.Drawing.Size(159, 23)
        Me.lbl_WOPDecBen.Tag = ""
        Me.lbl_WOPDecBen.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lbl_WOPDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_WOPDecBen.TabIndex = 2
        '
        'lblResult_WOPDecBen
        '
        Me.lblResult_WOPDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResult_WOPDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult_WOPDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResult_WOPDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResult_WOPDecBen.Location = New System.Drawing.Point(176, 51)
        Me.lblResult_WOPDecBen.Name = "lblResult_WOPDecBen"
        Me.lblResult_WOPDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblResult_WOPDecBen.TabIndex = 3
        '
        'lblMonthlyAnnDecBen
        '
        Me.lblMonthlyAnnDecBen.Location = New System.Drawing.Point(296, 63)
        Me.lblMonthlyAnnDecBen.Name = "lblMonthlyAnnDecBen"
        Me.lblMonthlyAnnDecBen.Size = New System.Drawing.Size(177, 17)
        Me.lblMonthlyAnnDecBen.Tag = "14013"
        Me.lblMonthlyAnnDecBen.Text = "Monthly Annuity"
        Me.lblMonthlyAnnDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMonthlyAnnDecBen.TabIndex = 3
        '
        'lblSngPremDecBen
        '
        Me.lblSngPremDecBen.Location = New System.Drawing.Point(9, 98)
        Me.lblSngPremDecBen.Name = "lblSngPremDecBen"
        Me.lblSngPremDecBen.Size = New System.Drawing.Size(161, 17)
        Me.lblSngPremDecBen.Tag = "6645"
        Me.lblSngPremDecBen.Text = "Single Premium"
        Me.lblSngPremDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSngPremDecBen.TabIndex = 4
        '
        'lblGuarMaturityDecBen
        '
        Me.lblGuarMaturityDecBen.Location = New System.Drawing.Point(8, 18)
        Me.lblGuarMaturityDecBen.Name = "lblGuarMaturityDecBen"
        Me.lblGuarMaturityDecBen.Size = New System.Drawing.Size(159, 33)
        Me.lblGuarMaturityDecBen.Tag = "6630"
        Me.lblGuarMaturityDecBen.Text = "Guaranteed Maturity Value"
        Me.lblGuarMaturityDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuarMaturityDecBen.TabIndex = 5
        '
        'lblDynamicGesamtrenteDecBen
        '
        Me.lblDynamicGesamtrenteDecBen.Location = New System.Drawing.Point(296, 88)
        Me.lblDynamicGesamtrenteDecBen.Name = "lblDynamicGesamtrenteDecBen"
        Me.lblDynamicGesamtrenteDecBen.Size = New System.Drawing.Size(177, 17)
        Me.lblDynamicGesamtrenteDecBen.Text = "Dynamische Rente:"
        Me.lblDynamicGesamtrenteDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDynamicGesamtrenteDecBen.TabIndex = 6
        '
        'lblDynamicGesamtrenteValDecBen
        '
        Me.lblDynamicGesamtrenteValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteValDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteValDecBen.Location = New System.Drawing.Point(480, 88)
        Me.lblDynamicGesamtrenteValDecBen.Name = "lblDynamicGesamtrenteValDecBen"
        Me.lblDynamicGesamtrenteValDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteValDecBen.TabIndex = 7
        '
        'lblGuarMatValDecBen
        '
        Me.lblGuarMatValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGuarMatValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGuarMatValDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGuarMatValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuarMatValDecBen.Location = New System.Drawing.Point(173, 26)
        Me.lblGuarMatValDecBen.Name = "lblGuarMatValDecBen"
        Me.lblGuarMatValDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblGuarMatValDecBen.TabIndex = 8
        '
        'lblMatValDecBen
        '
        Me.lblMatValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMatValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMatValDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMatValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMatValDecBen.Location = New System.Drawing.Point(480, 26)
        Me.lblMatValDecBen.Name = "lblMatValDecBen"
        Me.lblMatValDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblMatValDecBen.TabIndex = 9
        '
        'lblMonthlyAnnValDecBen
        '
        Me.lblMonthlyAnnValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyAnnValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyAnnValDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyAnnValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyAnnValDecBen.Location = New System.Drawing.Point(480, 61)
        Me.lblMonthlyAnnValDecBen.Name = "lblMonthlyAnnValDecBen"
        Me.lblMonthlyAnnValDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblMonthlyAnnValDecBen.TabIndex = 10
        '
        'lblPremValDecBen
        '
        Me.lblPremValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremValDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPremValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPremValDecBen.Location = New System.Drawing.Point(176, 61)
        Me.lblPremValDecBen.Name = "lblPremValDecBen"
        Me.lblPremValDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblPremValDecBen.TabIndex = 11
        '
        'lblSinglePremAmtDecBen
        '
        Me.lblSinglePremAmtDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSinglePremAmtDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSinglePremAmtDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSinglePremAmtDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSinglePremAmtDecBen.Location = New System.Drawing.Point(176, 96)
        Me.lblSinglePremAmtDecBen.Name = "lblSinglePremAmtDecBen"
        Me.lblSinglePremAmtDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblSinglePremAmtDecBen.TabIndex = 12
        '
        'lblGuaranteedMonthlyAnnDecBen
        '
        Me.lblGuaranteedMonthlyAnnDecBen.Name = "lblGuaranteedMonthlyAnnDecBen"
        Me.lblGuaranteedMonthlyAnnDecBen.Size = New System.Drawing.Size(177, 17)
        Me.lblGuaranteedMonthlyAnnDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuaranteedMonthlyAnnDecBen.Location = New System.Drawing.Point(296, 112)
        Me.lblGuaranteedMonthlyAnnDecBen.Text = "Garantierte Monatsrente:"
        Me.lblGuaranteedMonthlyAnnDecBen.Tag = ""
        Me.lblGuaranteedMonthlyAnnDecBen.TabIndex = 13
        '
        'lblGuaranteedMonthlyAnnValDecBen
        '
        Me.lblGuaranteedMonthlyAnnValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGuaranteedMonthlyAnnValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGuaranteedMonthlyAnnValDecBen.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGuaranteedMonthlyAnnValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuaranteedMonthlyAnnValDecBen.Name = "lblGuaranteedMonthlyAnnValDecBen"
        Me.lblGuaranteedMonthlyAnnValDecBen.Size = New System.Drawing.Size(118, 17)
        Me.lblGuaranteedMonthlyAnnValDecBen.Location = New System.Drawing.Point(480, 112)
        Me.lblGuaranteedMonthlyAnnValDecBen.TabIndex = 14
        '
        'ctlAnnuityNoteDecBen
        '
        Me.ctlAnnuityNoteDecBen.Location = New System.Drawing.Point(9, 118)
        Me.ctlAnnuityNoteDecBen.Name = "ctlAnnuityNoteDecBen"
        Me.ctlAnnuityNoteDecBen.Size = New System.Drawing.Size(280, 20)
        Me.ctlAnnuityNoteDecBen.TabIndex = 15
        Me.ctlAnnuityNoteDecBen.Text = "Die Rentenwerte sind Monatsrenten."
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(606, 46)
        Me.GrpCobe.TabStop = False
        Me.GrpCobe.Visible = False
        Me.GrpCobe.Location = New System.Drawing.Point(8, 602)
        Me.GrpCobe.TabIndex = 5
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
        'fmeRetireResult
        '
        Me.fmeRetireResult.Controls.Add(Me.lblMaturity)
        Me.fmeRetireResult.Controls.Add(Me.lblPremium)
        Me.fmeRetireResult.Controls.Add(Me.fmeResultZusatzoptionen)
        Me.fmeRetireResult.Controls.Add(Me.lblMonthlyAnn)
        Me.fmeRetireResult.Controls.Add(Me.lblSngPrem)
        Me.fmeRetireResult.Controls.Add(Me.lblGuarMaturity)
        Me.fmeRetireResult.Controls.Add(Me.lblDynamicGesamtrente)
        Me.fmeRetireResult.Controls.Add(Me.lblDynamicGesamtrenteVal)
        Me.fmeRetireResult.Controls.Add(Me.lblGuarMatVal)
        Me.fmeRetireResult.Controls.Add(Me.lblMatVal)
        Me.fmeRetireResult.Controls.Add(Me.lblMonthlyAnnVal)
        Me.fmeRetireResult.Controls.Add(Me.lblPremVal)
        Me.fmeRetireResult.Controls.Add(Me.lblSinglePremAmt)
        Me.fmeRetireResult.Controls.Add(Me.lblGuaranteedMonthlyAnn)
        Me.fmeRetireResult.Controls.Add(Me.lblGuaranteedMonthlyAnnVal)
        Me.fmeRetireResult.Controls.Add(Me.ctlAnnuityNote)
        Me.fmeRetireResult.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRetireResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRetireResult.Location = New System.Drawing.Point(8, 54)
        Me.fmeRetireResult.Name = "fmeRetireResult"
        Me.fmeRetireResult.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRetireResult.TabStop = False
        Me.fmeRetireResult.Tag = ""
        Me.fmeRetireResult.Text = "Ergebnis"
        Me.fmeRetireResult.Visible = False
        Me.fmeRetireResult.Size = New System.Drawing.Size(617, 262)
        Me.fmeRetireResult.TabIndex = 6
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
        Me.fmeResultZusatzoptionen.Controls.Add(Me.LblBU)
        Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_BU)
        Me.fmeResultZusatzoptionen.Controls.Add(Me.lbl_WOP)
        Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_WOP)
        Me.fmeResultZusatzoptionen.BackColor = System.Drawing.SystemColors.Control
        Me.fmeResultZusatzoptionen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeResultZusatzoptionen.Name = "fmeResultZusatzoptionen"
        Me.fmeResultZusatzoptionen.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeResultZusatzoptionen.Size = New System.Drawing.Size(598, 114)
        Me.fmeResultZusatzoptionen.TabStop = False
        Me.fmeResultZusatzoptionen.Tag = "175"
        Me.fmeResultZusatzoptionen.Text = "Ergebnis - Zusatzoptionen"
        Me.fmeResultZusatzoptionen.Visible = False
        Me.fmeResultZusatzoptionen.Location = New System.Drawing.Point(11, 142)
        Me.fmeResultZusatzoptionen.TabIndex = 2
        '
        'LblBU
        '
        Me.LblBU.Location = New System.Drawing.Point(9, 17)
        Me.LblBU.Name = "LblBU"
        Me.LblBU.Size = New System.Drawing.Size(149, 29)
        Me.LblBU.Tag = ""
        Me.LblBU.Text = "Monatsrente Berufsunfähigkeit:"
        Me.LblBU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblBU.TabIndex = 0
        '
        'lblResult_BU
        '
        Me.lblResult_BU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResult_BU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult_BU.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResult_BU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResult_BU.Location = New System.Drawing.Point(165, 23)
        Me.lblResult_BU.Name = "lblResult_BU"
        Me.lblResult_BU.Size = New System.Drawing.Size(118, 17)
        Me.lblResult_BU.TabIndex = 1
        '
        'lbl_WOP
        '
        Me.lbl_WOP.Location = New System.Drawing.Point(9, 47)
        Me.lbl_WOP.Name = "lbl_WOP"
        Me.lbl_WOP.Size = New System.Drawing.Size(149, 28)
        Me.lbl_WOP.Tag = ""
        Me.lbl_WOP.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lbl_WOP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_WOP.TabIndex = 2
        '
        'lblResult_WOP
        '
        Me.lblResult_WOP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblResult_WOP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult_WOP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResult_WOP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResult_WOP.Location = New System.Drawing.Point(165, 52)
        Me.lblResult_WOP.Name = "lblResult_WOP"
        Me.lblResult_WOP.Size = New System.Drawing.Size(118, 17)
        Me.lblResult_WOP.TabIndex = 3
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
        'lblGuarMatVal
        '
        Me.lblGuarMatVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGuarMatVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGuarMatVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGuarMatVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuarMatVal.Location = New System.Drawing.Point(176, 23)
        Me.lblGuarMatVal.Name = "lblGuarMatVal"
        Me.lblGuarMatVal.Size = New System.Drawing.Size(118, 17)
        Me.lblGuarMatVal.TabIndex = 8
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
        'lblGuaranteedMonthlyAnn
        '
        Me.lblGuaranteedMonthlyAnn.Name = "lblGuaranteedMonthlyAnn"
        Me.lblGuaranteedMonthlyAnn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuaranteedMonthlyAnn.Location = New System.Drawing.Point(296, 112)
        Me.lblGuaranteedMonthlyAnn.Size = New System.Drawing.Size(177, 17)
        Me.lblGuaranteedMonthlyAnn.Text = "Garantierte Monatsrente:"
        Me.lblGuaranteedMonthlyAnn.Tag = ""
        Me.lblGuaranteedMonthlyAnn.TabIndex = 13
        '
        'lblGuaranteedMonthlyAnnVal
        '
        Me.lblGuaranteedMonthlyAnnVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGuaranteedMonthlyAnnVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGuaranteedMonthlyAnnVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGuaranteedMonthlyAnnVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuaranteedMonthlyAnnVal.Name = "lblGuaranteedMonthlyAnnVal"
        Me.lblGuaranteedMonthlyAnnVal.Size = New System.Drawing.Size(118, 17)
        Me.lblGuaranteedMonthlyAnnVal.Location = New System.Drawing.Point(480, 112)
        Me.lblGuaranteedMonthlyAnnVal.TabIndex = 14
        '
        'ctlAnnuityNote
        '
        Me.ctlAnnuityNote.Location = New System.Drawing.Point(8, 114)
        Me.ctlAnnuityNote.Name = "ctlAnnuityNote"
        Me.ctlAnnuityNote.Size = New System.Drawing.Size(280, 20)
        Me.ctlAnnuityNote.TabIndex = 15
        Me.ctlAnnuityNote.Text = "Die Rentenwerte sind Monatsrenten."
        '
        'Tab5
        '
        Me.Tab5.Controls.Add(Me._fmeLoading_ResultFundGrowth_1)
        Me.Tab5.Controls.Add(Me._fmeLoading_ResultFundGrowth_0)
        Me.Tab5.Controls.Add(Me.frameRatedResultsOption3)
        Me.Tab5.Location = New System.Drawing.Point(4, 22)
        Me.Tab5.Name = "Tab5"
        Me.Tab5.Size = New System.Drawing.Size(765, 696)
        Me.Tab5.Text = "AÄ - Optionen"
        Me.Tab5.TabIndex = 4
        '
        '_fmeLoading_ResultFundGrowth_1
        '
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblBUOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblBUMonatsrentVAlueOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_4)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_4)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_6)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_5)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_7)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblWOPOFfer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblGuarMaturityOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblDynamicGesamtrenteOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblDynamicGesamtrenteValOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblGaurMatValOffer2)
        Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblWOPVAlueOffer2)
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
        'lblBUOffer2
        '
        Me.lblBUOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBUOffer2.Location = New System.Drawing.Point(22, 133)
        Me.lblBUOffer2.Name = "lblBUOffer2"
        Me.lblBUOffer2.Size = New System.Drawing.Size(149, 29)
        Me.lblBUOffer2.Tag = ""
        Me.lblBUOffer2.Text = "Monatsrente Berufsunfähigkeit:"
        Me.lblBUOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBUOffer2.TabIndex = 0
        '
        'lblBUMonatsrentVAlueOffer2
        '
        Me.lblBUMonatsrentVAlueOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBUMonatsrentVAlueOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBUMonatsrentVAlueOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBUMonatsrentVAlueOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBUMonatsrentVAlueOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBUMonatsrentVAlueOffer2.Location = New System.Drawing.Point(177, 137)
        Me.lblBUMonatsrentVAlueOffer2.Name = "lblBUMonatsrentVAlueOffer2"
        Me.lblBUMonatsrentVAlueOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblBUMonatsrentVAlueOffer2.TabIndex = 1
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
        'lblWOPOFfer2
        '
        Me.lblWOPOFfer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWOPOFfer2.Location = New System.Drawing.Point(24, 163)
        Me.lblWOPOFfer2.Name = "lblWOPOFfer2"
        Me.lblWOPOFfer2.Size = New System.Drawing.Size(145, 17)
        Me.lblWOPOFfer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWOPOFfer2.Tag = ""
        Me.lblWOPOFfer2.Text = "Beitragsbefreiung:"
        Me.lblWOPOFfer2.TabIndex = 7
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
        'lblWOPVAlueOffer2
        '
        Me.lblWOPVAlueOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWOPVAlueOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWOPVAlueOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWOPVAlueOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWOPVAlueOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWOPVAlueOffer2.Location = New System.Drawing.Point(176, 160)
        Me.lblWOPVAlueOffer2.Name = "lblWOPVAlueOffer2"
        Me.lblWOPVAlueOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblWOPVAlueOffer2.TabIndex = 12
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
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblBUMonatsrenteOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblBUMonatsrenteValueOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_0)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_2)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_3)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultWOPOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblGuarMaturityOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblDynamicGesamtrenteOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblDynamicGesamtrenteValOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblGaurMatValOffer1)
        Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblValueWOPOfferValue1)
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
        'lblBUMonatsrenteOffer1
        '
        Me.lblBUMonatsrenteOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBUMonatsrenteOffer1.Location = New System.Drawing.Point(21, 130)
        Me.lblBUMonatsrenteOffer1.Name = "lblBUMonatsrenteOffer1"
        Me.lblBUMonatsrenteOffer1.Size = New System.Drawing.Size(149, 29)
        Me.lblBUMonatsrenteOffer1.Tag = ""
        Me.lblBUMonatsrenteOffer1.Text = "Monatsrente Berufsunfähigkeit:"
        Me.lblBUMonatsrenteOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBUMonatsrenteOffer1.TabIndex = 0
        '
        'lblBUMonatsrenteValueOffer1
        '
        Me.lblBUMonatsrenteValueOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBUMonatsrenteValueOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBUMonatsrenteValueOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBUMonatsrenteValueOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBUMonatsrenteValueOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBUMonatsrenteValueOffer1.Location = New System.Drawing.Point(176, 134)
        Me.lblBUMonatsrenteValueOffer1.Name = "lblBUMonatsrenteValueOffer1"
        Me.lblBUMonatsrenteValueOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblBUMonatsrenteValueOffer1.TabIndex = 1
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
        'lblResultWOPOffer1
        '
        Me.lblResultWOPOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultWOPOffer1.Location = New System.Drawing.Point(24, 159)
        Me.lblResultWOPOffer1.Name = "lblResultWOPOffer1"
        Me.lblResultWOPOffer1.Size = New System.Drawing.Size(145, 17)
        Me.lblResultWOPOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultWOPOffer1.Tag = ""
        Me.lblResultWOPOffer1.Text = "Beitragsbefreiung:"
        Me.lblResultWOPOffer1.TabIndex = 6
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
        'lblValueWOPOfferValue1
        '
        Me.lblValueWOPOfferValue1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValueWOPOfferValue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValueWOPOfferValue1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValueWOPOfferValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueWOPOfferValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueWOPOfferValue1.Location = New System.Drawing.Point(176, 160)
        Me.lblValueWOPOfferValue1.Name = "lblValueWOPOfferValue1"
        Me.lblValueWOPOfferValue1.Size = New System.Drawing.Size(118, 17)
        Me.lblValueWOPOfferValue1.TabIndex = 11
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
        'FrmGNB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 740)
        Me.Controls.Add(Me.TabMain1)
        Me.Name = "FrmGNB"
        Me.frameRatedResultsOption3.ResumeLayout(False)
        Me._fmeLoading_ResultFundGrowth_0.ResumeLayout(False)
        Me._fmeLoading_ResultFundGrowth_1.ResumeLayout(False)
        Me.Tab5.ResumeLayout(False)
        Me.fmeResultZusatzoptionen.ResumeLayout(False)
        Me.fmeRetireResult.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.fmeResultZusatzoptionenDecr.ResumeLayout(False)
        Me.GrpDecreasedBenefit.ResumeLayout(False)
        Me.Tab4.ResumeLayout(False)
        Me.Tab4.PerformLayout()
        Me.fmeRatings.ResumeLayout(False)
        Me.fmeRatings.PerformLayout()
        Me.Tab3.ResumeLayout(False)
        Me.fmeBenefits.ResumeLayout(False)
        Me.grpWOP.ResumeLayout(False)
        Me.fmeCalculationDetails.ResumeLayout(False)
        Me.fmeCalculationDetails.PerformLayout()
        Me.fmeOccupation.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.fmeWaiverOfPremium.ResumeLayout(False)
        Me.fmeWaiverOfPremium.PerformLayout()
        Me.fmeCommonData.ResumeLayout(False)
        Me.fmeCommonData.PerformLayout()
        Me.fmePersonalDetails.ResumeLayout(False)
        Me.fmePersonalDetails.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fmeProductDetails.ResumeLayout(False)
        Me.fmeProductDetails.PerformLayout()
        Me.Tab1.ResumeLayout(False)
        Me.TabMain1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
