Namespace Products.FKP
Partial Class FrmFKP
	Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

	'NOTE: The following procedure is required by the Windows Form Designer
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFKP))
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fmeProductDetails = New System.Windows.Forms.GroupBox()
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.lblSinglePremium = New System.Windows.Forms.Label()
        Me.txtSinglePremium = New System.Windows.Forms.TextBox()
        Me.lblRetirementAgeOrTermYears = New System.Windows.Forms.Label()
        Me.lblDurationCode = New System.Windows.Forms.Label()
        Me.cmbDurationCode = New System.Windows.Forms.ComboBox()
        Me.cmbRetirementAgeOrTerm = New System.Windows.Forms.ComboBox()
        Me.cmbGuaranteedPeriod = New System.Windows.Forms.ComboBox()
        Me.lblGuaranteedPeriod = New System.Windows.Forms.Label()
        Me.lblGuaranteedPeriodYears = New System.Windows.Forms.Label()
        Me.lblPolicyDrawDown = New System.Windows.Forms.Label()
        Me.fmeCommonData = New System.Windows.Forms.GroupBox()
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblPolicyStartDate = New System.Windows.Forms.Label()
        Me.fmePersonalDetails = New System.Windows.Forms.GroupBox()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.dtDateofBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.lblAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblDisplayAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblDateofBirth = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optBrutto = New System.Windows.Forms.RadioButton()
        Me.optNetto = New System.Windows.Forms.RadioButton()
        Me.cmbFundGrowthGroup = New System.Windows.Forms.ComboBox()
        Me.cmbFundGrowthRate = New System.Windows.Forms.ComboBox()
        Me.grpSingleFunds = New System.Windows.Forms.GroupBox()
        Me.plXSKN4 = New System.Windows.Forms.Panel()
        Me.cbXSKN4 = New System.Windows.Forms.ComboBox()
        Me.lbXSKN4 = New System.Windows.Forms.Label()
        Me.plXSKN8 = New System.Windows.Forms.Panel()
        Me.cbXSKN8 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.plXSKN7 = New System.Windows.Forms.Panel()
        Me.cbXSKN7 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.plXSKN5 = New System.Windows.Forms.Panel()
        Me.cbXSKN5 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.plXUPPB = New System.Windows.Forms.Panel()
        Me.cbXUPPB = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.plXSEIP = New System.Windows.Forms.Panel()
        Me.cbXSEIP = New System.Windows.Forms.ComboBox()
        Me.lblXSEIP = New System.Windows.Forms.Label()
        Me.plXSGRN = New System.Windows.Forms.Panel()
        Me.cbXSGRN = New System.Windows.Forms.ComboBox()
        Me.lblXSGRN = New System.Windows.Forms.Label()
        Me.plXSETH = New System.Windows.Forms.Panel()
        Me.cbXSETH = New System.Windows.Forms.ComboBox()
        Me.lblXSETH = New System.Windows.Forms.Label()
        Me.plXSKN1 = New System.Windows.Forms.Panel()
        Me.cbXSKN1 = New System.Windows.Forms.ComboBox()
        Me.lblXSKN1 = New System.Windows.Forms.Label()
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
        Me.plXSKN3 = New System.Windows.Forms.Panel()
        Me.cbXSKN3 = New System.Windows.Forms.ComboBox()
        Me.lblXSKN3 = New System.Windows.Forms.Label()
        Me.plXSK10 = New System.Windows.Forms.Panel()
        Me.cbXSK10 = New System.Windows.Forms.ComboBox()
        Me.lblXSK10 = New System.Windows.Forms.Label()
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
        Me.grpSingleFundstatus = New System.Windows.Forms.GroupBox()
        Me.cmdResetSingleFunds = New System.Windows.Forms.Button()
        Me.lblFundsLeft = New System.Windows.Forms.Label()
        Me.lblFundPercentleft = New System.Windows.Forms.Label()
        Me.grpGrowthRates = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdFENTATIA = New System.Windows.Forms.Button()
        Me.rbSF = New System.Windows.Forms.RadioButton()
        Me.rbAPM = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.fmeSurrender = New System.Windows.Forms.GroupBox()
        Me.fmeRegularIncome = New System.Windows.Forms.GroupBox()
        Me.txtSinglePremiumRegularIncome = New System.Windows.Forms.TextBox()
        Me.lblSinglePremiumRegularIncome = New System.Windows.Forms.Label()
        Me.lblRegIncomeBeginMonth = New System.Windows.Forms.Label()
        Me.lblRegIncomeEndMonth = New System.Windows.Forms.Label()
        Me.lblSinglePremiumRegularIncomeFrequency = New System.Windows.Forms.Label()
        Me.cmbSinglePremiumRegularIncomeFrequency = New System.Windows.Forms.ComboBox()
        Me.cmbRegIncomeBeginMonth = New System.Windows.Forms.ComboBox()
        Me.cmbRegIncomeEndMonth = New System.Windows.Forms.ComboBox()
        Me.cmbRegIncomeBeginYear = New System.Windows.Forms.ComboBox()
        Me.cmbRegIncomeEndYear = New System.Windows.Forms.ComboBox()
        Me.lblDisablledRegIncome = New System.Windows.Forms.Label()
        Me.fmeSinglePremiumPartialSurrender = New System.Windows.Forms.GroupBox()
        Me.txtSinglePremiumPartSurrender1 = New System.Windows.Forms.TextBox()
        Me.lblSinglePremiumPartSurrender1 = New System.Windows.Forms.Label()
        Me.lblPartialSurrMonth1 = New System.Windows.Forms.Label()
        Me.cmbPartialSurrMonth1 = New System.Windows.Forms.ComboBox()
        Me.txtSinglePremiumPartSurrender2 = New System.Windows.Forms.TextBox()
        Me.lblSinglePremiumPartSurrender2 = New System.Windows.Forms.Label()
        Me.lblPartialSurrMonth2 = New System.Windows.Forms.Label()
        Me.cmbPartialSurrMonth2 = New System.Windows.Forms.ComboBox()
        Me.cmbPartialSurrYear1 = New System.Windows.Forms.ComboBox()
        Me.cmbPartialSurrYear2 = New System.Windows.Forms.ComboBox()
        Me.lblSurrenderMessage = New System.Windows.Forms.Label()
        Me.fmeTopUp = New System.Windows.Forms.GroupBox()
        Me.cmbTopUpMonth1 = New System.Windows.Forms.ComboBox()
        Me.lblSinglePremiumTopUp1 = New System.Windows.Forms.Label()
        Me.txtSinglePremiumTopUp2 = New System.Windows.Forms.TextBox()
        Me.lblSinglePremiumTopUp2 = New System.Windows.Forms.Label()
        Me.lblTopUpMonth1 = New System.Windows.Forms.Label()
        Me.lblTopUpMonth2 = New System.Windows.Forms.Label()
        Me.cmbTopUpMonth2 = New System.Windows.Forms.ComboBox()
        Me.cmbTopUpYear1 = New System.Windows.Forms.ComboBox()
        Me.cmbTopUpYear2 = New System.Windows.Forms.ComboBox()
        Me.txtSinglePremiumTopUp1 = New System.Windows.Forms.TextBox()
        Me.cmdDeleteTabDetails = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.GrpCobe = New System.Windows.Forms.GroupBox()
        Me.lblCobeName = New System.Windows.Forms.Label()
        Me.lblCobe = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.lblMaturityWithTopUP = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnWithTopUP = New System.Windows.Forms.Label()
        Me.lblSngPremWithTopUP = New System.Windows.Forms.Label()
        Me.ctlLabel1 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValOffer2 = New System.Windows.Forms.Label()
        Me.lblSinglePremAmtWithTopUP = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnValWithTopUP = New System.Windows.Forms.Label()
        Me.lblMatValWithTopUP = New System.Windows.Forms.Label()
        Me.fmeRetireResult = New System.Windows.Forms.GroupBox()
        Me.lblMaturity = New System.Windows.Forms.Label()
        Me.lblMonthlyAnn = New System.Windows.Forms.Label()
        Me.lblSngPrem = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteOffer1 = New System.Windows.Forms.Label()
        Me.lblDynamicGesamtrenteValOffer1 = New System.Windows.Forms.Label()
        Me.lblMatVal = New System.Windows.Forms.Label()
        Me.lblMonthlyAnnVal = New System.Windows.Forms.Label()
        Me.lblSinglePremAmt = New System.Windows.Forms.Label()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.fmeProductDetails.SuspendLayout()
        Me.fmeCommonData.SuspendLayout()
        Me.fmePersonalDetails.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpSingleFunds.SuspendLayout()
        Me.plXSKN4.SuspendLayout()
        Me.plXSKN8.SuspendLayout()
        Me.plXSKN7.SuspendLayout()
        Me.plXSKN5.SuspendLayout()
        Me.plXUPPB.SuspendLayout()
        Me.plXSEIP.SuspendLayout()
        Me.plXSGRN.SuspendLayout()
        Me.plXSETH.SuspendLayout()
        Me.plXSKN1.SuspendLayout()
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
        Me.plXSKN3.SuspendLayout()
        Me.plXSK10.SuspendLayout()
        Me.plXFTPI.SuspendLayout()
        Me.plXSEAM.SuspendLayout()
        Me.plXSEBM.SuspendLayout()
        Me.plXSECM.SuspendLayout()
        Me.plXJPRD.SuspendLayout()
        Me.plXAERA.SuspendLayout()
        Me.plXSEDB.SuspendLayout()
        Me.plXSEDD.SuspendLayout()
        Me.grpSingleFundstatus.SuspendLayout()
        Me.grpGrowthRates.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.fmeSurrender.SuspendLayout()
        Me.fmeRegularIncome.SuspendLayout()
        Me.fmeSinglePremiumPartialSurrender.SuspendLayout()
        Me.fmeTopUp.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.fmeRetireResult.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(4, 4)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(775, 729)
        Me.SSTab1.TabIndex = 0
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeProductDetails)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeCommonData)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmePersonalDetails)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(767, 703)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Persönliche Angaben"
        '
        'fmeProductDetails
        '
        Me.fmeProductDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmeProductDetails.Controls.Add(Me.cmdInfo)
        Me.fmeProductDetails.Controls.Add(Me.lblSinglePremium)
        Me.fmeProductDetails.Controls.Add(Me.txtSinglePremium)
        Me.fmeProductDetails.Controls.Add(Me.lblRetirementAgeOrTermYears)
        Me.fmeProductDetails.Controls.Add(Me.lblDurationCode)
        Me.fmeProductDetails.Controls.Add(Me.cmbDurationCode)
        Me.fmeProductDetails.Controls.Add(Me.cmbRetirementAgeOrTerm)
        Me.fmeProductDetails.Controls.Add(Me.cmbGuaranteedPeriod)
        Me.fmeProductDetails.Controls.Add(Me.lblGuaranteedPeriod)
        Me.fmeProductDetails.Controls.Add(Me.lblGuaranteedPeriodYears)
        Me.fmeProductDetails.Controls.Add(Me.lblPolicyDrawDown)
        Me.fmeProductDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeProductDetails.Location = New System.Drawing.Point(5, 108)
        Me.fmeProductDetails.Name = "fmeProductDetails"
        Me.fmeProductDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeProductDetails.Size = New System.Drawing.Size(617, 226)
        Me.fmeProductDetails.TabIndex = 2
        Me.fmeProductDetails.TabStop = False
        Me.fmeProductDetails.Tag = "6692"
        Me.fmeProductDetails.Text = "Retirement Plan"
        '
        'cmdInfo
        '
        Me.cmdInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfo.Image = CType(resources.GetObject("cmdInfo.Image"), System.Drawing.Image)
        Me.cmdInfo.Location = New System.Drawing.Point(428, 69)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdInfo.TabIndex = 6
        Me.cmdInfo.UseVisualStyleBackColor = False
        '
        'lblSinglePremium
        '
        Me.lblSinglePremium.Location = New System.Drawing.Point(6, 43)
        Me.lblSinglePremium.Name = "lblSinglePremium"
        Me.lblSinglePremium.Size = New System.Drawing.Size(148, 17)
        Me.lblSinglePremium.TabIndex = 0
        Me.lblSinglePremium.Tag = "6641"
        Me.lblSinglePremium.Text = "Single Premium Contract"
        Me.lblSinglePremium.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSinglePremium
        '
        Me.txtSinglePremium.Location = New System.Drawing.Point(160, 40)
        Me.txtSinglePremium.MaxLength = 8
        Me.txtSinglePremium.Name = "txtSinglePremium"
        Me.txtSinglePremium.Size = New System.Drawing.Size(217, 20)
        Me.txtSinglePremium.TabIndex = 1
        '
        'lblRetirementAgeOrTermYears
        '
        Me.lblRetirementAgeOrTermYears.Location = New System.Drawing.Point(384, 76)
        Me.lblRetirementAgeOrTermYears.Name = "lblRetirementAgeOrTermYears"
        Me.lblRetirementAgeOrTermYears.Size = New System.Drawing.Size(38, 20)
        Me.lblRetirementAgeOrTermYears.TabIndex = 5
        Me.lblRetirementAgeOrTermYears.Tag = "6617"
        Me.lblRetirementAgeOrTermYears.Text = "Years"
        '
        'lblDurationCode
        '
        Me.lblDurationCode.Location = New System.Drawing.Point(6, 76)
        Me.lblDurationCode.Name = "lblDurationCode"
        Me.lblDurationCode.Size = New System.Drawing.Size(148, 17)
        Me.lblDurationCode.TabIndex = 2
        Me.lblDurationCode.Tag = "6671"
        Me.lblDurationCode.Text = "Selected Option"
        Me.lblDurationCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbDurationCode
        '
        Me.cmbDurationCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDurationCode.Location = New System.Drawing.Point(160, 72)
        Me.cmbDurationCode.Name = "cmbDurationCode"
        Me.cmbDurationCode.Size = New System.Drawing.Size(161, 21)
        Me.cmbDurationCode.TabIndex = 3
        Me.cmbDurationCode.Tag = "104"
        '
        'cmbRetirementAgeOrTerm
        '
        Me.cmbRetirementAgeOrTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRetirementAgeOrTerm.Location = New System.Drawing.Point(328, 72)
        Me.cmbRetirementAgeOrTerm.Name = "cmbRetirementAgeOrTerm"
        Me.cmbRetirementAgeOrTerm.Size = New System.Drawing.Size(49, 21)
        Me.cmbRetirementAgeOrTerm.TabIndex = 4
        Me.cmbRetirementAgeOrTerm.Tag = "15699"
        '
        'cmbGuaranteedPeriod
        '
        Me.cmbGuaranteedPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGuaranteedPeriod.Location = New System.Drawing.Point(328, 96)
        Me.cmbGuaranteedPeriod.Name = "cmbGuaranteedPeriod"
        Me.cmbGuaranteedPeriod.Size = New System.Drawing.Size(49, 21)
        Me.cmbGuaranteedPeriod.TabIndex = 8
        Me.cmbGuaranteedPeriod.Tag = "15693"
        '
        'lblGuaranteedPeriod
        '
        Me.lblGuaranteedPeriod.Location = New System.Drawing.Point(6, 100)
        Me.lblGuaranteedPeriod.Name = "lblGuaranteedPeriod"
        Me.lblGuaranteedPeriod.Size = New System.Drawing.Size(315, 17)
        Me.lblGuaranteedPeriod.TabIndex = 7
        Me.lblGuaranteedPeriod.Tag = "15717"
        Me.lblGuaranteedPeriod.Text = "Guarantee Period"
        Me.lblGuaranteedPeriod.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGuaranteedPeriodYears
        '
        Me.lblGuaranteedPeriodYears.Location = New System.Drawing.Point(384, 100)
        Me.lblGuaranteedPeriodYears.Name = "lblGuaranteedPeriodYears"
        Me.lblGuaranteedPeriodYears.Size = New System.Drawing.Size(38, 20)
        Me.lblGuaranteedPeriodYears.TabIndex = 9
        Me.lblGuaranteedPeriodYears.Tag = "6617"
        Me.lblGuaranteedPeriodYears.Text = "Years"
        '
        'lblPolicyDrawDown
        '
        Me.lblPolicyDrawDown.BackColor = System.Drawing.SystemColors.Control
        Me.lblPolicyDrawDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPolicyDrawDown.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPolicyDrawDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPolicyDrawDown.Location = New System.Drawing.Point(35, 151)
        Me.lblPolicyDrawDown.Name = "lblPolicyDrawDown"
        Me.lblPolicyDrawDown.Size = New System.Drawing.Size(553, 49)
        Me.lblPolicyDrawDown.TabIndex = 13
        Me.lblPolicyDrawDown.Text = resources.GetString("lblPolicyDrawDown.Text")
        Me.lblPolicyDrawDown.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPolicyDrawDown.Visible = False
        '
        'fmeCommonData
        '
        Me.fmeCommonData.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCommonData.Controls.Add(Me.dtPolicyStartDate)
        Me.fmeCommonData.Controls.Add(Me.lblPolicyStartDate)
        Me.fmeCommonData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCommonData.Location = New System.Drawing.Point(5, 56)
        Me.fmeCommonData.Name = "fmeCommonData"
        Me.fmeCommonData.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeCommonData.Size = New System.Drawing.Size(617, 46)
        Me.fmeCommonData.TabIndex = 1
        Me.fmeCommonData.TabStop = False
        Me.fmeCommonData.Tag = "6604"
        Me.fmeCommonData.Text = "Common Data"
        '
        'dtPolicyStartDate
        '
        Me.dtPolicyStartDate.Location = New System.Drawing.Point(160, 19)
        Me.dtPolicyStartDate.Mask = "00-00-0000"
        Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
        Me.dtPolicyStartDate.Size = New System.Drawing.Size(63, 20)
        Me.dtPolicyStartDate.TabIndex = 1
        Me.dtPolicyStartDate.Tag = "139"
        Me.dtPolicyStartDate.ValidatingType = GetType(Date)
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(3, 23)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(150, 17)
        Me.lblPolicyStartDate.TabIndex = 0
        Me.lblPolicyStartDate.Tag = "6605"
        Me.lblPolicyStartDate.Text = "Commencement Date"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fmePersonalDetails
        '
        Me.fmePersonalDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmePersonalDetails.Controls.Add(Me.cmbGender)
        Me.fmePersonalDetails.Controls.Add(Me.dtDateofBirth)
        Me.fmePersonalDetails.Controls.Add(Me.lblGender)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblDisplayAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblDateofBirth)
        Me.fmePersonalDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmePersonalDetails.Location = New System.Drawing.Point(5, 3)
        Me.fmePersonalDetails.Name = "fmePersonalDetails"
        Me.fmePersonalDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmePersonalDetails.Size = New System.Drawing.Size(617, 47)
        Me.fmePersonalDetails.TabIndex = 0
        Me.fmePersonalDetails.TabStop = False
        Me.fmePersonalDetails.Tag = "6600"
        Me.fmePersonalDetails.Text = "Personal Details"
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Location = New System.Drawing.Point(504, 16)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(105, 21)
        Me.cmbGender.TabIndex = 5
        Me.cmbGender.Tag = "135"
        '
        'dtDateofBirth
        '
        Me.dtDateofBirth.Location = New System.Drawing.Point(158, 18)
        Me.dtDateofBirth.Mask = "00-00-0000"
        Me.dtDateofBirth.Name = "dtDateofBirth"
        Me.dtDateofBirth.Size = New System.Drawing.Size(63, 20)
        Me.dtDateofBirth.TabIndex = 1
        Me.dtDateofBirth.Tag = "117"
        Me.dtDateofBirth.ValidatingType = GetType(Date)
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(385, 19)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(113, 17)
        Me.lblGender.TabIndex = 4
        Me.lblGender.Tag = "6603"
        Me.lblGender.Text = "Gender"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAgeAtCommencement
        '
        Me.lblAgeAtCommencement.Location = New System.Drawing.Point(231, 19)
        Me.lblAgeAtCommencement.Name = "lblAgeAtCommencement"
        Me.lblAgeAtCommencement.Size = New System.Drawing.Size(99, 17)
        Me.lblAgeAtCommencement.TabIndex = 2
        Me.lblAgeAtCommencement.Tag = ""
        Me.lblAgeAtCommencement.Text = "Eintrittsalter:"
        Me.lblAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDisplayAgeAtCommencement
        '
        Me.lblDisplayAgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayAgeAtCommencement.Location = New System.Drawing.Point(336, 16)
        Me.lblDisplayAgeAtCommencement.Name = "lblDisplayAgeAtCommencement"
        Me.lblDisplayAgeAtCommencement.Size = New System.Drawing.Size(41, 20)
        Me.lblDisplayAgeAtCommencement.TabIndex = 3
        Me.lblDisplayAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDateofBirth
        '
        Me.lblDateofBirth.Location = New System.Drawing.Point(3, 19)
        Me.lblDateofBirth.Name = "lblDateofBirth"
        Me.lblDateofBirth.Size = New System.Drawing.Size(149, 16)
        Me.lblDateofBirth.TabIndex = 0
        Me.lblDateofBirth.Tag = "6601"
        Me.lblDateofBirth.Text = "DOB"
        Me.lblDateofBirth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage1.Controls.Add(Me.GroupBox2)
        Me._SSTab1_TabPage1.Controls.Add(Me.grpSingleFunds)
        Me._SSTab1_TabPage1.Controls.Add(Me.grpSingleFundstatus)
        Me._SSTab1_TabPage1.Controls.Add(Me.grpGrowthRates)
        Me._SSTab1_TabPage1.Controls.Add(Me.GroupBox1)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(767, 703)
        Me._SSTab1_TabPage1.TabIndex = 3
        Me._SSTab1_TabPage1.Text = "Fondsauswahl"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optBrutto)
        Me.GroupBox2.Controls.Add(Me.optNetto)
        Me.GroupBox2.Controls.Add(Me.cmbFundGrowthGroup)
        Me.GroupBox2.Controls.Add(Me.cmbFundGrowthRate)
        Me.GroupBox2.Location = New System.Drawing.Point(375, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 80)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'optBrutto
        '
        Me.optBrutto.Location = New System.Drawing.Point(10, 44)
        Me.optBrutto.Name = "optBrutto"
        Me.optBrutto.Size = New System.Drawing.Size(182, 30)
        Me.optBrutto.TabIndex = 43
        Me.optBrutto.Text = "Wertentwicklung (brutto) für Beispielrechnung"
        Me.optBrutto.UseVisualStyleBackColor = True
        '
        'optNetto
        '
        Me.optNetto.Checked = True
        Me.optNetto.Location = New System.Drawing.Point(10, 12)
        Me.optNetto.Name = "optNetto"
        Me.optNetto.Size = New System.Drawing.Size(164, 32)
        Me.optNetto.TabIndex = 42
        Me.optNetto.TabStop = True
        Me.optNetto.Text = "Wertentwicklung (netto) für Beispielrechnung"
        Me.optNetto.UseVisualStyleBackColor = True
        '
        'cmbFundGrowthGroup
        '
        Me.cmbFundGrowthGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundGrowthGroup.FormattingEnabled = True
        Me.cmbFundGrowthGroup.Location = New System.Drawing.Point(201, 19)
        Me.cmbFundGrowthGroup.Name = "cmbFundGrowthGroup"
        Me.cmbFundGrowthGroup.Size = New System.Drawing.Size(111, 21)
        Me.cmbFundGrowthGroup.TabIndex = 40
        Me.cmbFundGrowthGroup.Tag = "143"
        '
        'cmbFundGrowthRate
        '
        Me.cmbFundGrowthRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFundGrowthRate.Location = New System.Drawing.Point(318, 19)
        Me.cmbFundGrowthRate.Name = "cmbFundGrowthRate"
        Me.cmbFundGrowthRate.Size = New System.Drawing.Size(60, 21)
        Me.cmbFundGrowthRate.TabIndex = 41
        Me.cmbFundGrowthRate.Tag = "116"
        '
        'grpSingleFunds
        '
        Me.grpSingleFunds.Controls.Add(Me.plXSKN4)
        Me.grpSingleFunds.Controls.Add(Me.plXSKN8)
        Me.grpSingleFunds.Controls.Add(Me.plXSKN7)
        Me.grpSingleFunds.Controls.Add(Me.plXSKN5)
        Me.grpSingleFunds.Controls.Add(Me.plXUPPB)
        Me.grpSingleFunds.Controls.Add(Me.plXSEIP)
        Me.grpSingleFunds.Controls.Add(Me.plXSGRN)
        Me.grpSingleFunds.Controls.Add(Me.plXSETH)
        Me.grpSingleFunds.Controls.Add(Me.plXSKN1)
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
        Me.grpSingleFunds.Controls.Add(Me.plXSKN3)
        Me.grpSingleFunds.Controls.Add(Me.plXSK10)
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
        Me.grpSingleFunds.Size = New System.Drawing.Size(753, 510)
        Me.grpSingleFunds.TabIndex = 16
        Me.grpSingleFunds.TabStop = False
        Me.grpSingleFunds.Visible = False
        '
        'plXSKN4
        '
        Me.plXSKN4.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN4.Controls.Add(Me.cbXSKN4)
        Me.plXSKN4.Controls.Add(Me.lbXSKN4)
        Me.plXSKN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN4.ForeColor = System.Drawing.Color.Black
        Me.plXSKN4.Location = New System.Drawing.Point(7, 400)
        Me.plXSKN4.Name = "plXSKN4"
        Me.plXSKN4.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN4.TabIndex = 63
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
        Me.cbXSKN4.TabIndex = 64
        Me.cbXSKN4.Tag = "1174"
        '
        'lbXSKN4
        '
        Me.lbXSKN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbXSKN4.ForeColor = System.Drawing.Color.Black
        Me.lbXSKN4.Location = New System.Drawing.Point(3, 0)
        Me.lbXSKN4.Name = "lbXSKN4"
        Me.lbXSKN4.Size = New System.Drawing.Size(87, 26)
        Me.lbXSKN4.TabIndex = 0
        Me.lbXSKN4.Text = "VALBEREL M&&G Global Themes II"
        '
        'plXSKN8
        '
        Me.plXSKN8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN8.Controls.Add(Me.cbXSKN8)
        Me.plXSKN8.Controls.Add(Me.Label2)
        Me.plXSKN8.ForeColor = System.Drawing.Color.Black
        Me.plXSKN8.Location = New System.Drawing.Point(530, 176)
        Me.plXSKN8.Name = "plXSKN8"
        Me.plXSKN8.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN8.TabIndex = 33
        '
        'cbXSKN8
        '
        Me.cbXSKN8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN8.FormattingEnabled = True
        Me.cbXSKN8.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN8.Name = "cbXSKN8"
        Me.cbXSKN8.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN8.TabIndex = 34
        Me.cbXSKN8.Tag = "1174"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "VALBEREL Ethna-AKTIV II"
        '
        'plXSKN7
        '
        Me.plXSKN7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN7.Controls.Add(Me.cbXSKN7)
        Me.plXSKN7.Controls.Add(Me.Label3)
        Me.plXSKN7.ForeColor = System.Drawing.Color.Black
        Me.plXSKN7.Location = New System.Drawing.Point(355, 176)
        Me.plXSKN7.Name = "plXSKN7"
        Me.plXSKN7.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN7.TabIndex = 31
        '
        'cbXSKN7
        '
        Me.cbXSKN7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN7.FormattingEnabled = True
        Me.cbXSKN7.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN7.Name = "cbXSKN7"
        Me.cbXSKN7.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN7.TabIndex = 32
        Me.cbXSKN7.Tag = "1174"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 26)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "VALBEREL Carmignac Patrimoine II"
        '
        'plXSKN5
        '
        Me.plXSKN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN5.Controls.Add(Me.cbXSKN5)
        Me.plXSKN5.Controls.Add(Me.Label4)
        Me.plXSKN5.ForeColor = System.Drawing.Color.Black
        Me.plXSKN5.Location = New System.Drawing.Point(180, 176)
        Me.plXSKN5.Name = "plXSKN5"
        Me.plXSKN5.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN5.TabIndex = 29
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
        Me.cbXSKN5.TabIndex = 30
        Me.cbXSKN5.Tag = "1174"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 26)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "VALBEREL M&&G Optimal Income II"
        '
        'plXUPPB
        '
        Me.plXUPPB.BackColor = System.Drawing.SystemColors.Control
        Me.plXUPPB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXUPPB.Controls.Add(Me.cbXUPPB)
        Me.plXUPPB.Controls.Add(Me.Label5)
        Me.plXUPPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXUPPB.ForeColor = System.Drawing.Color.Black
        Me.plXUPPB.Location = New System.Drawing.Point(5, 176)
        Me.plXUPPB.Name = "plXUPPB"
        Me.plXUPPB.Size = New System.Drawing.Size(174, 31)
        Me.plXUPPB.TabIndex = 27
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
        Me.cbXUPPB.TabIndex = 28
        Me.cbXUPPB.Tag = "1174"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Perspektive Balance II"
        '
        'plXSEIP
        '
        Me.plXSEIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIP.Controls.Add(Me.cbXSEIP)
        Me.plXSEIP.Controls.Add(Me.lblXSEIP)
        Me.plXSEIP.ForeColor = System.Drawing.Color.Black
        Me.plXSEIP.Location = New System.Drawing.Point(356, 213)
        Me.plXSEIP.Name = "plXSEIP"
        Me.plXSEIP.Size = New System.Drawing.Size(174, 31)
        Me.plXSEIP.TabIndex = 39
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
        Me.cbXSEIP.TabIndex = 40
        Me.cbXSEIP.Tag = "1174"
        '
        'lblXSEIP
        '
        Me.lblXSEIP.AutoSize = True
        Me.lblXSEIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIP.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEIP.Name = "lblXSEIP"
        Me.lblXSEIP.Size = New System.Drawing.Size(44, 26)
        Me.lblXSEIP.TabIndex = 0
        Me.lblXSEIP.Text = "Income " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "plus II "
        '
        'plXSGRN
        '
        Me.plXSGRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSGRN.Controls.Add(Me.cbXSGRN)
        Me.plXSGRN.Controls.Add(Me.lblXSGRN)
        Me.plXSGRN.ForeColor = System.Drawing.Color.Black
        Me.plXSGRN.Location = New System.Drawing.Point(180, 467)
        Me.plXSGRN.Name = "plXSGRN"
        Me.plXSGRN.Size = New System.Drawing.Size(174, 31)
        Me.plXSGRN.TabIndex = 67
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
        Me.cbXSGRN.TabIndex = 68
        Me.cbXSGRN.Tag = "1174"
        '
        'lblXSGRN
        '
        Me.lblXSGRN.AutoSize = True
        Me.lblXSGRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSGRN.Location = New System.Drawing.Point(3, 0)
        Me.lblXSGRN.Name = "lblXSGRN"
        Me.lblXSGRN.Size = New System.Drawing.Size(75, 26)
        Me.lblXSGRN.TabIndex = 0
        Me.lblXSGRN.Text = "Aktien Chance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Umwelt II"
        '
        'plXSETH
        '
        Me.plXSETH.BackColor = System.Drawing.SystemColors.Control
        Me.plXSETH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSETH.Controls.Add(Me.cbXSETH)
        Me.plXSETH.Controls.Add(Me.lblXSETH)
        Me.plXSETH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSETH.ForeColor = System.Drawing.Color.Black
        Me.plXSETH.Location = New System.Drawing.Point(5, 467)
        Me.plXSETH.Name = "plXSETH"
        Me.plXSETH.Size = New System.Drawing.Size(174, 31)
        Me.plXSETH.TabIndex = 65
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
        Me.cbXSETH.TabIndex = 66
        Me.cbXSETH.Tag = "1174"
        '
        'lblXSETH
        '
        Me.lblXSETH.AutoSize = True
        Me.lblXSETH.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSETH.ForeColor = System.Drawing.Color.Black
        Me.lblXSETH.Location = New System.Drawing.Point(3, 0)
        Me.lblXSETH.Name = "lblXSETH"
        Me.lblXSETH.Size = New System.Drawing.Size(85, 26)
        Me.lblXSETH.TabIndex = 0
        Me.lblXSETH.Text = "Aktien Chance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verantwortung II"
        '
        'plXSKN1
        '
        Me.plXSKN1.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN1.Controls.Add(Me.cbXSKN1)
        Me.plXSKN1.Controls.Add(Me.lblXSKN1)
        Me.plXSKN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN1.ForeColor = System.Drawing.Color.Black
        Me.plXSKN1.Location = New System.Drawing.Point(531, 363)
        Me.plXSKN1.Name = "plXSKN1"
        Me.plXSKN1.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN1.TabIndex = 61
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
        Me.cbXSKN1.TabIndex = 62
        Me.cbXSKN1.Tag = "1174"
        '
        'lblXSKN1
        '
        Me.lblXSKN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSKN1.ForeColor = System.Drawing.Color.Black
        Me.lblXSKN1.Location = New System.Drawing.Point(3, 0)
        Me.lblXSKN1.Name = "lblXSKN1"
        Me.lblXSKN1.Size = New System.Drawing.Size(87, 26)
        Me.lblXSKN1.TabIndex = 0
        Me.lblXSKN1.Text = "VALBEREL Carmignac Investissement II"
        '
        'plXSDIV
        '
        Me.plXSDIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSDIV.Controls.Add(Me.cbXSDIV)
        Me.plXSDIV.Controls.Add(Me.lblXSDIV)
        Me.plXSDIV.ForeColor = System.Drawing.Color.Black
        Me.plXSDIV.Location = New System.Drawing.Point(356, 363)
        Me.plXSDIV.Name = "plXSDIV"
        Me.plXSDIV.Size = New System.Drawing.Size(174, 31)
        Me.plXSDIV.TabIndex = 59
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
        Me.cbXSDIV.TabIndex = 60
        Me.cbXSDIV.Tag = "1174"
        '
        'lblXSDIV
        '
        Me.lblXSDIV.AutoSize = True
        Me.lblXSDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSDIV.Location = New System.Drawing.Point(3, 0)
        Me.lblXSDIV.Name = "lblXSDIV"
        Me.lblXSDIV.Size = New System.Drawing.Size(86, 13)
        Me.lblXSDIV.TabIndex = 0
        Me.lblXSDIV.Text = "Dividende plus II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'plXMLEM
        '
        Me.plXMLEM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXMLEM.Controls.Add(Me.cbXMLEM)
        Me.plXMLEM.Controls.Add(Me.lblXMLEM)
        Me.plXMLEM.ForeColor = System.Drawing.Color.Black
        Me.plXMLEM.Location = New System.Drawing.Point(181, 363)
        Me.plXMLEM.Name = "plXMLEM"
        Me.plXMLEM.Size = New System.Drawing.Size(174, 31)
        Me.plXMLEM.TabIndex = 57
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
        Me.cbXMLEM.TabIndex = 58
        Me.cbXMLEM.Tag = "1174"
        '
        'lblXMLEM
        '
        Me.lblXMLEM.AutoSize = True
        Me.lblXMLEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXMLEM.Location = New System.Drawing.Point(3, 0)
        Me.lblXMLEM.Name = "lblXMLEM"
        Me.lblXMLEM.Size = New System.Drawing.Size(87, 26)
        Me.lblXMLEM.TabIndex = 0
        Me.lblXMLEM.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zukunftsmärkte II"
        '
        'plXSEIE
        '
        Me.plXSEIE.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEIE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIE.Controls.Add(Me.cbXSEIE)
        Me.plXSEIE.Controls.Add(Me.lblXSEIE)
        Me.plXSEIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEIE.ForeColor = System.Drawing.Color.Black
        Me.plXSEIE.Location = New System.Drawing.Point(6, 363)
        Me.plXSEIE.Name = "plXSEIE"
        Me.plXSEIE.Size = New System.Drawing.Size(174, 31)
        Me.plXSEIE.TabIndex = 55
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
        Me.cbXSEIE.TabIndex = 56
        Me.cbXSEIE.Tag = "1174"
        '
        'lblXSEIE
        '
        Me.lblXSEIE.AutoSize = True
        Me.lblXSEIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIE.ForeColor = System.Drawing.Color.Black
        Me.lblXSEIE.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEIE.Name = "lblXSEIE"
        Me.lblXSEIE.Size = New System.Drawing.Size(74, 26)
        Me.lblXSEIE.TabIndex = 0
        Me.lblXSEIE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "International II"
        '
        'plXINAE
        '
        Me.plXINAE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXINAE.Controls.Add(Me.cbXINAE)
        Me.plXINAE.Controls.Add(Me.lblXINAE)
        Me.plXINAE.ForeColor = System.Drawing.Color.Black
        Me.plXINAE.Location = New System.Drawing.Point(531, 326)
        Me.plXINAE.Name = "plXINAE"
        Me.plXINAE.Size = New System.Drawing.Size(174, 31)
        Me.plXINAE.TabIndex = 53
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
        Me.cbXINAE.TabIndex = 54
        Me.cbXINAE.Tag = "1174"
        '
        'lblXINAE
        '
        Me.lblXINAE.AutoSize = True
        Me.lblXINAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXINAE.Location = New System.Drawing.Point(3, 0)
        Me.lblXINAE.Name = "lblXINAE"
        Me.lblXINAE.Size = New System.Drawing.Size(42, 26)
        Me.lblXINAE.TabIndex = 0
        Me.lblXINAE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Asien II"
        '
        'plXTNUS
        '
        Me.plXTNUS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXTNUS.Controls.Add(Me.cbXTNUS)
        Me.plXTNUS.Controls.Add(Me.lblXTNUS)
        Me.plXTNUS.ForeColor = System.Drawing.Color.Black
        Me.plXTNUS.Location = New System.Drawing.Point(356, 326)
        Me.plXTNUS.Name = "plXTNUS"
        Me.plXTNUS.Size = New System.Drawing.Size(174, 31)
        Me.plXTNUS.TabIndex = 51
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
        Me.cbXTNUS.TabIndex = 52
        Me.cbXTNUS.Tag = "1174"
        '
        'lblXTNUS
        '
        Me.lblXTNUS.AutoSize = True
        Me.lblXTNUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXTNUS.Location = New System.Drawing.Point(3, 0)
        Me.lblXTNUS.Name = "lblXTNUS"
        Me.lblXTNUS.Size = New System.Drawing.Size(39, 26)
        Me.lblXTNUS.TabIndex = 0
        Me.lblXTNUS.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USA II"
        '
        'plXSSIT
        '
        Me.plXSSIT.BackColor = System.Drawing.SystemColors.Control
        Me.plXSSIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSSIT.Controls.Add(Me.cbXSSIT)
        Me.plXSSIT.Controls.Add(Me.lblXSSIT)
        Me.plXSSIT.ForeColor = System.Drawing.Color.Black
        Me.plXSSIT.Location = New System.Drawing.Point(356, 275)
        Me.plXSSIT.Name = "plXSSIT"
        Me.plXSSIT.Size = New System.Drawing.Size(174, 31)
        Me.plXSSIT.TabIndex = 45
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
        Me.cbXSSIT.TabIndex = 46
        Me.cbXSSIT.Tag = "1174"
        '
        'lblXSSIT
        '
        Me.lblXSSIT.AutoSize = True
        Me.lblXSSIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSSIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSSIT.Name = "lblXSSIT"
        Me.lblXSSIT.Size = New System.Drawing.Size(60, 13)
        Me.lblXSSIT.TabIndex = 0
        Me.lblXSSIT.Text = "GB Index II"
        '
        'plXFDEE
        '
        Me.plXFDEE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXFDEE.Controls.Add(Me.cbXFDEE)
        Me.plXFDEE.Controls.Add(Me.lblXFDEE)
        Me.plXFDEE.ForeColor = System.Drawing.Color.Black
        Me.plXFDEE.Location = New System.Drawing.Point(181, 326)
        Me.plXFDEE.Name = "plXFDEE"
        Me.plXFDEE.Size = New System.Drawing.Size(174, 31)
        Me.plXFDEE.TabIndex = 49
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
        Me.cbXFDEE.TabIndex = 50
        Me.cbXFDEE.Tag = "1174"
        '
        'lblXFDEE
        '
        Me.lblXFDEE.AutoSize = True
        Me.lblXFDEE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXFDEE.Location = New System.Drawing.Point(3, 0)
        Me.lblXFDEE.Name = "lblXFDEE"
        Me.lblXFDEE.Size = New System.Drawing.Size(50, 26)
        Me.lblXFDEE.TabIndex = 0
        Me.lblXFDEE.Text = "Aktien " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II"
        '
        'plXSEDE
        '
        Me.plXSEDE.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDE.Controls.Add(Me.cbXSEDE)
        Me.plXSEDE.Controls.Add(Me.lblXSEDE)
        Me.plXSEDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDE.ForeColor = System.Drawing.Color.Black
        Me.plXSEDE.Location = New System.Drawing.Point(6, 326)
        Me.plXSEDE.Name = "plXSEDE"
        Me.plXSEDE.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDE.TabIndex = 47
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
        Me.cbXSEDE.TabIndex = 48
        Me.cbXSEDE.Tag = "1174"
        '
        'lblXSEDE
        '
        Me.lblXSEDE.AutoSize = True
        Me.lblXSEDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDE.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDE.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDE.Name = "lblXSEDE"
        Me.lblXSEDE.Size = New System.Drawing.Size(55, 26)
        Me.lblXSEDE.TabIndex = 0
        Me.lblXSEDE.Text = "Deutsche " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aktien II"
        '
        'plXSDIT
        '
        Me.plXSDIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSDIT.Controls.Add(Me.cbXSDIT)
        Me.plXSDIT.Controls.Add(Me.lblXSDIT)
        Me.plXSDIT.ForeColor = System.Drawing.Color.Black
        Me.plXSDIT.Location = New System.Drawing.Point(181, 275)
        Me.plXSDIT.Name = "plXSDIT"
        Me.plXSDIT.Size = New System.Drawing.Size(174, 31)
        Me.plXSDIT.TabIndex = 43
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
        Me.cbXSDIT.TabIndex = 44
        Me.cbXSDIT.Tag = "1174"
        '
        'lblXSDIT
        '
        Me.lblXSDIT.AutoSize = True
        Me.lblXSDIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSDIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSDIT.Name = "lblXSDIT"
        Me.lblXSDIT.Size = New System.Drawing.Size(59, 13)
        Me.lblXSDIT.TabIndex = 0
        Me.lblXSDIT.Text = "US Index II"
        '
        'plXSEIT
        '
        Me.plXSEIT.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEIT.Controls.Add(Me.cbXSEIT)
        Me.plXSEIT.Controls.Add(Me.lblXSEIT)
        Me.plXSEIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEIT.ForeColor = System.Drawing.Color.Black
        Me.plXSEIT.Location = New System.Drawing.Point(6, 275)
        Me.plXSEIT.Name = "plXSEIT"
        Me.plXSEIT.Size = New System.Drawing.Size(173, 31)
        Me.plXSEIT.TabIndex = 41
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
        Me.cbXSEIT.TabIndex = 42
        Me.cbXSEIT.Tag = "1174"
        '
        'lblXSEIT
        '
        Me.lblXSEIT.AutoSize = True
        Me.lblXSEIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEIT.ForeColor = System.Drawing.Color.Black
        Me.lblXSEIT.Location = New System.Drawing.Point(3, 6)
        Me.lblXSEIT.Name = "lblXSEIT"
        Me.lblXSEIT.Size = New System.Drawing.Size(67, 13)
        Me.lblXSEIT.TabIndex = 0
        Me.lblXSEIT.Text = "Euro Index II"
        '
        'plXSKN3
        '
        Me.plXSKN3.BackColor = System.Drawing.SystemColors.Control
        Me.plXSKN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSKN3.Controls.Add(Me.cbXSKN3)
        Me.plXSKN3.Controls.Add(Me.lblXSKN3)
        Me.plXSKN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSKN3.ForeColor = System.Drawing.Color.Black
        Me.plXSKN3.Location = New System.Drawing.Point(181, 213)
        Me.plXSKN3.Name = "plXSKN3"
        Me.plXSKN3.Size = New System.Drawing.Size(174, 31)
        Me.plXSKN3.TabIndex = 37
        '
        'cbXSKN3
        '
        Me.cbXSKN3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSKN3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSKN3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSKN3.FormattingEnabled = True
        Me.cbXSKN3.Location = New System.Drawing.Point(122, 4)
        Me.cbXSKN3.Name = "cbXSKN3"
        Me.cbXSKN3.Size = New System.Drawing.Size(46, 21)
        Me.cbXSKN3.TabIndex = 38
        Me.cbXSKN3.Tag = "1174"
        '
        'lblXSKN3
        '
        Me.lblXSKN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSKN3.Location = New System.Drawing.Point(3, 0)
        Me.lblXSKN3.Name = "lblXSKN3"
        Me.lblXSKN3.Size = New System.Drawing.Size(103, 26)
        Me.lblXSKN3.TabIndex = 0
        Me.lblXSKN3.Text = "VALBEREL FvS Multiple Opportunities II"
        '
        'plXSK10
        '
        Me.plXSK10.BackColor = System.Drawing.SystemColors.Control
        Me.plXSK10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSK10.Controls.Add(Me.cbXSK10)
        Me.plXSK10.Controls.Add(Me.lblXSK10)
        Me.plXSK10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSK10.ForeColor = System.Drawing.Color.Black
        Me.plXSK10.Location = New System.Drawing.Point(6, 213)
        Me.plXSK10.Name = "plXSK10"
        Me.plXSK10.Size = New System.Drawing.Size(174, 31)
        Me.plXSK10.TabIndex = 35
        '
        'cbXSK10
        '
        Me.cbXSK10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbXSK10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbXSK10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbXSK10.FormattingEnabled = True
        Me.cbXSK10.Location = New System.Drawing.Point(122, 4)
        Me.cbXSK10.Name = "cbXSK10"
        Me.cbXSK10.Size = New System.Drawing.Size(46, 21)
        Me.cbXSK10.TabIndex = 36
        Me.cbXSK10.Tag = "1174"
        '
        'lblXSK10
        '
        Me.lblXSK10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSK10.ForeColor = System.Drawing.Color.Black
        Me.lblXSK10.Location = New System.Drawing.Point(3, 0)
        Me.lblXSK10.Name = "lblXSK10"
        Me.lblXSK10.Size = New System.Drawing.Size(107, 25)
        Me.lblXSK10.TabIndex = 0
        Me.lblXSK10.Text = "VALBEREL M&&W Privat II"
        '
        'plXFTPI
        '
        Me.plXFTPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXFTPI.Controls.Add(Me.cbXFTPI)
        Me.plXFTPI.Controls.Add(Me.lblXFTPI)
        Me.plXFTPI.ForeColor = System.Drawing.Color.Black
        Me.plXFTPI.Location = New System.Drawing.Point(531, 139)
        Me.plXFTPI.Name = "plXFTPI"
        Me.plXFTPI.Size = New System.Drawing.Size(174, 31)
        Me.plXFTPI.TabIndex = 25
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
        Me.cbXFTPI.TabIndex = 26
        Me.cbXFTPI.Tag = "1174"
        '
        'lblXFTPI
        '
        Me.lblXFTPI.AutoSize = True
        Me.lblXFTPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXFTPI.Location = New System.Drawing.Point(3, 0)
        Me.lblXFTPI.Name = "lblXFTPI"
        Me.lblXFTPI.Size = New System.Drawing.Size(74, 26)
        Me.lblXFTPI.TabIndex = 0
        Me.lblXFTPI.Text = "Perspektive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "International II"
        '
        'plXSEAM
        '
        Me.plXSEAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEAM.Controls.Add(Me.cbXSEAM)
        Me.plXSEAM.Controls.Add(Me.lblXSEAM)
        Me.plXSEAM.ForeColor = System.Drawing.Color.Black
        Me.plXSEAM.Location = New System.Drawing.Point(356, 139)
        Me.plXSEAM.Name = "plXSEAM"
        Me.plXSEAM.Size = New System.Drawing.Size(174, 31)
        Me.plXSEAM.TabIndex = 23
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
        Me.cbXSEAM.TabIndex = 24
        Me.cbXSEAM.Tag = "1174"
        '
        'lblXSEAM
        '
        Me.lblXSEAM.AutoSize = True
        Me.lblXSEAM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEAM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEAM.Name = "lblXSEAM"
        Me.lblXSEAM.Size = New System.Drawing.Size(92, 13)
        Me.lblXSEAM.TabIndex = 0
        Me.lblXSEAM.Text = "Euro Dynamisch II"
        '
        'plXSEBM
        '
        Me.plXSEBM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEBM.Controls.Add(Me.cbXSEBM)
        Me.plXSEBM.Controls.Add(Me.lblXSEBM)
        Me.plXSEBM.ForeColor = System.Drawing.Color.Black
        Me.plXSEBM.Location = New System.Drawing.Point(181, 139)
        Me.plXSEBM.Name = "plXSEBM"
        Me.plXSEBM.Size = New System.Drawing.Size(174, 31)
        Me.plXSEBM.TabIndex = 21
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
        Me.cbXSEBM.TabIndex = 22
        Me.cbXSEBM.Tag = "1174"
        '
        'lblXSEBM
        '
        Me.lblXSEBM.AutoSize = True
        Me.lblXSEBM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEBM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEBM.Name = "lblXSEBM"
        Me.lblXSEBM.Size = New System.Drawing.Size(103, 13)
        Me.lblXSEBM.TabIndex = 0
        Me.lblXSEBM.Text = "Euro Ausgewogen II"
        '
        'plXSECM
        '
        Me.plXSECM.BackColor = System.Drawing.SystemColors.Control
        Me.plXSECM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSECM.Controls.Add(Me.cbXSECM)
        Me.plXSECM.Controls.Add(Me.lblXSECM)
        Me.plXSECM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSECM.ForeColor = System.Drawing.Color.Black
        Me.plXSECM.Location = New System.Drawing.Point(6, 139)
        Me.plXSECM.Name = "plXSECM"
        Me.plXSECM.Size = New System.Drawing.Size(174, 31)
        Me.plXSECM.TabIndex = 19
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
        Me.cbXSECM.TabIndex = 20
        Me.cbXSECM.Tag = "1174"
        '
        'lblXSECM
        '
        Me.lblXSECM.AutoSize = True
        Me.lblXSECM.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSECM.ForeColor = System.Drawing.Color.Black
        Me.lblXSECM.Location = New System.Drawing.Point(3, 0)
        Me.lblXSECM.Name = "lblXSECM"
        Me.lblXSECM.Size = New System.Drawing.Size(107, 26)
        Me.lblXSECM.TabIndex = 0
        Me.lblXSECM.Text = "Euro " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sicherheitsorientiert II"
        '
        'plXJPRD
        '
        Me.plXJPRD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXJPRD.Controls.Add(Me.cbXJPRD)
        Me.plXJPRD.Controls.Add(Me.lblXJPRD)
        Me.plXJPRD.ForeColor = System.Drawing.Color.Black
        Me.plXJPRD.Location = New System.Drawing.Point(356, 88)
        Me.plXJPRD.Name = "plXJPRD"
        Me.plXJPRD.Size = New System.Drawing.Size(174, 31)
        Me.plXJPRD.TabIndex = 17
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
        Me.cbXJPRD.TabIndex = 18
        Me.cbXJPRD.Tag = "1174"
        '
        'lblXJPRD
        '
        Me.lblXJPRD.AutoSize = True
        Me.lblXJPRD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXJPRD.Location = New System.Drawing.Point(3, 0)
        Me.lblXJPRD.Name = "lblXJPRD"
        Me.lblXJPRD.Size = New System.Drawing.Size(67, 26)
        Me.lblXJPRD.TabIndex = 0
        Me.lblXJPRD.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dynamisch II"
        '
        'plXAERA
        '
        Me.plXAERA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXAERA.Controls.Add(Me.cbXAERA)
        Me.plXAERA.Controls.Add(Me.lblXAERA)
        Me.plXAERA.ForeColor = System.Drawing.Color.Black
        Me.plXAERA.Location = New System.Drawing.Point(181, 88)
        Me.plXAERA.Name = "plXAERA"
        Me.plXAERA.Size = New System.Drawing.Size(174, 31)
        Me.plXAERA.TabIndex = 15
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
        Me.cbXAERA.TabIndex = 16
        Me.cbXAERA.Tag = "1174"
        '
        'lblXAERA
        '
        Me.lblXAERA.AutoSize = True
        Me.lblXAERA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXAERA.Location = New System.Drawing.Point(3, 0)
        Me.lblXAERA.Name = "lblXAERA"
        Me.lblXAERA.Size = New System.Drawing.Size(78, 26)
        Me.lblXAERA.TabIndex = 0
        Me.lblXAERA.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ausgewogen II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'plXSEDB
        '
        Me.plXSEDB.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDB.Controls.Add(Me.cbXSEDB)
        Me.plXSEDB.Controls.Add(Me.lblXSEDB)
        Me.plXSEDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDB.ForeColor = System.Drawing.Color.Black
        Me.plXSEDB.Location = New System.Drawing.Point(6, 88)
        Me.plXSEDB.Name = "plXSEDB"
        Me.plXSEDB.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDB.TabIndex = 13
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
        Me.cbXSEDB.TabIndex = 14
        Me.cbXSEDB.Tag = "1174"
        '
        'lblXSEDB
        '
        Me.lblXSEDB.AutoSize = True
        Me.lblXSEDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDB.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDB.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDB.Name = "lblXSEDB"
        Me.lblXSEDB.Size = New System.Drawing.Size(50, 26)
        Me.lblXSEDB.TabIndex = 0
        Me.lblXSEDB.Text = "Renten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'plXSEDD
        '
        Me.plXSEDD.BackColor = System.Drawing.SystemColors.Control
        Me.plXSEDD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plXSEDD.Controls.Add(Me.cbXSEDD)
        Me.plXSEDD.Controls.Add(Me.lblXSEDD)
        Me.plXSEDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plXSEDD.ForeColor = System.Drawing.Color.Black
        Me.plXSEDD.Location = New System.Drawing.Point(6, 35)
        Me.plXSEDD.Name = "plXSEDD"
        Me.plXSEDD.Size = New System.Drawing.Size(174, 31)
        Me.plXSEDD.TabIndex = 9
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
        Me.cbXSEDD.TabIndex = 10
        Me.cbXSEDD.Tag = "1174"
        '
        'lblXSEDD
        '
        Me.lblXSEDD.AutoSize = True
        Me.lblXSEDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXSEDD.ForeColor = System.Drawing.Color.Black
        Me.lblXSEDD.Location = New System.Drawing.Point(3, 0)
        Me.lblXSEDD.Name = "lblXSEDD"
        Me.lblXSEDD.Size = New System.Drawing.Size(55, 26)
        Me.lblXSEDD.TabIndex = 0
        Me.lblXSEDD.Text = "Geldwerte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Europa II" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(3, 446)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(258, 13)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "Aktienfonds mit Schwerpunkt Nachhaltigkeit"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(4, 309)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 13)
        Me.Label45.TabIndex = 31
        Me.Label45.Text = "Aktienfonds"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 256)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 13)
        Me.Label43.TabIndex = 30
        Me.Label43.Text = "Indexfonds"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 69)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(79, 13)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Rentenfonds"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(98, 13)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "Geldmarktfonds"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 122)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 29
        Me.Label42.Text = "Mischfonds"
        '
        'grpSingleFundstatus
        '
        Me.grpSingleFundstatus.Controls.Add(Me.cmdResetSingleFunds)
        Me.grpSingleFundstatus.Controls.Add(Me.lblFundsLeft)
        Me.grpSingleFundstatus.Controls.Add(Me.lblFundPercentleft)
        Me.grpSingleFundstatus.Location = New System.Drawing.Point(375, 96)
        Me.grpSingleFundstatus.Name = "grpSingleFundstatus"
        Me.grpSingleFundstatus.Size = New System.Drawing.Size(384, 85)
        Me.grpSingleFundstatus.TabIndex = 17
        Me.grpSingleFundstatus.TabStop = False
        Me.grpSingleFundstatus.Text = "Information zur Fondsauswahl  "
        Me.grpSingleFundstatus.Visible = False
        '
        'cmdResetSingleFunds
        '
        Me.cmdResetSingleFunds.Location = New System.Drawing.Point(10, 59)
        Me.cmdResetSingleFunds.Name = "cmdResetSingleFunds"
        Me.cmdResetSingleFunds.Size = New System.Drawing.Size(219, 22)
        Me.cmdResetSingleFunds.TabIndex = 59
        Me.cmdResetSingleFunds.Text = "Alle Eingaben zurücksetzen"
        Me.cmdResetSingleFunds.UseVisualStyleBackColor = True
        '
        'lblFundsLeft
        '
        Me.lblFundsLeft.AutoSize = True
        Me.lblFundsLeft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFundsLeft.Location = New System.Drawing.Point(7, 36)
        Me.lblFundsLeft.Name = "lblFundsLeft"
        Me.lblFundsLeft.Size = New System.Drawing.Size(159, 13)
        Me.lblFundsLeft.TabIndex = 37
        Me.lblFundsLeft.Text = "Maximal wählbare Fonds: 0"
        '
        'lblFundPercentleft
        '
        Me.lblFundPercentleft.AutoSize = True
        Me.lblFundPercentleft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFundPercentleft.Location = New System.Drawing.Point(6, 15)
        Me.lblFundPercentleft.Name = "lblFundPercentleft"
        Me.lblFundPercentleft.Size = New System.Drawing.Size(163, 13)
        Me.lblFundPercentleft.TabIndex = 36
        Me.lblFundPercentleft.Text = "Zu vergebener Prozentwert"
        '
        'grpGrowthRates
        '
        Me.grpGrowthRates.Controls.Add(Me.ComboBox1)
        Me.grpGrowthRates.Controls.Add(Me.ComboBox2)
        Me.grpGrowthRates.Controls.Add(Me.Label9)
        Me.grpGrowthRates.Location = New System.Drawing.Point(317, -72)
        Me.grpGrowthRates.Name = "grpGrowthRates"
        Me.grpGrowthRates.Size = New System.Drawing.Size(341, 59)
        Me.grpGrowthRates.TabIndex = 15
        Me.grpGrowthRates.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(101, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(185, 21)
        Me.ComboBox1.TabIndex = 40
        Me.ComboBox1.Tag = "143"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(293, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(49, 21)
        Me.ComboBox2.TabIndex = 41
        Me.ComboBox2.Tag = "116"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 28)
        Me.Label9.TabIndex = 39
        Me.Label9.Tag = "6730"
        Me.Label9.Text = "Illustration"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdFENTATIA)
        Me.GroupBox1.Controls.Add(Me.rbSF)
        Me.GroupBox1.Controls.Add(Me.rbAPM)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 175)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'cmdFENTATIA
        '
        Me.cmdFENTATIA.Image = CType(resources.GetObject("cmdFENTATIA.Image"), System.Drawing.Image)
        Me.cmdFENTATIA.Location = New System.Drawing.Point(304, 12)
        Me.cmdFENTATIA.Name = "cmdFENTATIA"
        Me.cmdFENTATIA.Size = New System.Drawing.Size(45, 33)
        Me.cmdFENTATIA.TabIndex = 2
        Me.cmdFENTATIA.UseVisualStyleBackColor = True
        '
        'rbSF
        '
        Me.rbSF.AutoSize = True
        Me.rbSF.Location = New System.Drawing.Point(7, 55)
        Me.rbSF.Name = "rbSF"
        Me.rbSF.Size = New System.Drawing.Size(79, 17)
        Me.rbSF.TabIndex = 5
        Me.rbSF.TabStop = True
        Me.rbSF.Text = "Einzelfonds"
        Me.rbSF.UseVisualStyleBackColor = True
        '
        'rbAPM
        '
        Me.rbAPM.AutoSize = True
        Me.rbAPM.Location = New System.Drawing.Point(7, 32)
        Me.rbAPM.Name = "rbAPM"
        Me.rbAPM.Size = New System.Drawing.Size(200, 17)
        Me.rbAPM.TabIndex = 3
        Me.rbAPM.TabStop = True
        Me.rbAPM.Text = "Automatisches Portfolio Management"
        Me.rbAPM.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(316, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Investmentbausteine einzeln"
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.fmeSurrender)
        Me._SSTab1_TabPage2.Controls.Add(Me.fmeTopUp)
        Me._SSTab1_TabPage2.Controls.Add(Me.cmdDeleteTabDetails)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(767, 703)
        Me._SSTab1_TabPage2.TabIndex = 1
        Me._SSTab1_TabPage2.Text = "Gestaltungsrechner"
        '
        'fmeSurrender
        '
        Me.fmeSurrender.BackColor = System.Drawing.SystemColors.Control
        Me.fmeSurrender.Controls.Add(Me.fmeRegularIncome)
        Me.fmeSurrender.Controls.Add(Me.fmeSinglePremiumPartialSurrender)
        Me.fmeSurrender.Controls.Add(Me.lblSurrenderMessage)
        Me.fmeSurrender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeSurrender.Location = New System.Drawing.Point(8, 97)
        Me.fmeSurrender.Name = "fmeSurrender"
        Me.fmeSurrender.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeSurrender.Size = New System.Drawing.Size(617, 313)
        Me.fmeSurrender.TabIndex = 1
        Me.fmeSurrender.TabStop = False
        Me.fmeSurrender.Tag = "6698"
        Me.fmeSurrender.Text = "Income Draw Down"
        '
        'fmeRegularIncome
        '
        Me.fmeRegularIncome.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRegularIncome.Controls.Add(Me.txtSinglePremiumRegularIncome)
        Me.fmeRegularIncome.Controls.Add(Me.lblSinglePremiumRegularIncome)
        Me.fmeRegularIncome.Controls.Add(Me.lblRegIncomeBeginMonth)
        Me.fmeRegularIncome.Controls.Add(Me.lblRegIncomeEndMonth)
        Me.fmeRegularIncome.Controls.Add(Me.lblSinglePremiumRegularIncomeFrequency)
        Me.fmeRegularIncome.Controls.Add(Me.cmbSinglePremiumRegularIncomeFrequency)
        Me.fmeRegularIncome.Controls.Add(Me.cmbRegIncomeBeginMonth)
        Me.fmeRegularIncome.Controls.Add(Me.cmbRegIncomeEndMonth)
        Me.fmeRegularIncome.Controls.Add(Me.cmbRegIncomeBeginYear)
        Me.fmeRegularIncome.Controls.Add(Me.cmbRegIncomeEndYear)
        Me.fmeRegularIncome.Controls.Add(Me.lblDisablledRegIncome)
        Me.fmeRegularIncome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRegularIncome.Location = New System.Drawing.Point(4, 128)
        Me.fmeRegularIncome.Name = "fmeRegularIncome"
        Me.fmeRegularIncome.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRegularIncome.Size = New System.Drawing.Size(610, 145)
        Me.fmeRegularIncome.TabIndex = 1
        Me.fmeRegularIncome.TabStop = False
        Me.fmeRegularIncome.Tag = "6704"
        Me.fmeRegularIncome.Text = "Regelm Auszahlung"
        '
        'txtSinglePremiumRegularIncome
        '
        Me.txtSinglePremiumRegularIncome.Location = New System.Drawing.Point(152, 88)
        Me.txtSinglePremiumRegularIncome.Name = "txtSinglePremiumRegularIncome"
        Me.txtSinglePremiumRegularIncome.Size = New System.Drawing.Size(89, 20)
        Me.txtSinglePremiumRegularIncome.TabIndex = 9
        Me.txtSinglePremiumRegularIncome.Tag = "15637"
        '
        'lblSinglePremiumRegularIncome
        '
        Me.lblSinglePremiumRegularIncome.Location = New System.Drawing.Point(19, 92)
        Me.lblSinglePremiumRegularIncome.Name = "lblSinglePremiumRegularIncome"
        Me.lblSinglePremiumRegularIncome.Size = New System.Drawing.Size(126, 17)
        Me.lblSinglePremiumRegularIncome.TabIndex = 8
        Me.lblSinglePremiumRegularIncome.Tag = "6708"
        Me.lblSinglePremiumRegularIncome.Text = "Gewünschter Betrag"
        Me.lblSinglePremiumRegularIncome.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRegIncomeBeginMonth
        '
        Me.lblRegIncomeBeginMonth.Location = New System.Drawing.Point(17, 60)
        Me.lblRegIncomeBeginMonth.Name = "lblRegIncomeBeginMonth"
        Me.lblRegIncomeBeginMonth.Size = New System.Drawing.Size(128, 17)
        Me.lblRegIncomeBeginMonth.TabIndex = 2
        Me.lblRegIncomeBeginMonth.Tag = "6706"
        Me.lblRegIncomeBeginMonth.Text = "Beginndatum"
        Me.lblRegIncomeBeginMonth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRegIncomeEndMonth
        '
        Me.lblRegIncomeEndMonth.Location = New System.Drawing.Point(319, 60)
        Me.lblRegIncomeEndMonth.Name = "lblRegIncomeEndMonth"
        Me.lblRegIncomeEndMonth.Size = New System.Drawing.Size(97, 17)
        Me.lblRegIncomeEndMonth.TabIndex = 5
        Me.lblRegIncomeEndMonth.Tag = "6707"
        Me.lblRegIncomeEndMonth.Text = "Letzte Entnahme"
        Me.lblRegIncomeEndMonth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSinglePremiumRegularIncomeFrequency
        '
        Me.lblSinglePremiumRegularIncomeFrequency.Location = New System.Drawing.Point(17, 28)
        Me.lblSinglePremiumRegularIncomeFrequency.Name = "lblSinglePremiumRegularIncomeFrequency"
        Me.lblSinglePremiumRegularIncomeFrequency.Size = New System.Drawing.Size(128, 17)
        Me.lblSinglePremiumRegularIncomeFrequency.TabIndex = 0
        Me.lblSinglePremiumRegularIncomeFrequency.Text = "Zahlungsweise"
        Me.lblSinglePremiumRegularIncomeFrequency.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbSinglePremiumRegularIncomeFrequency
        '
        Me.cmbSinglePremiumRegularIncomeFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSinglePremiumRegularIncomeFrequency.Location = New System.Drawing.Point(152, 24)
        Me.cmbSinglePremiumRegularIncomeFrequency.Name = "cmbSinglePremiumRegularIncomeFrequency"
        Me.cmbSinglePremiumRegularIncomeFrequency.Size = New System.Drawing.Size(89, 21)
        Me.cmbSinglePremiumRegularIncomeFrequency.TabIndex = 1
        Me.cmbSinglePremiumRegularIncomeFrequency.Tag = "15642"
        '
        'cmbRegIncomeBeginMonth
        '
        Me.cmbRegIncomeBeginMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegIncomeBeginMonth.Location = New System.Drawing.Point(152, 56)
        Me.cmbRegIncomeBeginMonth.Name = "cmbRegIncomeBeginMonth"
        Me.cmbRegIncomeBeginMonth.Size = New System.Drawing.Size(89, 21)
        Me.cmbRegIncomeBeginMonth.TabIndex = 3
        Me.cmbRegIncomeBeginMonth.Tag = "15643"
        '
        'cmbRegIncomeEndMonth
        '
        Me.cmbRegIncomeEndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegIncomeEndMonth.Location = New System.Drawing.Point(422, 56)
        Me.cmbRegIncomeEndMonth.Name = "cmbRegIncomeEndMonth"
        Me.cmbRegIncomeEndMonth.Size = New System.Drawing.Size(89, 21)
        Me.cmbRegIncomeEndMonth.TabIndex = 6
        Me.cmbRegIncomeEndMonth.Tag = "15643"
        '
        'cmbRegIncomeBeginYear
        '
        Me.cmbRegIncomeBeginYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegIncomeBeginYear.Location = New System.Drawing.Point(240, 56)
        Me.cmbRegIncomeBeginYear.Name = "cmbRegIncomeBeginYear"
        Me.cmbRegIncomeBeginYear.Size = New System.Drawing.Size(73, 21)
        Me.cmbRegIncomeBeginYear.TabIndex = 4
        Me.cmbRegIncomeBeginYear.Tag = "15644"
        '
        'cmbRegIncomeEndYear
        '
        Me.cmbRegIncomeEndYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegIncomeEndYear.Location = New System.Drawing.Point(508, 56)
        Me.cmbRegIncomeEndYear.Name = "cmbRegIncomeEndYear"
        Me.cmbRegIncomeEndYear.Size = New System.Drawing.Size(73, 21)
        Me.cmbRegIncomeEndYear.TabIndex = 7
        Me.cmbRegIncomeEndYear.Tag = "15644"
        '
        'lblDisablledRegIncome
        '
        Me.lblDisablledRegIncome.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisablledRegIncome.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisablledRegIncome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisablledRegIncome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisablledRegIncome.Location = New System.Drawing.Point(16, 112)
        Me.lblDisablledRegIncome.Name = "lblDisablledRegIncome"
        Me.lblDisablledRegIncome.Size = New System.Drawing.Size(551, 24)
        Me.lblDisablledRegIncome.TabIndex = 10
        Me.lblDisablledRegIncome.Text = "Regelmäßige Auszahlungen sind nur möglich, wenn weniger als 100 % in den Spezialf" & _
            "onds investiert werden."
        Me.lblDisablledRegIncome.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblDisablledRegIncome.Visible = False
        '
        'fmeSinglePremiumPartialSurrender
        '
        Me.fmeSinglePremiumPartialSurrender.BackColor = System.Drawing.SystemColors.Control
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.txtSinglePremiumPartSurrender1)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.lblSinglePremiumPartSurrender1)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.lblPartialSurrMonth1)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.cmbPartialSurrMonth1)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.txtSinglePremiumPartSurrender2)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.lblSinglePremiumPartSurrender2)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.lblPartialSurrMonth2)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.cmbPartialSurrMonth2)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.cmbPartialSurrYear1)
        Me.fmeSinglePremiumPartialSurrender.Controls.Add(Me.cmbPartialSurrYear2)
        Me.fmeSinglePremiumPartialSurrender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeSinglePremiumPartialSurrender.Location = New System.Drawing.Point(4, 24)
        Me.fmeSinglePremiumPartialSurrender.Name = "fmeSinglePremiumPartialSurrender"
        Me.fmeSinglePremiumPartialSurrender.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeSinglePremiumPartialSurrender.Size = New System.Drawing.Size(610, 97)
        Me.fmeSinglePremiumPartialSurrender.TabIndex = 0
        Me.fmeSinglePremiumPartialSurrender.TabStop = False
        Me.fmeSinglePremiumPartialSurrender.Tag = "6699"
        Me.fmeSinglePremiumPartialSurrender.Text = "Teilkündigung"
        '
        'txtSinglePremiumPartSurrender1
        '
        Me.txtSinglePremiumPartSurrender1.Location = New System.Drawing.Point(476, 32)
        Me.txtSinglePremiumPartSurrender1.Name = "txtSinglePremiumPartSurrender1"
        Me.txtSinglePremiumPartSurrender1.Size = New System.Drawing.Size(105, 20)
        Me.txtSinglePremiumPartSurrender1.TabIndex = 4
        Me.txtSinglePremiumPartSurrender1.Tag = "15637"
        '
        'lblSinglePremiumPartSurrender1
        '
        Me.lblSinglePremiumPartSurrender1.Location = New System.Drawing.Point(334, 36)
        Me.lblSinglePremiumPartSurrender1.Name = "lblSinglePremiumPartSurrender1"
        Me.lblSinglePremiumPartSurrender1.Size = New System.Drawing.Size(135, 17)
        Me.lblSinglePremiumPartSurrender1.TabIndex = 3
        Me.lblSinglePremiumPartSurrender1.Tag = "6702"
        Me.lblSinglePremiumPartSurrender1.Text = "Erste Auszahlung"
        Me.lblSinglePremiumPartSurrender1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPartialSurrMonth1
        '
        Me.lblPartialSurrMonth1.Location = New System.Drawing.Point(15, 36)
        Me.lblPartialSurrMonth1.Name = "lblPartialSurrMonth1"
        Me.lblPartialSurrMonth1.Size = New System.Drawing.Size(143, 17)
        Me.lblPartialSurrMonth1.TabIndex = 0
        Me.lblPartialSurrMonth1.Tag = "6700"
        Me.lblPartialSurrMonth1.Text = "Datum erste Teilentnahme"
        Me.lblPartialSurrMonth1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbPartialSurrMonth1
        '
        Me.cmbPartialSurrMonth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartialSurrMonth1.Location = New System.Drawing.Point(164, 31)
        Me.cmbPartialSurrMonth1.Name = "cmbPartialSurrMonth1"
        Me.cmbPartialSurrMonth1.Size = New System.Drawing.Size(89, 21)
        Me.cmbPartialSurrMonth1.TabIndex = 1
        Me.cmbPartialSurrMonth1.Tag = "15640"
        '
        'txtSinglePremiumPartSurrender2
        '
        Me.txtSinglePremiumPartSurrender2.Location = New System.Drawing.Point(476, 64)
        Me.txtSinglePremiumPartSurrender2.Name = "txtSinglePremiumPartSurrender2"
        Me.txtSinglePremiumPartSurrender2.Size = New System.Drawing.Size(105, 20)
        Me.txtSinglePremiumPartSurrender2.TabIndex = 9
        Me.txtSinglePremiumPartSurrender2.Tag = "15637"
        '
        'lblSinglePremiumPartSurrender2
        '
        Me.lblSinglePremiumPartSurrender2.Location = New System.Drawing.Point(331, 68)
        Me.lblSinglePremiumPartSurrender2.Name = "lblSinglePremiumPartSurrender2"
        Me.lblSinglePremiumPartSurrender2.Size = New System.Drawing.Size(138, 17)
        Me.lblSinglePremiumPartSurrender2.TabIndex = 8
        Me.lblSinglePremiumPartSurrender2.Tag = "6703"
        Me.lblSinglePremiumPartSurrender2.Text = "Zweite Auszahlung"
        Me.lblSinglePremiumPartSurrender2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPartialSurrMonth2
        '
        Me.lblPartialSurrMonth2.Location = New System.Drawing.Point(8, 68)
        Me.lblPartialSurrMonth2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPartialSurrMonth2.Name = "lblPartialSurrMonth2"
        Me.lblPartialSurrMonth2.Size = New System.Drawing.Size(149, 17)
        Me.lblPartialSurrMonth2.TabIndex = 5
        Me.lblPartialSurrMonth2.Tag = "6701"
        Me.lblPartialSurrMonth2.Text = "Datum zweite Teilentnahme"
        Me.lblPartialSurrMonth2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbPartialSurrMonth2
        '
        Me.cmbPartialSurrMonth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartialSurrMonth2.Location = New System.Drawing.Point(164, 64)
        Me.cmbPartialSurrMonth2.Name = "cmbPartialSurrMonth2"
        Me.cmbPartialSurrMonth2.Size = New System.Drawing.Size(89, 21)
        Me.cmbPartialSurrMonth2.TabIndex = 6
        Me.cmbPartialSurrMonth2.Tag = "15640"
        '
        'cmbPartialSurrYear1
        '
        Me.cmbPartialSurrYear1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartialSurrYear1.Location = New System.Drawing.Point(252, 32)
        Me.cmbPartialSurrYear1.Name = "cmbPartialSurrYear1"
        Me.cmbPartialSurrYear1.Size = New System.Drawing.Size(73, 21)
        Me.cmbPartialSurrYear1.TabIndex = 2
        Me.cmbPartialSurrYear1.Tag = "15641"
        '
        'cmbPartialSurrYear2
        '
        Me.cmbPartialSurrYear2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartialSurrYear2.Location = New System.Drawing.Point(252, 64)
        Me.cmbPartialSurrYear2.Name = "cmbPartialSurrYear2"
        Me.cmbPartialSurrYear2.Size = New System.Drawing.Size(73, 21)
        Me.cmbPartialSurrYear2.TabIndex = 7
        Me.cmbPartialSurrYear2.Tag = "15641"
        '
        'lblSurrenderMessage
        '
        Me.lblSurrenderMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblSurrenderMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSurrenderMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSurrenderMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSurrenderMessage.Location = New System.Drawing.Point(16, 277)
        Me.lblSurrenderMessage.Name = "lblSurrenderMessage"
        Me.lblSurrenderMessage.Size = New System.Drawing.Size(585, 33)
        Me.lblSurrenderMessage.TabIndex = 2
        Me.lblSurrenderMessage.Text = "Ab dem 6. Versicherungsjahr sind Entnahmen gebührenfrei. In den ersten 5 Jahren s" & _
            "ind gebührenfreie Entnahmen auf 10% p.a. des Anteilguthabens begrenzt."
        Me.lblSurrenderMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSurrenderMessage.Visible = False
        '
        'fmeTopUp
        '
        Me.fmeTopUp.BackColor = System.Drawing.SystemColors.Control
        Me.fmeTopUp.Controls.Add(Me.cmbTopUpMonth1)
        Me.fmeTopUp.Controls.Add(Me.lblSinglePremiumTopUp1)
        Me.fmeTopUp.Controls.Add(Me.txtSinglePremiumTopUp2)
        Me.fmeTopUp.Controls.Add(Me.lblSinglePremiumTopUp2)
        Me.fmeTopUp.Controls.Add(Me.lblTopUpMonth1)
        Me.fmeTopUp.Controls.Add(Me.lblTopUpMonth2)
        Me.fmeTopUp.Controls.Add(Me.cmbTopUpMonth2)
        Me.fmeTopUp.Controls.Add(Me.cmbTopUpYear1)
        Me.fmeTopUp.Controls.Add(Me.cmbTopUpYear2)
        Me.fmeTopUp.Controls.Add(Me.txtSinglePremiumTopUp1)
        Me.fmeTopUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeTopUp.Location = New System.Drawing.Point(8, 3)
        Me.fmeTopUp.Name = "fmeTopUp"
        Me.fmeTopUp.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeTopUp.Size = New System.Drawing.Size(617, 89)
        Me.fmeTopUp.TabIndex = 0
        Me.fmeTopUp.TabStop = False
        Me.fmeTopUp.Tag = "6705"
        Me.fmeTopUp.Text = "TopUp"
        '
        'cmbTopUpMonth1
        '
        Me.cmbTopUpMonth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTopUpMonth1.Location = New System.Drawing.Point(168, 24)
        Me.cmbTopUpMonth1.Name = "cmbTopUpMonth1"
        Me.cmbTopUpMonth1.Size = New System.Drawing.Size(89, 21)
        Me.cmbTopUpMonth1.TabIndex = 1
        Me.cmbTopUpMonth1.Tag = "15639"
        '
        'lblSinglePremiumTopUp1
        '
        Me.lblSinglePremiumTopUp1.Location = New System.Drawing.Point(344, 28)
        Me.lblSinglePremiumTopUp1.Name = "lblSinglePremiumTopUp1"
        Me.lblSinglePremiumTopUp1.Size = New System.Drawing.Size(129, 17)
        Me.lblSinglePremiumTopUp1.TabIndex = 3
        Me.lblSinglePremiumTopUp1.Text = "Erster Betrag"
        Me.lblSinglePremiumTopUp1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSinglePremiumTopUp2
        '
        Me.txtSinglePremiumTopUp2.Location = New System.Drawing.Point(480, 56)
        Me.txtSinglePremiumTopUp2.Name = "txtSinglePremiumTopUp2"
        Me.txtSinglePremiumTopUp2.Size = New System.Drawing.Size(105, 20)
        Me.txtSinglePremiumTopUp2.TabIndex = 9
        Me.txtSinglePremiumTopUp2.Tag = "15637"
        '
        'lblSinglePremiumTopUp2
        '
        Me.lblSinglePremiumTopUp2.Location = New System.Drawing.Point(341, 60)
        Me.lblSinglePremiumTopUp2.Name = "lblSinglePremiumTopUp2"
        Me.lblSinglePremiumTopUp2.Size = New System.Drawing.Size(132, 17)
        Me.lblSinglePremiumTopUp2.TabIndex = 8
        Me.lblSinglePremiumTopUp2.Text = "Zweiter Betrag"
        Me.lblSinglePremiumTopUp2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTopUpMonth1
        '
        Me.lblTopUpMonth1.Location = New System.Drawing.Point(16, 28)
        Me.lblTopUpMonth1.Name = "lblTopUpMonth1"
        Me.lblTopUpMonth1.Size = New System.Drawing.Size(144, 17)
        Me.lblTopUpMonth1.TabIndex = 0
        Me.lblTopUpMonth1.Tag = "6695"
        Me.lblTopUpMonth1.Text = "Datum erste Zuzahlung"
        Me.lblTopUpMonth1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTopUpMonth2
        '
        Me.lblTopUpMonth2.Location = New System.Drawing.Point(16, 56)
        Me.lblTopUpMonth2.Name = "lblTopUpMonth2"
        Me.lblTopUpMonth2.Size = New System.Drawing.Size(144, 17)
        Me.lblTopUpMonth2.TabIndex = 5
        Me.lblTopUpMonth2.Tag = "6696"
        Me.lblTopUpMonth2.Text = "Datum zweite Zuzahlung"
        Me.lblTopUpMonth2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbTopUpMonth2
        '
        Me.cmbTopUpMonth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTopUpMonth2.Location = New System.Drawing.Point(168, 56)
        Me.cmbTopUpMonth2.Name = "cmbTopUpMonth2"
        Me.cmbTopUpMonth2.Size = New System.Drawing.Size(89, 21)
        Me.cmbTopUpMonth2.TabIndex = 6
        Me.cmbTopUpMonth2.Tag = "15639"
        '
        'cmbTopUpYear1
        '
        Me.cmbTopUpYear1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTopUpYear1.Location = New System.Drawing.Point(256, 24)
        Me.cmbTopUpYear1.Name = "cmbTopUpYear1"
        Me.cmbTopUpYear1.Size = New System.Drawing.Size(73, 21)
        Me.cmbTopUpYear1.TabIndex = 2
        Me.cmbTopUpYear1.Tag = "15638"
        '
        'cmbTopUpYear2
        '
        Me.cmbTopUpYear2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTopUpYear2.Location = New System.Drawing.Point(256, 56)
        Me.cmbTopUpYear2.Name = "cmbTopUpYear2"
        Me.cmbTopUpYear2.Size = New System.Drawing.Size(73, 21)
        Me.cmbTopUpYear2.TabIndex = 7
        Me.cmbTopUpYear2.Tag = "15638"
        '
        'txtSinglePremiumTopUp1
        '
        Me.txtSinglePremiumTopUp1.Location = New System.Drawing.Point(480, 24)
        Me.txtSinglePremiumTopUp1.Name = "txtSinglePremiumTopUp1"
        Me.txtSinglePremiumTopUp1.Size = New System.Drawing.Size(105, 20)
        Me.txtSinglePremiumTopUp1.TabIndex = 4
        Me.txtSinglePremiumTopUp1.Tag = "15637"
        '
        'cmdDeleteTabDetails
        '
        Me.cmdDeleteTabDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteTabDetails.CausesValidation = False
        Me.cmdDeleteTabDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteTabDetails.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdDeleteTabDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteTabDetails.Location = New System.Drawing.Point(8, 415)
        Me.cmdDeleteTabDetails.Name = "cmdDeleteTabDetails"
        Me.cmdDeleteTabDetails.Size = New System.Drawing.Size(617, 25)
        Me.cmdDeleteTabDetails.TabIndex = 2
        Me.cmdDeleteTabDetails.TabStop = False
        Me.cmdDeleteTabDetails.Tag = "6697"
        Me.cmdDeleteTabDetails.Text = "Delete Tab Details"
        Me.cmdDeleteTabDetails.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.GrpCobe)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage3.Controls.Add(Me.fmeRetireResult)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(767, 703)
        Me._SSTab1_TabPage3.TabIndex = 2
        Me._SSTab1_TabPage3.Text = "Ergebnis"
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Location = New System.Drawing.Point(8, 335)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(614, 46)
        Me.GrpCobe.TabIndex = 5
        Me.GrpCobe.TabStop = False
        Me.GrpCobe.Visible = False
        '
        'lblCobeName
        '
        Me.lblCobeName.AutoSize = True
        Me.lblCobeName.Location = New System.Drawing.Point(27, 18)
        Me.lblCobeName.Name = "lblCobeName"
        Me.lblCobeName.Size = New System.Drawing.Size(35, 13)
        Me.lblCobeName.TabIndex = 5
        Me.lblCobeName.Text = "Cobe:"
        '
        'lblCobe
        '
        Me.lblCobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCobe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCobe.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCobe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCobe.Location = New System.Drawing.Point(68, 18)
        Me.lblCobe.Name = "lblCobe"
        Me.lblCobe.Size = New System.Drawing.Size(250, 17)
        Me.lblCobe.TabIndex = 4
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.lblMaturityWithTopUP)
        Me.Frame5.Controls.Add(Me.lblMonthlyAnnWithTopUP)
        Me.Frame5.Controls.Add(Me.lblSngPremWithTopUP)
        Me.Frame5.Controls.Add(Me.ctlLabel1)
        Me.Frame5.Controls.Add(Me.lblDynamicGesamtrenteValOffer2)
        Me.Frame5.Controls.Add(Me.lblSinglePremAmtWithTopUP)
        Me.Frame5.Controls.Add(Me.lblMonthlyAnnValWithTopUP)
        Me.Frame5.Controls.Add(Me.lblMatValWithTopUP)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 184)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.Size = New System.Drawing.Size(617, 145)
        Me.Frame5.TabIndex = 1
        Me.Frame5.TabStop = False
        Me.Frame5.Tag = "15650"
        Me.Frame5.Text = "Ergebnis - Zusatzoptionen"
        '
        'lblMaturityWithTopUP
        '
        Me.lblMaturityWithTopUP.Location = New System.Drawing.Point(8, 42)
        Me.lblMaturityWithTopUP.Name = "lblMaturityWithTopUP"
        Me.lblMaturityWithTopUP.Size = New System.Drawing.Size(185, 17)
        Me.lblMaturityWithTopUP.TabIndex = 0
        Me.lblMaturityWithTopUP.Tag = "6682"
        Me.lblMaturityWithTopUP.Text = "Maturity Value at 0%"
        Me.lblMaturityWithTopUP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMonthlyAnnWithTopUP
        '
        Me.lblMonthlyAnnWithTopUP.Location = New System.Drawing.Point(8, 73)
        Me.lblMonthlyAnnWithTopUP.Name = "lblMonthlyAnnWithTopUP"
        Me.lblMonthlyAnnWithTopUP.Size = New System.Drawing.Size(185, 17)
        Me.lblMonthlyAnnWithTopUP.TabIndex = 4
        Me.lblMonthlyAnnWithTopUP.Tag = "14013"
        Me.lblMonthlyAnnWithTopUP.Text = "Monthly Annuity"
        Me.lblMonthlyAnnWithTopUP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSngPremWithTopUP
        '
        Me.lblSngPremWithTopUP.Location = New System.Drawing.Point(322, 41)
        Me.lblSngPremWithTopUP.Name = "lblSngPremWithTopUP"
        Me.lblSngPremWithTopUP.Size = New System.Drawing.Size(159, 17)
        Me.lblSngPremWithTopUP.TabIndex = 2
        Me.lblSngPremWithTopUP.Tag = "15651"
        Me.lblSngPremWithTopUP.Text = "Single Premium"
        Me.lblSngPremWithTopUP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ctlLabel1
        '
        Me.ctlLabel1.Location = New System.Drawing.Point(8, 104)
        Me.ctlLabel1.Name = "ctlLabel1"
        Me.ctlLabel1.Size = New System.Drawing.Size(185, 17)
        Me.ctlLabel1.TabIndex = 6
        Me.ctlLabel1.Text = "Dynamische Rente"
        Me.ctlLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDynamicGesamtrenteValOffer2
        '
        Me.lblDynamicGesamtrenteValOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteValOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteValOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteValOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteValOffer2.Location = New System.Drawing.Point(200, 103)
        Me.lblDynamicGesamtrenteValOffer2.Name = "lblDynamicGesamtrenteValOffer2"
        Me.lblDynamicGesamtrenteValOffer2.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteValOffer2.TabIndex = 7
        '
        'lblSinglePremAmtWithTopUP
        '
        Me.lblSinglePremAmtWithTopUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSinglePremAmtWithTopUP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSinglePremAmtWithTopUP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSinglePremAmtWithTopUP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSinglePremAmtWithTopUP.Location = New System.Drawing.Point(487, 40)
        Me.lblSinglePremAmtWithTopUP.Name = "lblSinglePremAmtWithTopUP"
        Me.lblSinglePremAmtWithTopUP.Size = New System.Drawing.Size(118, 17)
        Me.lblSinglePremAmtWithTopUP.TabIndex = 3
        '
        'lblMonthlyAnnValWithTopUP
        '
        Me.lblMonthlyAnnValWithTopUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyAnnValWithTopUP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyAnnValWithTopUP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyAnnValWithTopUP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyAnnValWithTopUP.Location = New System.Drawing.Point(200, 72)
        Me.lblMonthlyAnnValWithTopUP.Name = "lblMonthlyAnnValWithTopUP"
        Me.lblMonthlyAnnValWithTopUP.Size = New System.Drawing.Size(118, 17)
        Me.lblMonthlyAnnValWithTopUP.TabIndex = 5
        '
        'lblMatValWithTopUP
        '
        Me.lblMatValWithTopUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMatValWithTopUP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMatValWithTopUP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMatValWithTopUP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMatValWithTopUP.Location = New System.Drawing.Point(200, 40)
        Me.lblMatValWithTopUP.Name = "lblMatValWithTopUP"
        Me.lblMatValWithTopUP.Size = New System.Drawing.Size(118, 17)
        Me.lblMatValWithTopUP.TabIndex = 1
        '
        'fmeRetireResult
        '
        Me.fmeRetireResult.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRetireResult.Controls.Add(Me.lblMaturity)
        Me.fmeRetireResult.Controls.Add(Me.lblMonthlyAnn)
        Me.fmeRetireResult.Controls.Add(Me.lblSngPrem)
        Me.fmeRetireResult.Controls.Add(Me.lblDynamicGesamtrenteOffer1)
        Me.fmeRetireResult.Controls.Add(Me.lblDynamicGesamtrenteValOffer1)
        Me.fmeRetireResult.Controls.Add(Me.lblMatVal)
        Me.fmeRetireResult.Controls.Add(Me.lblMonthlyAnnVal)
        Me.fmeRetireResult.Controls.Add(Me.lblSinglePremAmt)
        Me.fmeRetireResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRetireResult.Location = New System.Drawing.Point(8, 32)
        Me.fmeRetireResult.Name = "fmeRetireResult"
        Me.fmeRetireResult.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRetireResult.Size = New System.Drawing.Size(617, 145)
        Me.fmeRetireResult.TabIndex = 0
        Me.fmeRetireResult.TabStop = False
        Me.fmeRetireResult.Text = "Ergebnis - Netto"
        '
        'lblMaturity
        '
        Me.lblMaturity.Location = New System.Drawing.Point(8, 42)
        Me.lblMaturity.Name = "lblMaturity"
        Me.lblMaturity.Size = New System.Drawing.Size(185, 17)
        Me.lblMaturity.TabIndex = 0
        Me.lblMaturity.Tag = "6682"
        Me.lblMaturity.Text = "Maturity Value at 0%"
        Me.lblMaturity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMonthlyAnn
        '
        Me.lblMonthlyAnn.Location = New System.Drawing.Point(8, 73)
        Me.lblMonthlyAnn.Name = "lblMonthlyAnn"
        Me.lblMonthlyAnn.Size = New System.Drawing.Size(185, 17)
        Me.lblMonthlyAnn.TabIndex = 4
        Me.lblMonthlyAnn.Tag = "14013"
        Me.lblMonthlyAnn.Text = "Monthly Annuity"
        Me.lblMonthlyAnn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSngPrem
        '
        Me.lblSngPrem.Location = New System.Drawing.Point(325, 42)
        Me.lblSngPrem.Name = "lblSngPrem"
        Me.lblSngPrem.Size = New System.Drawing.Size(156, 17)
        Me.lblSngPrem.TabIndex = 2
        Me.lblSngPrem.Tag = "6641"
        Me.lblSngPrem.Text = "Single Premium"
        Me.lblSngPrem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDynamicGesamtrenteOffer1
        '
        Me.lblDynamicGesamtrenteOffer1.Location = New System.Drawing.Point(8, 104)
        Me.lblDynamicGesamtrenteOffer1.Name = "lblDynamicGesamtrenteOffer1"
        Me.lblDynamicGesamtrenteOffer1.Size = New System.Drawing.Size(185, 17)
        Me.lblDynamicGesamtrenteOffer1.TabIndex = 6
        Me.lblDynamicGesamtrenteOffer1.Text = "Dynamische Rente:"
        Me.lblDynamicGesamtrenteOffer1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDynamicGesamtrenteValOffer1
        '
        Me.lblDynamicGesamtrenteValOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteValOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteValOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteValOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteValOffer1.Location = New System.Drawing.Point(200, 104)
        Me.lblDynamicGesamtrenteValOffer1.Name = "lblDynamicGesamtrenteValOffer1"
        Me.lblDynamicGesamtrenteValOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteValOffer1.TabIndex = 7
        '
        'lblMatVal
        '
        Me.lblMatVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMatVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMatVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMatVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMatVal.Location = New System.Drawing.Point(200, 40)
        Me.lblMatVal.Name = "lblMatVal"
        Me.lblMatVal.Size = New System.Drawing.Size(118, 17)
        Me.lblMatVal.TabIndex = 1
        '
        'lblMonthlyAnnVal
        '
        Me.lblMonthlyAnnVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyAnnVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyAnnVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyAnnVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyAnnVal.Location = New System.Drawing.Point(200, 72)
        Me.lblMonthlyAnnVal.Name = "lblMonthlyAnnVal"
        Me.lblMonthlyAnnVal.Size = New System.Drawing.Size(118, 17)
        Me.lblMonthlyAnnVal.TabIndex = 5
        '
        'lblSinglePremAmt
        '
        Me.lblSinglePremAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSinglePremAmt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSinglePremAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSinglePremAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSinglePremAmt.Location = New System.Drawing.Point(487, 41)
        Me.lblSinglePremAmt.Name = "lblSinglePremAmt"
        Me.lblSinglePremAmt.Size = New System.Drawing.Size(118, 17)
        Me.lblSinglePremAmt.TabIndex = 3
        '
        'FrmFKP
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdDeleteTabDetails
        Me.ClientSize = New System.Drawing.Size(830, 745)
        Me.ControlBox = False
        Me.Controls.Add(Me.SSTab1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(12, 31)
        Me.Name = "FrmFKP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "6000"
        Me.Text = "Flexibler Kapitalplan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.fmeProductDetails.ResumeLayout(False)
        Me.fmeProductDetails.PerformLayout()
        Me.fmeCommonData.ResumeLayout(False)
        Me.fmeCommonData.PerformLayout()
        Me.fmePersonalDetails.ResumeLayout(False)
        Me.fmePersonalDetails.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grpSingleFunds.ResumeLayout(False)
        Me.grpSingleFunds.PerformLayout()
        Me.plXSKN4.ResumeLayout(False)
        Me.plXSKN8.ResumeLayout(False)
        Me.plXSKN8.PerformLayout()
        Me.plXSKN7.ResumeLayout(False)
        Me.plXSKN5.ResumeLayout(False)
        Me.plXUPPB.ResumeLayout(False)
        Me.plXUPPB.PerformLayout()
        Me.plXSEIP.ResumeLayout(False)
        Me.plXSEIP.PerformLayout()
        Me.plXSGRN.ResumeLayout(False)
        Me.plXSGRN.PerformLayout()
        Me.plXSETH.ResumeLayout(False)
        Me.plXSETH.PerformLayout()
        Me.plXSKN1.ResumeLayout(False)
        Me.plXSDIV.ResumeLayout(False)
        Me.plXSDIV.PerformLayout()
        Me.plXMLEM.ResumeLayout(False)
        Me.plXMLEM.PerformLayout()
        Me.plXSEIE.ResumeLayout(False)
        Me.plXSEIE.PerformLayout()
        Me.plXINAE.ResumeLayout(False)
        Me.plXINAE.PerformLayout()
        Me.plXTNUS.ResumeLayout(False)
        Me.plXTNUS.PerformLayout()
        Me.plXSSIT.ResumeLayout(False)
        Me.plXSSIT.PerformLayout()
        Me.plXFDEE.ResumeLayout(False)
        Me.plXFDEE.PerformLayout()
        Me.plXSEDE.ResumeLayout(False)
        Me.plXSEDE.PerformLayout()
        Me.plXSDIT.ResumeLayout(False)
        Me.plXSDIT.PerformLayout()
        Me.plXSEIT.ResumeLayout(False)
        Me.plXSEIT.PerformLayout()
        Me.plXSKN3.ResumeLayout(False)
        Me.plXSK10.ResumeLayout(False)
        Me.plXFTPI.ResumeLayout(False)
        Me.plXFTPI.PerformLayout()
        Me.plXSEAM.ResumeLayout(False)
        Me.plXSEAM.PerformLayout()
        Me.plXSEBM.ResumeLayout(False)
        Me.plXSEBM.PerformLayout()
        Me.plXSECM.ResumeLayout(False)
        Me.plXSECM.PerformLayout()
        Me.plXJPRD.ResumeLayout(False)
        Me.plXJPRD.PerformLayout()
        Me.plXAERA.ResumeLayout(False)
        Me.plXAERA.PerformLayout()
        Me.plXSEDB.ResumeLayout(False)
        Me.plXSEDB.PerformLayout()
        Me.plXSEDD.ResumeLayout(False)
        Me.plXSEDD.PerformLayout()
        Me.grpSingleFundstatus.ResumeLayout(False)
        Me.grpSingleFundstatus.PerformLayout()
        Me.grpGrowthRates.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.fmeSurrender.ResumeLayout(False)
        Me.fmeRegularIncome.ResumeLayout(False)
        Me.fmeRegularIncome.PerformLayout()
        Me.fmeSinglePremiumPartialSurrender.ResumeLayout(False)
        Me.fmeSinglePremiumPartialSurrender.PerformLayout()
        Me.fmeTopUp.ResumeLayout(False)
        Me.fmeTopUp.PerformLayout()
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.fmeRetireResult.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
