Namespace Products.GFV
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGFV
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabGFV = New System.Windows.Forms.TabControl()
        Me.tbpPersonalInformation = New System.Windows.Forms.TabPage()
        Me.fmePersonalDetails = New System.Windows.Forms.GroupBox()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.dtDateOfBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblAgeAtCommencementValue = New System.Windows.Forms.Label()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.lblIsNonSmoker = New System.Windows.Forms.Label()
        Me.chkIsNonSmoker = New System.Windows.Forms.CheckBox()
        Me.cmdNonSmoker = New System.Windows.Forms.Button()
        Me.lblOccupation = New System.Windows.Forms.Label()
        Me.cmbOccupation = New System.Windows.Forms.ComboBox()
        Me.cmdOccupationInfo = New System.Windows.Forms.Button()
        Me.lblOccupationGroup = New System.Windows.Forms.Label()
        Me.lblOccupationGroupValue = New System.Windows.Forms.Label()
        Me.fmeGeneralInformation = New System.Windows.Forms.GroupBox()
        Me.lblPolicyStartDate = New System.Windows.Forms.Label()
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.fmeCalculationDetails = New System.Windows.Forms.GroupBox()
        Me.lblCalculationBasis = New System.Windows.Forms.Label()
        Me.cmbCalculationBasis = New System.Windows.Forms.ComboBox()
        Me.lblCalculationBasisAmount = New System.Windows.Forms.Label()
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox()
        Me.lblPremiumFrequency = New System.Windows.Forms.Label()
        Me.cmbPremiumFrequency = New System.Windows.Forms.ComboBox()
        Me.lblRetirementAge = New System.Windows.Forms.Label()
        Me.cmbRetirementAge = New System.Windows.Forms.ComboBox()
        Me.lblDeferredPeriod = New System.Windows.Forms.Label()
        Me.cmbBUDeferredPeriod = New System.Windows.Forms.ComboBox()
        Me.lblPostClaimEscalation = New System.Windows.Forms.Label()
        Me.cmbPostClaimEscalation = New System.Windows.Forms.ComboBox()
        Me.cmdPostClaimEscalationInfo = New System.Windows.Forms.Button()
        Me.lblPreClaimIndexation = New System.Windows.Forms.Label()
        Me.cmbPreClaimIndexation = New System.Windows.Forms.ComboBox()
        Me.cmdPreClaimIndexationInfo = New System.Windows.Forms.Button()
        Me.lblLifeLongCover = New System.Windows.Forms.Label()
        Me.chkLifeLongCover = New System.Windows.Forms.CheckBox()
        Me.fmeExtraOptions = New System.Windows.Forms.GroupBox()
        Me.lblCI = New System.Windows.Forms.Label()
        Me.cmbCI = New System.Windows.Forms.ComboBox()
        Me.lblLTC = New System.Windows.Forms.Label()
        Me.cmbLTC = New System.Windows.Forms.ComboBox()
        Me.fmeResults = New System.Windows.Forms.GroupBox()
        Me.lblMonthlyBenefit = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitValue = New System.Windows.Forms.Label()
        Me.lblPremium = New System.Windows.Forms.Label()
        Me.lblPremiumValue = New System.Windows.Forms.Label()
        Me.lblCIBenefit = New System.Windows.Forms.Label()
        Me.lblCIBenefitValue = New System.Windows.Forms.Label()
        Me.lblLTCBenefit = New System.Windows.Forms.Label()
        Me.lblLTCBenefitValue = New System.Windows.Forms.Label()
        Me.GrpCobe = New System.Windows.Forms.GroupBox()
        Me.lblCobeName = New System.Windows.Forms.Label()
        Me.lblCobe = New System.Windows.Forms.Label()
        Me.tbpLoadings = New System.Windows.Forms.TabPage()
        Me.fmeLoadings = New System.Windows.Forms.GroupBox()
        Me.lblPercentAddition = New System.Windows.Forms.Label()
        Me.lblPerMilleAddition = New System.Windows.Forms.Label()
        Me.lblPerMilleDuration = New System.Windows.Forms.Label()
        Me.lblGFRating = New System.Windows.Forms.Label()
        Me.txtGFPercentage = New System.Windows.Forms.TextBox()
        Me.lblCIRating = New System.Windows.Forms.Label()
        Me.txtCIPercentAdd = New System.Windows.Forms.TextBox()
        Me.txtCIPerMilleAdd = New System.Windows.Forms.TextBox()
        Me.txtCIPerMilleDur = New System.Windows.Forms.TextBox()
        Me.lblLTCRating = New System.Windows.Forms.Label()
        Me.txtLTCPercentAdd = New System.Windows.Forms.TextBox()
        Me.txtLTCPerMilleAdd = New System.Windows.Forms.TextBox()
        Me.txtLTCPerMilleDur = New System.Windows.Forms.TextBox()
        Me.lblUserMessageLoadings = New System.Windows.Forms.Label()
        Me.tbpLoadingsResults = New System.Windows.Forms.TabPage()
        Me.fmeGFVResult = New System.Windows.Forms.GroupBox()
        Me.lblMonthlyBenefitStandard = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitStandardValue = New System.Windows.Forms.Label()
        Me.lblPremiumStandard = New System.Windows.Forms.Label()
        Me.lblPremiumStandardValue = New System.Windows.Forms.Label()
        Me.fmeGFVRatedResult1 = New System.Windows.Forms.GroupBox()
        Me.lblMonthlyBenefitRated1 = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitRated1Value = New System.Windows.Forms.Label()
        Me.lblPremiumRated1 = New System.Windows.Forms.Label()
        Me.lblPremiumRated1Value = New System.Windows.Forms.Label()
        Me.fmeGFVRatedResult2 = New System.Windows.Forms.GroupBox()
        Me.lblMonthlyBenefitRated2 = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitRated2Value = New System.Windows.Forms.Label()
        Me.lblPremiumRated2 = New System.Windows.Forms.Label()
        Me.lblPremiumRated2Value = New System.Windows.Forms.Label()
        Me.tabGFV.SuspendLayout()
        Me.tbpPersonalInformation.SuspendLayout()
        Me.fmePersonalDetails.SuspendLayout()
        Me.fmeGeneralInformation.SuspendLayout()
        Me.fmeCalculationDetails.SuspendLayout()
        Me.fmeExtraOptions.SuspendLayout()
        Me.fmeResults.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.tbpLoadings.SuspendLayout()
        Me.fmeLoadings.SuspendLayout()
        Me.tbpLoadingsResults.SuspendLayout()
        Me.fmeGFVResult.SuspendLayout()
        Me.fmeGFVRatedResult1.SuspendLayout()
        Me.fmeGFVRatedResult2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabGFV
        '
        Me.tabGFV.Controls.Add(Me.tbpPersonalInformation)
        Me.tabGFV.Controls.Add(Me.tbpLoadings)
        Me.tabGFV.Controls.Add(Me.tbpLoadingsResults)
        Me.tabGFV.Location = New System.Drawing.Point(1, 1)
        Me.tabGFV.Name = "tabGFV"
        Me.tabGFV.Size = New System.Drawing.Size(666, 503)
        Me.tabGFV.TabIndex = 0
        Me.tabGFV.SelectedIndex = 0
        '
        'tbpPersonalInformation
        '
        Me.tbpPersonalInformation.Controls.Add(Me.fmePersonalDetails)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeGeneralInformation)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeCalculationDetails)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeExtraOptions)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeResults)
        Me.tbpPersonalInformation.Controls.Add(Me.GrpCobe)
        Me.tbpPersonalInformation.Location = New System.Drawing.Point(4, 22)
        Me.tbpPersonalInformation.Name = "tbpPersonalInformation"
        Me.tbpPersonalInformation.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPersonalInformation.Size = New System.Drawing.Size(658, 477)
        Me.tbpPersonalInformation.TabIndex = 0
        Me.tbpPersonalInformation.Text = "Persönliche Angaben"
        Me.tbpPersonalInformation.UseVisualStyleBackColor = True
        '
        'fmePersonalDetails
        '
        Me.fmePersonalDetails.Controls.Add(Me.lblDateOfBirth)
        Me.fmePersonalDetails.Controls.Add(Me.dtDateOfBirth)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeAtCommencementValue)
        Me.fmePersonalDetails.Controls.Add(Me.lblGender)
        Me.fmePersonalDetails.Controls.Add(Me.cmbGender)
        Me.fmePersonalDetails.Controls.Add(Me.lblIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.chkIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.cmdNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.lblOccupation)
        Me.fmePersonalDetails.Controls.Add(Me.cmbOccupation)
        Me.fmePersonalDetails.Controls.Add(Me.cmdOccupationInfo)
        Me.fmePersonalDetails.Controls.Add(Me.lblOccupationGroup)
        Me.fmePersonalDetails.Controls.Add(Me.lblOccupationGroupValue)
        Me.fmePersonalDetails.Location = New System.Drawing.Point(7, 6)
        Me.fmePersonalDetails.Name = "fmePersonalDetails"
        Me.fmePersonalDetails.Size = New System.Drawing.Size(641, 128)
        Me.fmePersonalDetails.TabIndex = 0
        Me.fmePersonalDetails.TabStop = False
        Me.fmePersonalDetails.Tag = "6600"
        Me.fmePersonalDetails.Text = "Persönliche Angaben"
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.Location = New System.Drawing.Point(6, 20)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(100, 17)
        Me.lblDateOfBirth.TabIndex = 0
        Me.lblDateOfBirth.Tag = "6601"
        Me.lblDateOfBirth.Text = "Geburtsdatum:"
        Me.lblDateOfBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtDateOfBirth
        '
        Me.dtDateOfBirth.Location = New System.Drawing.Point(112, 17)
        Me.dtDateOfBirth.Mask = "00-00-0000"
        Me.dtDateOfBirth.Name = "dtDateOfBirth"
        Me.dtDateOfBirth.Size = New System.Drawing.Size(70, 20)
        Me.dtDateOfBirth.TabIndex = 1
        Me.dtDateOfBirth.Tag = "117"
        '
        'lblAgeAtCommencement
        '
        Me.lblAgeAtCommencement.Location = New System.Drawing.Point(250, 20)
        Me.lblAgeAtCommencement.Name = "lblAgeAtCommencement"
        Me.lblAgeAtCommencement.Size = New System.Drawing.Size(100, 17)
        Me.lblAgeAtCommencement.TabIndex = 2
        Me.lblAgeAtCommencement.Text = "Eintrittsalter:"
        Me.lblAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAgeAtCommencementValue
        '
        Me.lblAgeAtCommencementValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAgeAtCommencementValue.Location = New System.Drawing.Point(356, 17)
        Me.lblAgeAtCommencementValue.Name = "lblAgeAtCommencementValue"
        Me.lblAgeAtCommencementValue.Size = New System.Drawing.Size(52, 20)
        Me.lblAgeAtCommencementValue.TabIndex = 3
        Me.lblAgeAtCommencementValue.Text = ""
        Me.lblAgeAtCommencementValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(6, 48)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(100, 17)
        Me.lblGender.TabIndex = 4
        Me.lblGender.Tag = "6603"
        Me.lblGender.Text = "Geschlecht:"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Location = New System.Drawing.Point(112, 45)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(120, 21)
        Me.cmbGender.TabIndex = 5
        Me.cmbGender.Tag = "135"
        '
        'lblIsNonSmoker
        '
        Me.lblIsNonSmoker.Location = New System.Drawing.Point(250, 48)
        Me.lblIsNonSmoker.Name = "lblIsNonSmoker"
        Me.lblIsNonSmoker.Size = New System.Drawing.Size(100, 17)
        Me.lblIsNonSmoker.TabIndex = 6
        Me.lblIsNonSmoker.Tag = "6633"
        Me.lblIsNonSmoker.Text = "Nichtraucher:"
        Me.lblIsNonSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIsNonSmoker
        '
        Me.chkIsNonSmoker.Location = New System.Drawing.Point(356, 48)
        Me.chkIsNonSmoker.Name = "chkIsNonSmoker"
        Me.chkIsNonSmoker.Size = New System.Drawing.Size(15, 17)
        Me.chkIsNonSmoker.TabIndex = 7
        Me.chkIsNonSmoker.Tag = "108"
        Me.chkIsNonSmoker.Text = ""
        '
        'cmdNonSmoker
        '
        Me.cmdNonSmoker.Location = New System.Drawing.Point(380, 43)
        Me.cmdNonSmoker.Name = "cmdNonSmoker"
        Me.cmdNonSmoker.Size = New System.Drawing.Size(27, 27)
        Me.cmdNonSmoker.TabIndex = 8
        Me.cmdNonSmoker.Text = "?"
        '
        'lblOccupation
        '
        Me.lblOccupation.Location = New System.Drawing.Point(6, 78)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(100, 17)
        Me.lblOccupation.TabIndex = 9
        Me.lblOccupation.Text = "Beruf:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOccupation
        '
        Me.cmbOccupation.Location = New System.Drawing.Point(112, 75)
        Me.cmbOccupation.Name = "cmbOccupation"
        Me.cmbOccupation.Size = New System.Drawing.Size(421, 21)
        Me.cmbOccupation.TabIndex = 10
        Me.cmbOccupation.Tag = "104"
        Me.cmbOccupation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOccupation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        '
        'cmdOccupationInfo
        '
        Me.cmdOccupationInfo.Location = New System.Drawing.Point(539, 70)
        Me.cmdOccupationInfo.Name = "cmdOccupationInfo"
        Me.cmdOccupationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdOccupationInfo.TabIndex = 11
        Me.cmdOccupationInfo.Text = "?"
        '
        'lblOccupationGroup
        '
        Me.lblOccupationGroup.Location = New System.Drawing.Point(6, 104)
        Me.lblOccupationGroup.Name = "lblOccupationGroup"
        Me.lblOccupationGroup.Size = New System.Drawing.Size(100, 17)
        Me.lblOccupationGroup.TabIndex = 12
        Me.lblOccupationGroup.Text = "Berufsgruppe:"
        Me.lblOccupationGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOccupationGroup.Visible = False
        '
        'lblOccupationGroupValue
        '
        Me.lblOccupationGroupValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOccupationGroupValue.Location = New System.Drawing.Point(112, 102)
        Me.lblOccupationGroupValue.Name = "lblOccupationGroupValue"
        Me.lblOccupationGroupValue.Size = New System.Drawing.Size(60, 20)
        Me.lblOccupationGroupValue.TabIndex = 13
        Me.lblOccupationGroupValue.Text = ""
        Me.lblOccupationGroupValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOccupationGroupValue.Visible = False
        '
        'fmeGeneralInformation
        '
        Me.fmeGeneralInformation.Controls.Add(Me.lblPolicyStartDate)
        Me.fmeGeneralInformation.Controls.Add(Me.dtPolicyStartDate)
        Me.fmeGeneralInformation.Location = New System.Drawing.Point(7, 138)
        Me.fmeGeneralInformation.Name = "fmeGeneralInformation"
        Me.fmeGeneralInformation.Size = New System.Drawing.Size(641, 42)
        Me.fmeGeneralInformation.TabIndex = 1
        Me.fmeGeneralInformation.TabStop = False
        Me.fmeGeneralInformation.Tag = "6604"
        Me.fmeGeneralInformation.Text = "Allgemeine Angaben"
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(6, 17)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(150, 17)
        Me.lblPolicyStartDate.TabIndex = 0
        Me.lblPolicyStartDate.Tag = "6605"
        Me.lblPolicyStartDate.Text = "Versicherungsbeginn:"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtPolicyStartDate
        '
        Me.dtPolicyStartDate.Location = New System.Drawing.Point(162, 14)
        Me.dtPolicyStartDate.Mask = "00-00-0000"
        Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
        Me.dtPolicyStartDate.Size = New System.Drawing.Size(70, 20)
        Me.dtPolicyStartDate.TabIndex = 1
        Me.dtPolicyStartDate.Tag = "139"
        '
        'fmeCalculationDetails
        '
        Me.fmeCalculationDetails.Controls.Add(Me.lblCalculationBasis)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbCalculationBasis)
        Me.fmeCalculationDetails.Controls.Add(Me.lblCalculationBasisAmount)
        Me.fmeCalculationDetails.Controls.Add(Me.txtCalculationBasisAmount)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPremiumFrequency)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPremiumFrequency)
        Me.fmeCalculationDetails.Controls.Add(Me.lblRetirementAge)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbRetirementAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbBUDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmdPostClaimEscalationInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmdPreClaimIndexationInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.lblLifeLongCover)
        Me.fmeCalculationDetails.Controls.Add(Me.chkLifeLongCover)
        Me.fmeCalculationDetails.Location = New System.Drawing.Point(7, 184)
        Me.fmeCalculationDetails.Name = "fmeCalculationDetails"
        Me.fmeCalculationDetails.Size = New System.Drawing.Size(641, 126)
        Me.fmeCalculationDetails.TabIndex = 2
        Me.fmeCalculationDetails.TabStop = False
        Me.fmeCalculationDetails.Text = "Grundfähigkeitsversicherung"
        '
        'lblCalculationBasis
        '
        Me.lblCalculationBasis.Location = New System.Drawing.Point(6, 17)
        Me.lblCalculationBasis.Name = "lblCalculationBasis"
        Me.lblCalculationBasis.Size = New System.Drawing.Size(150, 17)
        Me.lblCalculationBasis.TabIndex = 0
        Me.lblCalculationBasis.Tag = "6612"
        Me.lblCalculationBasis.Text = "Berechnungsgrundlage:"
        Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculationBasis
        '
        Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationBasis.Location = New System.Drawing.Point(162, 14)
        Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
        Me.cmbCalculationBasis.Size = New System.Drawing.Size(160, 21)
        Me.cmbCalculationBasis.TabIndex = 1
        Me.cmbCalculationBasis.Tag = "104"
        '
        'lblCalculationBasisAmount
        '
        Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(330, 17)
        Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
        Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(170, 17)
        Me.lblCalculationBasisAmount.TabIndex = 2
        Me.lblCalculationBasisAmount.Text = "Betrag:"
        Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCalculationBasisAmount
        '
        Me.txtCalculationBasisAmount.Location = New System.Drawing.Point(506, 14)
        Me.txtCalculationBasisAmount.MaxLength = 10
        Me.txtCalculationBasisAmount.Name = "txtCalculationBasisAmount"
        Me.txtCalculationBasisAmount.Size = New System.Drawing.Size(108, 20)
        Me.txtCalculationBasisAmount.TabIndex = 3
        Me.txtCalculationBasisAmount.Tag = "137"
        Me.txtCalculationBasisAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPremiumFrequency
        '
        Me.lblPremiumFrequency.Location = New System.Drawing.Point(6, 44)
        Me.lblPremiumFrequency.Name = "lblPremiumFrequency"
        Me.lblPremiumFrequency.Size = New System.Drawing.Size(150, 17)
        Me.lblPremiumFrequency.TabIndex = 4
        Me.lblPremiumFrequency.Tag = "6606"
        Me.lblPremiumFrequency.Text = "Zahlungsweise:"
        Me.lblPremiumFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPremiumFrequency
        '
        Me.cmbPremiumFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPremiumFrequency.Location = New System.Drawing.Point(162, 41)
        Me.cmbPremiumFrequency.Name = "cmbPremiumFrequency"
        Me.cmbPremiumFrequency.Size = New System.Drawing.Size(160, 21)
        Me.cmbPremiumFrequency.TabIndex = 5
        Me.cmbPremiumFrequency.Tag = "138"
        '
        'lblRetirementAge
        '
        Me.lblRetirementAge.Location = New System.Drawing.Point(330, 44)
        Me.lblRetirementAge.Name = "lblRetirementAge"
        Me.lblRetirementAge.Size = New System.Drawing.Size(170, 17)
        Me.lblRetirementAge.TabIndex = 6
        Me.lblRetirementAge.Text = "Versicherungsdauer bis Alter:"
        Me.lblRetirementAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRetirementAge
        '
        Me.cmbRetirementAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRetirementAge.Location = New System.Drawing.Point(506, 41)
        Me.cmbRetirementAge.Name = "cmbRetirementAge"
        Me.cmbRetirementAge.Size = New System.Drawing.Size(75, 21)
        Me.cmbRetirementAge.TabIndex = 7
        Me.cmbRetirementAge.Tag = "104"
        '
        'lblDeferredPeriod
        '
        Me.lblDeferredPeriod.Location = New System.Drawing.Point(6, 71)
        Me.lblDeferredPeriod.Name = "lblDeferredPeriod"
        Me.lblDeferredPeriod.Size = New System.Drawing.Size(150, 17)
        Me.lblDeferredPeriod.TabIndex = 8
        Me.lblDeferredPeriod.Text = "Karenzzeit:"
        Me.lblDeferredPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBUDeferredPeriod
        '
        Me.cmbBUDeferredPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBUDeferredPeriod.Location = New System.Drawing.Point(162, 68)
        Me.cmbBUDeferredPeriod.Name = "cmbBUDeferredPeriod"
        Me.cmbBUDeferredPeriod.Size = New System.Drawing.Size(100, 21)
        Me.cmbBUDeferredPeriod.TabIndex = 9
        Me.cmbBUDeferredPeriod.Tag = "104"
        '
        'lblPostClaimEscalation
        '
        Me.lblPostClaimEscalation.Location = New System.Drawing.Point(330, 71)
        Me.lblPostClaimEscalation.Name = "lblPostClaimEscalation"
        Me.lblPostClaimEscalation.Size = New System.Drawing.Size(170, 17)
        Me.lblPostClaimEscalation.TabIndex = 10
        Me.lblPostClaimEscalation.Text = "Erhöhung im Leistungsfall:"
        Me.lblPostClaimEscalation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPostClaimEscalation
        '
        Me.cmbPostClaimEscalation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPostClaimEscalation.Location = New System.Drawing.Point(506, 68)
        Me.cmbPostClaimEscalation.Name = "cmbPostClaimEscalation"
        Me.cmbPostClaimEscalation.Size = New System.Drawing.Size(75, 21)
        Me.cmbPostClaimEscalation.TabIndex = 11
        Me.cmbPostClaimEscalation.Tag = "104"
        '
        'cmdPostClaimEscalationInfo
        '
        Me.cmdPostClaimEscalationInfo.Location = New System.Drawing.Point(587, 64)
        Me.cmdPostClaimEscalationInfo.Name = "cmdPostClaimEscalationInfo"
        Me.cmdPostClaimEscalationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdPostClaimEscalationInfo.TabIndex = 12
        Me.cmdPostClaimEscalationInfo.Text = "?"
        '
        'lblPreClaimIndexation
        '
        Me.lblPreClaimIndexation.Location = New System.Drawing.Point(6, 98)
        Me.lblPreClaimIndexation.Name = "lblPreClaimIndexation"
        Me.lblPreClaimIndexation.Size = New System.Drawing.Size(150, 17)
        Me.lblPreClaimIndexation.TabIndex = 13
        Me.lblPreClaimIndexation.Text = "Erhöhung vor Leistungsfall:"
        Me.lblPreClaimIndexation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPreClaimIndexation
        '
        Me.cmbPreClaimIndexation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreClaimIndexation.Location = New System.Drawing.Point(162, 95)
        Me.cmbPreClaimIndexation.Name = "cmbPreClaimIndexation"
        Me.cmbPreClaimIndexation.Size = New System.Drawing.Size(100, 21)
        Me.cmbPreClaimIndexation.TabIndex = 14
        Me.cmbPreClaimIndexation.Tag = "104"
        '
        'cmdPreClaimIndexationInfo
        '
        Me.cmdPreClaimIndexationInfo.Location = New System.Drawing.Point(268, 91)
        Me.cmdPreClaimIndexationInfo.Name = "cmdPreClaimIndexationInfo"
        Me.cmdPreClaimIndexationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdPreClaimIndexationInfo.TabIndex = 15
        Me.cmdPreClaimIndexationInfo.Text = "?"
        '
        'lblLifeLongCover
        '
        Me.lblLifeLongCover.Location = New System.Drawing.Point(330, 98)
        Me.lblLifeLongCover.Name = "lblLifeLongCover"
        Me.lblLifeLongCover.Size = New System.Drawing.Size(170, 17)
        Me.lblLifeLongCover.TabIndex = 16
        Me.lblLifeLongCover.Text = "Lebenslange Leistung:"
        Me.lblLifeLongCover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLifeLongCover
        '
        Me.chkLifeLongCover.Location = New System.Drawing.Point(506, 98)
        Me.chkLifeLongCover.Name = "chkLifeLongCover"
        Me.chkLifeLongCover.Size = New System.Drawing.Size(15, 17)
        Me.chkLifeLongCover.TabIndex = 17
        Me.chkLifeLongCover.Tag = "14125"
        Me.chkLifeLongCover.Text = ""
        '
        'fmeExtraOptions
        '
        Me.fmeExtraOptions.Controls.Add(Me.lblCI)
        Me.fmeExtraOptions.Controls.Add(Me.cmbCI)
        Me.fmeExtraOptions.Controls.Add(Me.lblLTC)
        Me.fmeExtraOptions.Controls.Add(Me.cmbLTC)
        Me.fmeExtraOptions.Location = New System.Drawing.Point(7, 314)
        Me.fmeExtraOptions.Name = "fmeExtraOptions"
        Me.fmeExtraOptions.Size = New System.Drawing.Size(641, 46)
        Me.fmeExtraOptions.TabIndex = 3
        Me.fmeExtraOptions.TabStop = False
        Me.fmeExtraOptions.Text = "Zusatzoptionen"
        '
        'lblCI
        '
        Me.lblCI.Location = New System.Drawing.Point(6, 19)
        Me.lblCI.Name = "lblCI"
        Me.lblCI.Size = New System.Drawing.Size(150, 17)
        Me.lblCI.TabIndex = 0
        Me.lblCI.Text = "Schwere Krankheiten:"
        Me.lblCI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCI
        '
        Me.cmbCI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCI.Location = New System.Drawing.Point(162, 16)
        Me.cmbCI.Name = "cmbCI"
        Me.cmbCI.Size = New System.Drawing.Size(75, 21)
        Me.cmbCI.TabIndex = 1
        '
        'lblLTC
        '
        Me.lblLTC.Location = New System.Drawing.Point(330, 19)
        Me.lblLTC.Name = "lblLTC"
        Me.lblLTC.Size = New System.Drawing.Size(170, 17)
        Me.lblLTC.TabIndex = 2
        Me.lblLTC.Text = "Pflegerente:"
        Me.lblLTC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLTC
        '
        Me.cmbLTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLTC.Location = New System.Drawing.Point(506, 16)
        Me.cmbLTC.Name = "cmbLTC"
        Me.cmbLTC.Size = New System.Drawing.Size(75, 21)
        Me.cmbLTC.TabIndex = 3
        '
        'fmeResults
        '
        Me.fmeResults.Controls.Add(Me.lblMonthlyBenefit)
        Me.fmeResults.Controls.Add(Me.lblMonthlyBenefitValue)
        Me.fmeResults.Controls.Add(Me.lblPremium)
        Me.fmeResults.Controls.Add(Me.lblPremiumValue)
        Me.fmeResults.Controls.Add(Me.lblCIBenefit)
        Me.fmeResults.Controls.Add(Me.lblCIBenefitValue)
        Me.fmeResults.Controls.Add(Me.lblLTCBenefit)
        Me.fmeResults.Controls.Add(Me.lblLTCBenefitValue)
        Me.fmeResults.Location = New System.Drawing.Point(7, 364)
        Me.fmeResults.Name = "fmeResults"
        Me.fmeResults.Size = New System.Drawing.Size(641, 66)
        Me.fmeResults.TabIndex = 4
        Me.fmeResults.TabStop = False
        Me.fmeResults.Tag = "6624"
        Me.fmeResults.Text = "Ergebnis"
        Me.fmeResults.Visible = False
        '
        'lblMonthlyBenefit
        '
        Me.lblMonthlyBenefit.Location = New System.Drawing.Point(6, 17)
        Me.lblMonthlyBenefit.Name = "lblMonthlyBenefit"
        Me.lblMonthlyBenefit.Size = New System.Drawing.Size(150, 17)
        Me.lblMonthlyBenefit.TabIndex = 0
        Me.lblMonthlyBenefit.Text = "Monatliche Leistung:"
        Me.lblMonthlyBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefitValue
        '
        Me.lblMonthlyBenefitValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitValue.Location = New System.Drawing.Point(162, 15)
        Me.lblMonthlyBenefitValue.Name = "lblMonthlyBenefitValue"
        Me.lblMonthlyBenefitValue.Size = New System.Drawing.Size(108, 17)
        Me.lblMonthlyBenefitValue.TabIndex = 1
        Me.lblMonthlyBenefitValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremium
        '
        Me.lblPremium.Location = New System.Drawing.Point(330, 17)
        Me.lblPremium.Name = "lblPremium"
        Me.lblPremium.Size = New System.Drawing.Size(170, 17)
        Me.lblPremium.TabIndex = 2
        Me.lblPremium.Text = "Beitrag:"
        Me.lblPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumValue
        '
        Me.lblPremiumValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumValue.Location = New System.Drawing.Point(506, 15)
        Me.lblPremiumValue.Name = "lblPremiumValue"
        Me.lblPremiumValue.Size = New System.Drawing.Size(108, 17)
        Me.lblPremiumValue.TabIndex = 3
        Me.lblPremiumValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCIBenefit
        '
        Me.lblCIBenefit.Location = New System.Drawing.Point(6, 42)
        Me.lblCIBenefit.Name = "lblCIBenefit"
        Me.lblCIBenefit.Size = New System.Drawing.Size(150, 17)
        Me.lblCIBenefit.TabIndex = 4
        Me.lblCIBenefit.Text = "Leistung Schwere Krankheiten:"
        Me.lblCIBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCIBenefitValue
        '
        Me.lblCIBenefitValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCIBenefitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCIBenefitValue.Location = New System.Drawing.Point(162, 40)
        Me.lblCIBenefitValue.Name = "lblCIBenefitValue"
        Me.lblCIBenefitValue.Size = New System.Drawing.Size(108, 17)
        Me.lblCIBenefitValue.TabIndex = 5
        Me.lblCIBenefitValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTCBenefit
        '
        Me.lblLTCBenefit.Location = New System.Drawing.Point(330, 42)
        Me.lblLTCBenefit.Name = "lblLTCBenefit"
        Me.lblLTCBenefit.Size = New System.Drawing.Size(170, 17)
        Me.lblLTCBenefit.TabIndex = 6
        Me.lblLTCBenefit.Text = "Monatliche Pflegerente:"
        Me.lblLTCBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTCBenefitValue
        '
        Me.lblLTCBenefitValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLTCBenefitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLTCBenefitValue.Location = New System.Drawing.Point(506, 40)
        Me.lblLTCBenefitValue.Name = "lblLTCBenefitValue"
        Me.lblLTCBenefitValue.Size = New System.Drawing.Size(108, 17)
        Me.lblLTCBenefitValue.TabIndex = 7
        Me.lblLTCBenefitValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Location = New System.Drawing.Point(7, 432)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(641, 40)
        Me.GrpCobe.TabIndex = 5
        Me.GrpCobe.TabStop = False
        Me.GrpCobe.Text = ""
        Me.GrpCobe.Visible = False
        '
        'lblCobeName
        '
        Me.lblCobeName.AutoSize = True
        Me.lblCobeName.Location = New System.Drawing.Point(27, 16)
        Me.lblCobeName.Name = "lblCobeName"
        Me.lblCobeName.Size = New System.Drawing.Size(35, 13)
        Me.lblCobeName.TabIndex = 0
        Me.lblCobeName.Text = "Cobe:"
        '
        'lblCobe
        '
        Me.lblCobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCobe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCobe.Location = New System.Drawing.Point(88, 14)
        Me.lblCobe.Name = "lblCobe"
        Me.lblCobe.Size = New System.Drawing.Size(306, 17)
        Me.lblCobe.TabIndex = 1
        Me.lblCobe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbpLoadings
        '
        Me.tbpLoadings.Controls.Add(Me.fmeLoadings)
        Me.tbpLoadings.Location = New System.Drawing.Point(4, 22)
        Me.tbpLoadings.Name = "tbpLoadings"
        Me.tbpLoadings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpLoadings.Size = New System.Drawing.Size(658, 477)
        Me.tbpLoadings.TabIndex = 1
        Me.tbpLoadings.Text = "Risikozuschläge"
        Me.tbpLoadings.UseVisualStyleBackColor = True
        '
        'fmeLoadings
        '
        Me.fmeLoadings.Controls.Add(Me.lblPercentAddition)
        Me.fmeLoadings.Controls.Add(Me.lblPerMilleAddition)
        Me.fmeLoadings.Controls.Add(Me.lblPerMilleDuration)
        Me.fmeLoadings.Controls.Add(Me.lblGFRating)
        Me.fmeLoadings.Controls.Add(Me.txtGFPercentage)
        Me.fmeLoadings.Controls.Add(Me.lblCIRating)
        Me.fmeLoadings.Controls.Add(Me.txtCIPercentAdd)
        Me.fmeLoadings.Controls.Add(Me.txtCIPerMilleAdd)
        Me.fmeLoadings.Controls.Add(Me.txtCIPerMilleDur)
        Me.fmeLoadings.Controls.Add(Me.lblLTCRating)
        Me.fmeLoadings.Controls.Add(Me.txtLTCPercentAdd)
        Me.fmeLoadings.Controls.Add(Me.txtLTCPerMilleAdd)
        Me.fmeLoadings.Controls.Add(Me.txtLTCPerMilleDur)
        Me.fmeLoadings.Controls.Add(Me.lblUserMessageLoadings)
        Me.fmeLoadings.Location = New System.Drawing.Point(6, 6)
        Me.fmeLoadings.Name = "fmeLoadings"
        Me.fmeLoadings.Size = New System.Drawing.Size(641, 180)
        Me.fmeLoadings.TabIndex = 0
        Me.fmeLoadings.TabStop = False
        Me.fmeLoadings.Tag = "15615"
        Me.fmeLoadings.Text = "Risikozuschläge"
        '
        'lblPercentAddition
        '
        Me.lblPercentAddition.Location = New System.Drawing.Point(250, 18)
        Me.lblPercentAddition.Name = "lblPercentAddition"
        Me.lblPercentAddition.Size = New System.Drawing.Size(90, 17)
        Me.lblPercentAddition.TabIndex = 0
        Me.lblPercentAddition.Text = "Prozent"
        Me.lblPercentAddition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPerMilleAddition
        '
        Me.lblPerMilleAddition.Location = New System.Drawing.Point(350, 18)
        Me.lblPerMilleAddition.Name = "lblPerMilleAddition"
        Me.lblPerMilleAddition.Size = New System.Drawing.Size(90, 17)
        Me.lblPerMilleAddition.TabIndex = 1
        Me.lblPerMilleAddition.Text = "Promille"
        Me.lblPerMilleAddition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPerMilleDuration
        '
        Me.lblPerMilleDuration.Location = New System.Drawing.Point(450, 18)
        Me.lblPerMilleDuration.Name = "lblPerMilleDuration"
        Me.lblPerMilleDuration.Size = New System.Drawing.Size(90, 17)
        Me.lblPerMilleDuration.TabIndex = 2
        Me.lblPerMilleDuration.Text = "Jahre"
        Me.lblPerMilleDuration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGFRating
        '
        Me.lblGFRating.Location = New System.Drawing.Point(6, 43)
        Me.lblGFRating.Name = "lblGFRating"
        Me.lblGFRating.Size = New System.Drawing.Size(235, 17)
        Me.lblGFRating.TabIndex = 3
        Me.lblGFRating.Text = "Grundfähigkeitsrente:"
        Me.lblGFRating.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGFPercentage
        '
        Me.txtGFPercentage.Location = New System.Drawing.Point(270, 40)
        Me.txtGFPercentage.MaxLength = 3
        Me.txtGFPercentage.Name = "txtGFPercentage"
        Me.txtGFPercentage.Size = New System.Drawing.Size(50, 20)
        Me.txtGFPercentage.TabIndex = 4
        Me.txtGFPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCIRating
        '
        Me.lblCIRating.Location = New System.Drawing.Point(6, 70)
        Me.lblCIRating.Name = "lblCIRating"
        Me.lblCIRating.Size = New System.Drawing.Size(235, 17)
        Me.lblCIRating.TabIndex = 5
        Me.lblCIRating.Text = "Schwere Krankheiten:"
        Me.lblCIRating.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCIPercentAdd
        '
        Me.txtCIPercentAdd.Location = New System.Drawing.Point(270, 67)
        Me.txtCIPercentAdd.MaxLength = 3
        Me.txtCIPercentAdd.Name = "txtCIPercentAdd"
        Me.txtCIPercentAdd.Size = New System.Drawing.Size(50, 20)
        Me.txtCIPercentAdd.TabIndex = 6
        Me.txtCIPercentAdd.Tag = "15658"
        Me.txtCIPercentAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCIPerMilleAdd
        '
        Me.txtCIPerMilleAdd.Location = New System.Drawing.Point(370, 67)
        Me.txtCIPerMilleAdd.MaxLength = 2
        Me.txtCIPerMilleAdd.Name = "txtCIPerMilleAdd"
        Me.txtCIPerMilleAdd.Size = New System.Drawing.Size(50, 20)
        Me.txtCIPerMilleAdd.TabIndex = 7
        Me.txtCIPerMilleAdd.Tag = "15658"
        Me.txtCIPerMilleAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCIPerMilleDur
        '
        Me.txtCIPerMilleDur.Location = New System.Drawing.Point(470, 67)
        Me.txtCIPerMilleDur.MaxLength = 2
        Me.txtCIPerMilleDur.Name = "txtCIPerMilleDur"
        Me.txtCIPerMilleDur.Size = New System.Drawing.Size(50, 20)
        Me.txtCIPerMilleDur.TabIndex = 8
        Me.txtCIPerMilleDur.Tag = "15658"
        Me.txtCIPerMilleDur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLTCRating
        '
        Me.lblLTCRating.Location = New System.Drawing.Point(6, 97)
        Me.lblLTCRating.Name = "lblLTCRating"
        Me.lblLTCRating.Size = New System.Drawing.Size(235, 17)
        Me.lblLTCRating.TabIndex = 9
        Me.lblLTCRating.Text = "Pflegerente:"
        Me.lblLTCRating.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLTCPercentAdd
        '
        Me.txtLTCPercentAdd.Location = New System.Drawing.Point(270, 94)
        Me.txtLTCPercentAdd.MaxLength = 3
        Me.txtLTCPercentAdd.Name = "txtLTCPercentAdd"
        Me.txtLTCPercentAdd.Size = New System.Drawing.Size(50, 20)
        Me.txtLTCPercentAdd.TabIndex = 10
        Me.txtLTCPercentAdd.Tag = "15658"
        Me.txtLTCPercentAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLTCPerMilleAdd
        '
        Me.txtLTCPerMilleAdd.Location = New System.Drawing.Point(370, 94)
        Me.txtLTCPerMilleAdd.MaxLength = 2
        Me.txtLTCPerMilleAdd.Name = "txtLTCPerMilleAdd"
        Me.txtLTCPerMilleAdd.Size = New System.Drawing.Size(50, 20)
        Me.txtLTCPerMilleAdd.TabIndex = 11
        Me.txtLTCPerMilleAdd.Tag = "15658"
        Me.txtLTCPerMilleAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLTCPerMilleDur
        '
        Me.txtLTCPerMilleDur.Location = New System.Drawing.Point(470, 94)
        Me.txtLTCPerMilleDur.MaxLength = 2
        Me.txtLTCPerMilleDur.Name = "txtLTCPerMilleDur"
        Me.txtLTCPerMilleDur.Size = New System.Drawing.Size(50, 20)
        Me.txtLTCPerMilleDur.TabIndex = 12
        Me.txtLTCPerMilleDur.Tag = "15658"
        Me.txtLTCPerMilleDur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUserMessageLoadings
        '
        Me.lblUserMessageLoadings.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserMessageLoadings.Location = New System.Drawing.Point(6, 135)
        Me.lblUserMessageLoadings.Name = "lblUserMessageLoadings"
        Me.lblUserMessageLoadings.Size = New System.Drawing.Size(629, 20)
        Me.lblUserMessageLoadings.TabIndex = 13
        Me.lblUserMessageLoadings.Text = "Bitte Maus benutzen, um ein Feld zu aktivieren."
        Me.lblUserMessageLoadings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpLoadingsResults
        '
        Me.tbpLoadingsResults.Controls.Add(Me.fmeGFVResult)
        Me.tbpLoadingsResults.Controls.Add(Me.fmeGFVRatedResult1)
        Me.tbpLoadingsResults.Controls.Add(Me.fmeGFVRatedResult2)
        Me.tbpLoadingsResults.Location = New System.Drawing.Point(4, 22)
        Me.tbpLoadingsResults.Name = "tbpLoadingsResults"
        Me.tbpLoadingsResults.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpLoadingsResults.Size = New System.Drawing.Size(658, 477)
        Me.tbpLoadingsResults.TabIndex = 2
        Me.tbpLoadingsResults.Text = "Ergebnis Risikozuschläge"
        Me.tbpLoadingsResults.UseVisualStyleBackColor = True
        '
        'fmeGFVResult
        '
        Me.fmeGFVResult.Controls.Add(Me.lblMonthlyBenefitStandard)
        Me.fmeGFVResult.Controls.Add(Me.lblMonthlyBenefitStandardValue)
        Me.fmeGFVResult.Controls.Add(Me.lblPremiumStandard)
        Me.fmeGFVResult.Controls.Add(Me.lblPremiumStandardValue)
        Me.fmeGFVResult.Location = New System.Drawing.Point(7, 8)
        Me.fmeGFVResult.Name = "fmeGFVResult"
        Me.fmeGFVResult.Size = New System.Drawing.Size(641, 42)
        Me.fmeGFVResult.TabIndex = 0
        Me.fmeGFVResult.TabStop = False
        Me.fmeGFVResult.Text = "Ergebnis ohne Risikozuschläge"
        '
        'lblMonthlyBenefitStandard
        '
        Me.lblMonthlyBenefitStandard.Location = New System.Drawing.Point(6, 16)
        Me.lblMonthlyBenefitStandard.Name = "lblMonthlyBenefitStandard"
        Me.lblMonthlyBenefitStandard.Size = New System.Drawing.Size(150, 17)
        Me.lblMonthlyBenefitStandard.TabIndex = 0
        Me.lblMonthlyBenefitStandard.Text = "Monatliche Leistung:"
        Me.lblMonthlyBenefitStandard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefitStandardValue
        '
        Me.lblMonthlyBenefitStandardValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitStandardValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitStandardValue.Location = New System.Drawing.Point(162, 14)
        Me.lblMonthlyBenefitStandardValue.Name = "lblMonthlyBenefitStandardValue"
        Me.lblMonthlyBenefitStandardValue.Size = New System.Drawing.Size(108, 17)
        Me.lblMonthlyBenefitStandardValue.TabIndex = 1
        Me.lblMonthlyBenefitStandardValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumStandard
        '
        Me.lblPremiumStandard.Location = New System.Drawing.Point(330, 16)
        Me.lblPremiumStandard.Name = "lblPremiumStandard"
        Me.lblPremiumStandard.Size = New System.Drawing.Size(170, 17)
        Me.lblPremiumStandard.TabIndex = 2
        Me.lblPremiumStandard.Text = "Beitrag:"
        Me.lblPremiumStandard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumStandardValue
        '
        Me.lblPremiumStandardValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumStandardValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumStandardValue.Location = New System.Drawing.Point(506, 14)
        Me.lblPremiumStandardValue.Name = "lblPremiumStandardValue"
        Me.lblPremiumStandardValue.Size = New System.Drawing.Size(108, 17)
        Me.lblPremiumStandardValue.TabIndex = 3
        Me.lblPremiumStandardValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeGFVRatedResult1
        '
        Me.fmeGFVRatedResult1.Controls.Add(Me.lblMonthlyBenefitRated1)
        Me.fmeGFVRatedResult1.Controls.Add(Me.lblMonthlyBenefitRated1Value)
        Me.fmeGFVRatedResult1.Controls.Add(Me.lblPremiumRated1)
        Me.fmeGFVRatedResult1.Controls.Add(Me.lblPremiumRated1Value)
        Me.fmeGFVRatedResult1.Location = New System.Drawing.Point(7, 58)
        Me.fmeGFVRatedResult1.Name = "fmeGFVRatedResult1"
        Me.fmeGFVRatedResult1.Size = New System.Drawing.Size(641, 42)
        Me.fmeGFVRatedResult1.TabIndex = 1
        Me.fmeGFVRatedResult1.TabStop = False
        Me.fmeGFVRatedResult1.Text = "Ergebnis 1: Erhöhter Beitrag, gleiche Leistung"
        '
        'lblMonthlyBenefitRated1
        '
        Me.lblMonthlyBenefitRated1.Location = New System.Drawing.Point(6, 16)
        Me.lblMonthlyBenefitRated1.Name = "lblMonthlyBenefitRated1"
        Me.lblMonthlyBenefitRated1.Size = New System.Drawing.Size(150, 17)
        Me.lblMonthlyBenefitRated1.TabIndex = 0
        Me.lblMonthlyBenefitRated1.Text = "Monatliche Leistung:"
        Me.lblMonthlyBenefitRated1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefitRated1Value
        '
        Me.lblMonthlyBenefitRated1Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitRated1Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitRated1Value.Location = New System.Drawing.Point(162, 14)
        Me.lblMonthlyBenefitRated1Value.Name = "lblMonthlyBenefitRated1Value"
        Me.lblMonthlyBenefitRated1Value.Size = New System.Drawing.Size(108, 17)
        Me.lblMonthlyBenefitRated1Value.TabIndex = 1
        Me.lblMonthlyBenefitRated1Value.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumRated1
        '
        Me.lblPremiumRated1.Location = New System.Drawing.Point(330, 16)
        Me.lblPremiumRated1.Name = "lblPremiumRated1"
        Me.lblPremiumRated1.Size = New System.Drawing.Size(170, 17)
        Me.lblPremiumRated1.TabIndex = 2
        Me.lblPremiumRated1.Text = "Beitrag:"
        Me.lblPremiumRated1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumRated1Value
        '
        Me.lblPremiumRated1Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumRated1Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumRated1Value.Location = New System.Drawing.Point(506, 14)
        Me.lblPremiumRated1Value.Name = "lblPremiumRated1Value"
        Me.lblPremiumRated1Value.Size = New System.Drawing.Size(108, 17)
        Me.lblPremiumRated1Value.TabIndex = 3
        Me.lblPremiumRated1Value.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeGFVRatedResult2
        '
        Me.fmeGFVRatedResult2.Controls.Add(Me.lblMonthlyBenefitRated2)
        Me.fmeGFVRatedResult2.Controls.Add(Me.lblMonthlyBenefitRated2Value)
        Me.fmeGFVRatedResult2.Controls.Add(Me.lblPremiumRated2)
        Me.fmeGFVRatedResult2.Controls.Add(Me.lblPremiumRated2Value)
        Me.fmeGFVRatedResult2.Location = New System.Drawing.Point(7, 108)
        Me.fmeGFVRatedResult2.Name = "fmeGFVRatedResult2"
        Me.fmeGFVRatedResult2.Size = New System.Drawing.Size(641, 42)
        Me.fmeGFVRatedResult2.TabIndex = 2
        Me.fmeGFVRatedResult2.TabStop = False
        Me.fmeGFVRatedResult2.Text = "Ergebnis 2: Gleicher Beitrag, reduzierte Leistung"
        '
        'lblMonthlyBenefitRated2
        '
        Me.lblMonthlyBenefitRated2.Location = New System.Drawing.Point(6, 16)
        Me.lblMonthlyBenefitRated2.Name = "lblMonthlyBenefitRated2"
        Me.lblMonthlyBenefitRated2.Size = New System.Drawing.Size(150, 17)
        Me.lblMonthlyBenefitRated2.TabIndex = 0
        Me.lblMonthlyBenefitRated2.Text = "Monatliche Leistung:"
        Me.lblMonthlyBenefitRated2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefitRated2Value
        '
        Me.lblMonthlyBenefitRated2Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitRated2Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitRated2Value.Location = New System.Drawing.Point(162, 14)
        Me.lblMonthlyBenefitRated2Value.Name = "lblMonthlyBenefitRated2Value"
        Me.lblMonthlyBenefitRated2Value.Size = New System.Drawing.Size(108, 17)
        Me.lblMonthlyBenefitRated2Value.TabIndex = 1
        Me.lblMonthlyBenefitRated2Value.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumRated2
        '
        Me.lblPremiumRated2.Location = New System.Drawing.Point(330, 16)
        Me.lblPremiumRated2.Name = "lblPremiumRated2"
        Me.lblPremiumRated2.Size = New System.Drawing.Size(170, 17)
        Me.lblPremiumRated2.TabIndex = 2
        Me.lblPremiumRated2.Text = "Beitrag:"
        Me.lblPremiumRated2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumRated2Value
        '
        Me.lblPremiumRated2Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumRated2Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumRated2Value.Location = New System.Drawing.Point(506, 14)
        Me.lblPremiumRated2Value.Name = "lblPremiumRated2Value"
        Me.lblPremiumRated2Value.Size = New System.Drawing.Size(108, 17)
        Me.lblPremiumRated2Value.TabIndex = 3
        Me.lblPremiumRated2Value.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmGFV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 520)
        Me.Controls.Add(Me.tabGFV)
        Me.Name = "FrmGFV"
        Me.fmeGFVRatedResult2.ResumeLayout(False)
        Me.fmeGFVRatedResult1.ResumeLayout(False)
        Me.fmeGFVResult.ResumeLayout(False)
        Me.tbpLoadingsResults.ResumeLayout(False)
        Me.fmeLoadings.ResumeLayout(False)
        Me.fmeLoadings.PerformLayout()
        Me.tbpLoadings.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me.fmeResults.ResumeLayout(False)
        Me.fmeExtraOptions.ResumeLayout(False)
        Me.fmeCalculationDetails.ResumeLayout(False)
        Me.fmeCalculationDetails.PerformLayout()
        Me.fmeGeneralInformation.ResumeLayout(False)
        Me.fmeGeneralInformation.PerformLayout()
        Me.fmePersonalDetails.ResumeLayout(False)
        Me.fmePersonalDetails.PerformLayout()
        Me.tbpPersonalInformation.ResumeLayout(False)
        Me.tabGFV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabGFV As System.Windows.Forms.TabControl
    Friend WithEvents tbpPersonalInformation As System.Windows.Forms.TabPage
    Friend WithEvents fmePersonalDetails As System.Windows.Forms.GroupBox
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents dtDateOfBirth As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblAgeAtCommencement As System.Windows.Forms.Label
    Friend WithEvents lblAgeAtCommencementValue As System.Windows.Forms.Label
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents lblIsNonSmoker As System.Windows.Forms.Label
    Friend WithEvents chkIsNonSmoker As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNonSmoker As System.Windows.Forms.Button
    Friend WithEvents lblOccupation As System.Windows.Forms.Label
    Friend WithEvents cmbOccupation As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOccupationInfo As System.Windows.Forms.Button
    Friend WithEvents lblOccupationGroup As System.Windows.Forms.Label
    Friend WithEvents lblOccupationGroupValue As System.Windows.Forms.Label
    Friend WithEvents fmeGeneralInformation As System.Windows.Forms.GroupBox
    Friend WithEvents lblPolicyStartDate As System.Windows.Forms.Label
    Friend WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fmeCalculationDetails As System.Windows.Forms.GroupBox
    Friend WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Friend WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Friend WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Friend WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPremiumFrequency As System.Windows.Forms.Label
    Friend WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents lblRetirementAge As System.Windows.Forms.Label
    Friend WithEvents cmbRetirementAge As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeferredPeriod As System.Windows.Forms.Label
    Friend WithEvents cmbBUDeferredPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents lblPostClaimEscalation As System.Windows.Forms.Label
    Friend WithEvents cmbPostClaimEscalation As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPostClaimEscalationInfo As System.Windows.Forms.Button
    Friend WithEvents lblPreClaimIndexation As System.Windows.Forms.Label
    Friend WithEvents cmbPreClaimIndexation As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPreClaimIndexationInfo As System.Windows.Forms.Button
    Friend WithEvents lblLifeLongCover As System.Windows.Forms.Label
    Friend WithEvents chkLifeLongCover As System.Windows.Forms.CheckBox
    Friend WithEvents fmeExtraOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblCI As System.Windows.Forms.Label
    Friend WithEvents cmbCI As System.Windows.Forms.ComboBox
    Friend WithEvents lblLTC As System.Windows.Forms.Label
    Friend WithEvents cmbLTC As System.Windows.Forms.ComboBox
    Friend WithEvents fmeResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblMonthlyBenefit As System.Windows.Forms.Label
    Friend WithEvents lblMonthlyBenefitValue As System.Windows.Forms.Label
    Friend WithEvents lblPremium As System.Windows.Forms.Label
    Friend WithEvents lblPremiumValue As System.Windows.Forms.Label
    Friend WithEvents lblCIBenefit As System.Windows.Forms.Label
    Friend WithEvents lblCIBenefitValue As System.Windows.Forms.Label
    Friend WithEvents lblLTCBenefit As System.Windows.Forms.Label
    Friend WithEvents lblLTCBenefitValue As System.Windows.Forms.Label
    Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox
    Friend WithEvents lblCobeName As System.Windows.Forms.Label
    Friend WithEvents lblCobe As System.Windows.Forms.Label
    Friend WithEvents tbpLoadings As System.Windows.Forms.TabPage
    Friend WithEvents fmeLoadings As System.Windows.Forms.GroupBox
    Friend WithEvents lblPercentAddition As System.Windows.Forms.Label
    Friend WithEvents lblPerMilleAddition As System.Windows.Forms.Label
    Friend WithEvents lblPerMilleDuration As System.Windows.Forms.Label
    Friend WithEvents lblGFRating As System.Windows.Forms.Label
    Friend WithEvents txtGFPercentage As System.Windows.Forms.TextBox
    Friend WithEvents lblCIRating As System.Windows.Forms.Label
    Friend WithEvents txtCIPercentAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtCIPerMilleAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtCIPerMilleDur As System.Windows.Forms.TextBox
    Friend WithEvents lblLTCRating As System.Windows.Forms.Label
    Friend WithEvents txtLTCPercentAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtLTCPerMilleAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtLTCPerMilleDur As System.Windows.Forms.TextBox
    Friend WithEvents lblUserMessageLoadings As System.Windows.Forms.Label
    Friend WithEvents tbpLoadingsResults As System.Windows.Forms.TabPage
    Friend WithEvents fmeGFVResult As System.Windows.Forms.GroupBox
    Friend WithEvents lblMonthlyBenefitStandard As System.Windows.Forms.Label
    Friend WithEvents lblMonthlyBenefitStandardValue As System.Windows.Forms.Label
    Friend WithEvents lblPremiumStandard As System.Windows.Forms.Label
    Friend WithEvents lblPremiumStandardValue As System.Windows.Forms.Label
    Friend WithEvents fmeGFVRatedResult1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMonthlyBenefitRated1 As System.Windows.Forms.Label
    Friend WithEvents lblMonthlyBenefitRated1Value As System.Windows.Forms.Label
    Friend WithEvents lblPremiumRated1 As System.Windows.Forms.Label
    Friend WithEvents lblPremiumRated1Value As System.Windows.Forms.Label
    Friend WithEvents fmeGFVRatedResult2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMonthlyBenefitRated2 As System.Windows.Forms.Label
    Friend WithEvents lblMonthlyBenefitRated2Value As System.Windows.Forms.Label
    Friend WithEvents lblPremiumRated2 As System.Windows.Forms.Label
    Friend WithEvents lblPremiumRated2Value As System.Windows.Forms.Label
End Class
End Namespace
