Namespace Products.BUS
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBUS
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBUS))
        Me.tabBUS = New System.Windows.Forms.TabControl()
        Me.tbpPersonalInformation = New System.Windows.Forms.TabPage()
        Me.GrpCobe = New System.Windows.Forms.GroupBox()
        Me.lblCobeName = New System.Windows.Forms.Label()
        Me.lblCobe = New System.Windows.Forms.Label()
        Me.fmeResults = New System.Windows.Forms.GroupBox()
        Me.lblPremiumValue = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitValue = New System.Windows.Forms.Label()
        Me.lblPremium = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefit = New System.Windows.Forms.Label()
        Me.fmeCalculationDetails = New System.Windows.Forms.GroupBox()
        Me.cmdMaxAgeOfCoverInfo = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCoverageEndAge = New System.Windows.Forms.TextBox()
        Me.lblDeferredPeriodMonths = New System.Windows.Forms.Label()
        Me.cmbPreClaimIndexation = New System.Windows.Forms.ComboBox()
        Me.lblPreClaimIndexation = New System.Windows.Forms.Label()
        Me.cmbDeferredPeriod = New System.Windows.Forms.ComboBox()
        Me.lblDeferredPeriod = New System.Windows.Forms.Label()
        Me.cmbPostClaimEscalation = New System.Windows.Forms.ComboBox()
        Me.lblPostClaimEscalation = New System.Windows.Forms.Label()
        Me.cmbClaimEndAge = New System.Windows.Forms.ComboBox()
        Me.lblRetirementAge = New System.Windows.Forms.Label()
        Me.cmbPremiumFrequency = New System.Windows.Forms.ComboBox()
        Me.lblPremiumFrequency = New System.Windows.Forms.Label()
        Me.lblCalculationBasisAmount = New System.Windows.Forms.Label()
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox()
        Me.cmbCalculationBasis = New System.Windows.Forms.ComboBox()
        Me.lblCalculationBasis = New System.Windows.Forms.Label()
        Me.fmeGeneralInformation = New System.Windows.Forms.GroupBox()
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.lblPolicyStartDate = New System.Windows.Forms.Label()
        Me.fmePersonalDetails = New System.Windows.Forms.GroupBox()
        Me.fmeOccupation = New System.Windows.Forms.GroupBox()
        Me.lblOccupationClass = New System.Windows.Forms.Label()
        Me.Berufsklasse = New System.Windows.Forms.Label()
        Me.cmdEducationInfo = New System.Windows.Forms.Button()
        Me.cmdOccupationInfo = New System.Windows.Forms.Button()
        Me.cmbDeskWorkAllocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbEducation = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbOccupation = New System.Windows.Forms.ComboBox()
        Me.lblOccupation = New System.Windows.Forms.Label()
        Me.chkIsNonSmoker = New System.Windows.Forms.CheckBox()
        Me.lblAgeAtCommencementValue = New System.Windows.Forms.Label()
        Me.dtDateOfBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblIsNonSmoker = New System.Windows.Forms.Label()
        Me.lblAgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblDateofBirth = New System.Windows.Forms.Label()
        Me.tbpLoadings = New System.Windows.Forms.TabPage()
        Me.fmeLoadings = New System.Windows.Forms.GroupBox()
        Me.txtLoadingPerMille = New System.Windows.Forms.TextBox()
        Me.lblLoadingPerMille = New System.Windows.Forms.Label()
        Me.txtLoadingPercent = New System.Windows.Forms.TextBox()
        Me.lblLoadingPercent = New System.Windows.Forms.Label()
        Me.lblUserMessageLoadings = New System.Windows.Forms.Label()
        Me.tbpLoadingsResults = New System.Windows.Forms.TabPage()
        Me.fmeLoadingsResultsFixPremium = New System.Windows.Forms.GroupBox()
        Me.lblFixPremiumValue = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitFixPremiumValue = New System.Windows.Forms.Label()
        Me.lblFixPremium = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitFixPremium = New System.Windows.Forms.Label()
        Me.fmeLoadingsResultsFixBenefit = New System.Windows.Forms.GroupBox()
        Me.lblPremiumFixBenefitValue = New System.Windows.Forms.Label()
        Me.lblMonthlyFixBenefitValue = New System.Windows.Forms.Label()
        Me.lblPremiumFixBenefit = New System.Windows.Forms.Label()
        Me.lblMonthlyFixBenefit = New System.Windows.Forms.Label()
        Me.fmeLoadingsResultsStandard = New System.Windows.Forms.GroupBox()
        Me.lblPremiumStandardValue = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitStandardValue = New System.Windows.Forms.Label()
        Me.lblPremiumStandard = New System.Windows.Forms.Label()
        Me.lblMonthlyBenefitStandard = New System.Windows.Forms.Label()
        Me.tabBUS.SuspendLayout()
        Me.tbpPersonalInformation.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.fmeResults.SuspendLayout()
        Me.fmeCalculationDetails.SuspendLayout()
        Me.fmeGeneralInformation.SuspendLayout()
        Me.fmePersonalDetails.SuspendLayout()
        Me.fmeOccupation.SuspendLayout()
        Me.tbpLoadings.SuspendLayout()
        Me.fmeLoadings.SuspendLayout()
        Me.tbpLoadingsResults.SuspendLayout()
        Me.fmeLoadingsResultsFixPremium.SuspendLayout()
        Me.fmeLoadingsResultsFixBenefit.SuspendLayout()
        Me.fmeLoadingsResultsStandard.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabBUS
        '
        Me.tabBUS.Controls.Add(Me.tbpPersonalInformation)
        Me.tabBUS.Controls.Add(Me.tbpLoadings)
        Me.tabBUS.Controls.Add(Me.tbpLoadingsResults)
        Me.tabBUS.Location = New System.Drawing.Point(1, 1)
        Me.tabBUS.Name = "tabBUS"
        Me.tabBUS.SelectedIndex = 0
        Me.tabBUS.Size = New System.Drawing.Size(666, 503)
        Me.tabBUS.TabIndex = 0
        '
        'tbpPersonalInformation
        '
        Me.tbpPersonalInformation.BackColor = System.Drawing.SystemColors.Control
        Me.tbpPersonalInformation.Controls.Add(Me.GrpCobe)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeResults)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeCalculationDetails)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeGeneralInformation)
        Me.tbpPersonalInformation.Controls.Add(Me.fmePersonalDetails)
        Me.tbpPersonalInformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbpPersonalInformation.Location = New System.Drawing.Point(4, 22)
        Me.tbpPersonalInformation.Name = "tbpPersonalInformation"
        Me.tbpPersonalInformation.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPersonalInformation.Size = New System.Drawing.Size(658, 477)
        Me.tbpPersonalInformation.TabIndex = 0
        Me.tbpPersonalInformation.Text = "Persönliche Angaben"
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Location = New System.Drawing.Point(7, 392)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(641, 46)
        Me.GrpCobe.TabIndex = 10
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
        Me.lblCobe.Location = New System.Drawing.Point(88, 18)
        Me.lblCobe.Name = "lblCobe"
        Me.lblCobe.Size = New System.Drawing.Size(306, 17)
        Me.lblCobe.TabIndex = 4
        '
        'fmeResults
        '
        Me.fmeResults.BackColor = System.Drawing.SystemColors.Control
        Me.fmeResults.Controls.Add(Me.lblPremiumValue)
        Me.fmeResults.Controls.Add(Me.lblMonthlyBenefitValue)
        Me.fmeResults.Controls.Add(Me.lblPremium)
        Me.fmeResults.Controls.Add(Me.lblMonthlyBenefit)
        Me.fmeResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeResults.Location = New System.Drawing.Point(7, 347)
        Me.fmeResults.Name = "fmeResults"
        Me.fmeResults.Size = New System.Drawing.Size(641, 39)
        Me.fmeResults.TabIndex = 3
        Me.fmeResults.TabStop = False
        Me.fmeResults.Text = "Ergebnis"
        Me.fmeResults.Visible = False
        '
        'lblPremiumValue
        '
        Me.lblPremiumValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPremiumValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPremiumValue.Location = New System.Drawing.Point(512, 12)
        Me.lblPremiumValue.Name = "lblPremiumValue"
        Me.lblPremiumValue.Size = New System.Drawing.Size(108, 15)
        Me.lblPremiumValue.TabIndex = 3
        '
        'lblMonthlyBenefitValue
        '
        Me.lblMonthlyBenefitValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyBenefitValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyBenefitValue.Location = New System.Drawing.Point(166, 12)
        Me.lblMonthlyBenefitValue.Name = "lblMonthlyBenefitValue"
        Me.lblMonthlyBenefitValue.Size = New System.Drawing.Size(108, 17)
        Me.lblMonthlyBenefitValue.TabIndex = 1
        '
        'lblPremium
        '
        Me.lblPremium.Location = New System.Drawing.Point(364, 11)
        Me.lblPremium.Name = "lblPremium"
        Me.lblPremium.Size = New System.Drawing.Size(141, 17)
        Me.lblPremium.TabIndex = 2
        Me.lblPremium.Text = "Monatlicher Beitrag:"
        Me.lblPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefit
        '
        Me.lblMonthlyBenefit.Location = New System.Drawing.Point(40, 14)
        Me.lblMonthlyBenefit.Name = "lblMonthlyBenefit"
        Me.lblMonthlyBenefit.Size = New System.Drawing.Size(117, 13)
        Me.lblMonthlyBenefit.TabIndex = 0
        Me.lblMonthlyBenefit.Text = "Monatliche Leistung:"
        Me.lblMonthlyBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeCalculationDetails
        '
        Me.fmeCalculationDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCalculationDetails.Controls.Add(Me.cmdMaxAgeOfCoverInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.Label2)
        Me.fmeCalculationDetails.Controls.Add(Me.txtCoverageEndAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriodMonths)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbClaimEndAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblRetirementAge)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPremiumFrequency)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPremiumFrequency)
        Me.fmeCalculationDetails.Controls.Add(Me.lblCalculationBasisAmount)
        Me.fmeCalculationDetails.Controls.Add(Me.txtCalculationBasisAmount)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbCalculationBasis)
        Me.fmeCalculationDetails.Controls.Add(Me.lblCalculationBasis)
        Me.fmeCalculationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCalculationDetails.Location = New System.Drawing.Point(6, 217)
        Me.fmeCalculationDetails.Name = "fmeCalculationDetails"
        Me.fmeCalculationDetails.Size = New System.Drawing.Size(642, 124)
        Me.fmeCalculationDetails.TabIndex = 9
        Me.fmeCalculationDetails.TabStop = False
        Me.fmeCalculationDetails.Text = "Berufsunfähigkeitsschutz"
        '
        'cmdMaxAgeOfCoverInfo
        '
        Me.cmdMaxAgeOfCoverInfo.Image = CType(resources.GetObject("cmdMaxAgeOfCoverInfo.Image"), System.Drawing.Image)
        Me.cmdMaxAgeOfCoverInfo.Location = New System.Drawing.Point(594, 62)
        Me.cmdMaxAgeOfCoverInfo.Name = "cmdMaxAgeOfCoverInfo"
        Me.cmdMaxAgeOfCoverInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdMaxAgeOfCoverInfo.TabIndex = 15
        Me.cmdMaxAgeOfCoverInfo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.CausesValidation = False
        Me.Label2.Location = New System.Drawing.Point(318, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 29)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Versicherungsdauer bis Lebensjahr:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoverageEndAge
        '
        Me.txtCoverageEndAge.BackColor = System.Drawing.SystemColors.Control
        Me.txtCoverageEndAge.Enabled = False
        Me.txtCoverageEndAge.Location = New System.Drawing.Point(514, 65)
        Me.txtCoverageEndAge.Name = "txtCoverageEndAge"
        Me.txtCoverageEndAge.Size = New System.Drawing.Size(74, 20)
        Me.txtCoverageEndAge.TabIndex = 15
        '
        'lblDeferredPeriodMonths
        '
        Me.lblDeferredPeriodMonths.AutoSize = True
        Me.lblDeferredPeriodMonths.Location = New System.Drawing.Point(248, 70)
        Me.lblDeferredPeriodMonths.Name = "lblDeferredPeriodMonths"
        Me.lblDeferredPeriodMonths.Size = New System.Drawing.Size(43, 13)
        Me.lblDeferredPeriodMonths.TabIndex = 10
        Me.lblDeferredPeriodMonths.Text = "Monate"
        '
        'cmbPreClaimIndexation
        '
        Me.cmbPreClaimIndexation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreClaimIndexation.FormattingEnabled = True
        Me.cmbPreClaimIndexation.Location = New System.Drawing.Point(167, 93)
        Me.cmbPreClaimIndexation.Name = "cmbPreClaimIndexation"
        Me.cmbPreClaimIndexation.Size = New System.Drawing.Size(76, 21)
        Me.cmbPreClaimIndexation.TabIndex = 16
        '
        'lblPreClaimIndexation
        '
        Me.lblPreClaimIndexation.AutoSize = True
        Me.lblPreClaimIndexation.Location = New System.Drawing.Point(25, 97)
        Me.lblPreClaimIndexation.Name = "lblPreClaimIndexation"
        Me.lblPreClaimIndexation.Size = New System.Drawing.Size(135, 13)
        Me.lblPreClaimIndexation.TabIndex = 11
        Me.lblPreClaimIndexation.Text = "Erhöhung vor Leistungsfall:"
        Me.lblPreClaimIndexation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDeferredPeriod
        '
        Me.cmbDeferredPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeferredPeriod.FormattingEnabled = True
        Me.cmbDeferredPeriod.Location = New System.Drawing.Point(167, 66)
        Me.cmbDeferredPeriod.Name = "cmbDeferredPeriod"
        Me.cmbDeferredPeriod.Size = New System.Drawing.Size(76, 21)
        Me.cmbDeferredPeriod.TabIndex = 14
        '
        'lblDeferredPeriod
        '
        Me.lblDeferredPeriod.AutoSize = True
        Me.lblDeferredPeriod.Location = New System.Drawing.Point(101, 70)
        Me.lblDeferredPeriod.Name = "lblDeferredPeriod"
        Me.lblDeferredPeriod.Size = New System.Drawing.Size(59, 13)
        Me.lblDeferredPeriod.TabIndex = 8
        Me.lblDeferredPeriod.Text = "Karenzzeit:"
        Me.lblDeferredPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPostClaimEscalation
        '
        Me.cmbPostClaimEscalation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPostClaimEscalation.FormattingEnabled = True
        Me.cmbPostClaimEscalation.Location = New System.Drawing.Point(513, 92)
        Me.cmbPostClaimEscalation.Name = "cmbPostClaimEscalation"
        Me.cmbPostClaimEscalation.Size = New System.Drawing.Size(75, 21)
        Me.cmbPostClaimEscalation.TabIndex = 17
        '
        'lblPostClaimEscalation
        '
        Me.lblPostClaimEscalation.Location = New System.Drawing.Point(340, 95)
        Me.lblPostClaimEscalation.Name = "lblPostClaimEscalation"
        Me.lblPostClaimEscalation.Size = New System.Drawing.Size(167, 13)
        Me.lblPostClaimEscalation.TabIndex = 13
        Me.lblPostClaimEscalation.Text = "Erhöhung nach Leistungsfall:"
        Me.lblPostClaimEscalation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbClaimEndAge
        '
        Me.cmbClaimEndAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClaimEndAge.FormattingEnabled = True
        Me.cmbClaimEndAge.Location = New System.Drawing.Point(513, 38)
        Me.cmbClaimEndAge.Name = "cmbClaimEndAge"
        Me.cmbClaimEndAge.Size = New System.Drawing.Size(75, 21)
        Me.cmbClaimEndAge.TabIndex = 13
        '
        'lblRetirementAge
        '
        Me.lblRetirementAge.CausesValidation = False
        Me.lblRetirementAge.Location = New System.Drawing.Point(335, 35)
        Me.lblRetirementAge.Name = "lblRetirementAge"
        Me.lblRetirementAge.Size = New System.Drawing.Size(172, 29)
        Me.lblRetirementAge.TabIndex = 6
        Me.lblRetirementAge.Text = "Leistungsdauer bis Lebensjahr:"
        Me.lblRetirementAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPremiumFrequency
        '
        Me.cmbPremiumFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPremiumFrequency.FormattingEnabled = True
        Me.cmbPremiumFrequency.Location = New System.Drawing.Point(167, 39)
        Me.cmbPremiumFrequency.Name = "cmbPremiumFrequency"
        Me.cmbPremiumFrequency.Size = New System.Drawing.Size(167, 21)
        Me.cmbPremiumFrequency.TabIndex = 12
        '
        'lblPremiumFrequency
        '
        Me.lblPremiumFrequency.AutoSize = True
        Me.lblPremiumFrequency.Location = New System.Drawing.Point(79, 43)
        Me.lblPremiumFrequency.Name = "lblPremiumFrequency"
        Me.lblPremiumFrequency.Size = New System.Drawing.Size(81, 13)
        Me.lblPremiumFrequency.TabIndex = 4
        Me.lblPremiumFrequency.Text = "Zahlungsweise:"
        Me.lblPremiumFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalculationBasisAmount
        '
        Me.lblCalculationBasisAmount.AutoSize = True
        Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(466, 16)
        Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
        Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(41, 13)
        Me.lblCalculationBasisAmount.TabIndex = 2
        Me.lblCalculationBasisAmount.Text = "Betrag:"
        Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCalculationBasisAmount
        '
        Me.txtCalculationBasisAmount.Location = New System.Drawing.Point(513, 11)
        Me.txtCalculationBasisAmount.MaxLength = 8
        Me.txtCalculationBasisAmount.Name = "txtCalculationBasisAmount"
        Me.txtCalculationBasisAmount.Size = New System.Drawing.Size(108, 20)
        Me.txtCalculationBasisAmount.TabIndex = 11
        '
        'cmbCalculationBasis
        '
        Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationBasis.FormattingEnabled = True
        Me.cmbCalculationBasis.Location = New System.Drawing.Point(167, 12)
        Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
        Me.cmbCalculationBasis.Size = New System.Drawing.Size(167, 21)
        Me.cmbCalculationBasis.TabIndex = 10
        '
        'lblCalculationBasis
        '
        Me.lblCalculationBasis.AutoSize = True
        Me.lblCalculationBasis.Location = New System.Drawing.Point(40, 16)
        Me.lblCalculationBasis.Name = "lblCalculationBasis"
        Me.lblCalculationBasis.Size = New System.Drawing.Size(120, 13)
        Me.lblCalculationBasis.TabIndex = 0
        Me.lblCalculationBasis.Text = "Berechnungsgrundlage:"
        Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeGeneralInformation
        '
        Me.fmeGeneralInformation.BackColor = System.Drawing.SystemColors.Control
        Me.fmeGeneralInformation.Controls.Add(Me.dtPolicyStartDate)
        Me.fmeGeneralInformation.Controls.Add(Me.lblPolicyStartDate)
        Me.fmeGeneralInformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeGeneralInformation.Location = New System.Drawing.Point(6, 172)
        Me.fmeGeneralInformation.Name = "fmeGeneralInformation"
        Me.fmeGeneralInformation.Size = New System.Drawing.Size(642, 39)
        Me.fmeGeneralInformation.TabIndex = 8
        Me.fmeGeneralInformation.TabStop = False
        Me.fmeGeneralInformation.Text = "Allgemeine Angaben"
        '
        'dtPolicyStartDate
        '
        Me.dtPolicyStartDate.Culture = New System.Globalization.CultureInfo("en-IE")
        Me.dtPolicyStartDate.Location = New System.Drawing.Point(167, 13)
        Me.dtPolicyStartDate.Mask = "00-00-0000"
        Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
        Me.dtPolicyStartDate.Size = New System.Drawing.Size(63, 20)
        Me.dtPolicyStartDate.TabIndex = 8
        Me.dtPolicyStartDate.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.AutoSize = True
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(51, 16)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(109, 13)
        Me.lblPolicyStartDate.TabIndex = 0
        Me.lblPolicyStartDate.Text = "Versicherungsbeginn:"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmePersonalDetails
        '
        Me.fmePersonalDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmePersonalDetails.Controls.Add(Me.fmeOccupation)
        Me.fmePersonalDetails.Controls.Add(Me.chkIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeAtCommencementValue)
        Me.fmePersonalDetails.Controls.Add(Me.dtDateOfBirth)
        Me.fmePersonalDetails.Controls.Add(Me.lblIsNonSmoker)
        Me.fmePersonalDetails.Controls.Add(Me.lblAgeAtCommencement)
        Me.fmePersonalDetails.Controls.Add(Me.lblDateofBirth)
        Me.fmePersonalDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmePersonalDetails.Location = New System.Drawing.Point(7, 6)
        Me.fmePersonalDetails.Name = "fmePersonalDetails"
        Me.fmePersonalDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.fmePersonalDetails.Size = New System.Drawing.Size(641, 160)
        Me.fmePersonalDetails.TabIndex = 0
        Me.fmePersonalDetails.TabStop = False
        Me.fmePersonalDetails.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.fmePersonalDetails.Text = "Persönliche Angaben"
        '
        'fmeOccupation
        '
        Me.fmeOccupation.Controls.Add(Me.lblOccupationClass)
        Me.fmeOccupation.Controls.Add(Me.Berufsklasse)
        Me.fmeOccupation.Controls.Add(Me.cmdEducationInfo)
        Me.fmeOccupation.Controls.Add(Me.cmdOccupationInfo)
        Me.fmeOccupation.Controls.Add(Me.cmbDeskWorkAllocation)
        Me.fmeOccupation.Controls.Add(Me.Label1)
        Me.fmeOccupation.Controls.Add(Me.cmbEducation)
        Me.fmeOccupation.Controls.Add(Me.Label3)
        Me.fmeOccupation.Controls.Add(Me.cmbOccupation)
        Me.fmeOccupation.Controls.Add(Me.lblOccupation)
        Me.fmeOccupation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeOccupation.Location = New System.Drawing.Point(9, 43)
        Me.fmeOccupation.Name = "fmeOccupation"
        Me.fmeOccupation.Size = New System.Drawing.Size(617, 108)
        Me.fmeOccupation.TabIndex = 6
        Me.fmeOccupation.TabStop = False
        Me.fmeOccupation.Text = "Beruf"
        '
        'lblOccupationClass
        '
        Me.lblOccupationClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOccupationClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOccupationClass.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOccupationClass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOccupationClass.Location = New System.Drawing.Point(503, 72)
        Me.lblOccupationClass.Name = "lblOccupationClass"
        Me.lblOccupationClass.Size = New System.Drawing.Size(33, 20)
        Me.lblOccupationClass.TabIndex = 13
        Me.lblOccupationClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOccupationClass.Visible = False
        '
        'Berufsklasse
        '
        Me.Berufsklasse.AutoSize = True
        Me.Berufsklasse.Location = New System.Drawing.Point(424, 74)
        Me.Berufsklasse.Name = "Berufsklasse"
        Me.Berufsklasse.Size = New System.Drawing.Size(73, 13)
        Me.Berufsklasse.TabIndex = 12
        Me.Berufsklasse.Text = " Berufsklasse:"
        Me.Berufsklasse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Berufsklasse.Visible = False
        '
        'cmdEducationInfo
        '
        Me.cmdEducationInfo.Image = CType(resources.GetObject("cmdEducationInfo.Image"), System.Drawing.Image)
        Me.cmdEducationInfo.Location = New System.Drawing.Point(584, 40)
        Me.cmdEducationInfo.Name = "cmdEducationInfo"
        Me.cmdEducationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdEducationInfo.TabIndex = 6
        Me.cmdEducationInfo.UseVisualStyleBackColor = True
        '
        'cmdOccupationInfo
        '
        Me.cmdOccupationInfo.Image = CType(resources.GetObject("cmdOccupationInfo.Image"), System.Drawing.Image)
        Me.cmdOccupationInfo.Location = New System.Drawing.Point(584, 13)
        Me.cmdOccupationInfo.Name = "cmdOccupationInfo"
        Me.cmdOccupationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdOccupationInfo.TabIndex = 4
        Me.cmdOccupationInfo.UseVisualStyleBackColor = True
        '
        'cmbDeskWorkAllocation
        '
        Me.cmbDeskWorkAllocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeskWorkAllocation.Enabled = False
        Me.cmbDeskWorkAllocation.FormattingEnabled = True
        Me.cmbDeskWorkAllocation.Location = New System.Drawing.Point(157, 71)
        Me.cmbDeskWorkAllocation.Name = "cmbDeskWorkAllocation"
        Me.cmbDeskWorkAllocation.Size = New System.Drawing.Size(138, 21)
        Me.cmbDeskWorkAllocation.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Anteil der Bürotätigkeit:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEducation
        '
        Me.cmbEducation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEducation.Enabled = False
        Me.cmbEducation.FormattingEnabled = True
        Me.cmbEducation.Location = New System.Drawing.Point(157, 46)
        Me.cmbEducation.Name = "cmbEducation"
        Me.cmbEducation.Size = New System.Drawing.Size(421, 21)
        Me.cmbEducation.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.CausesValidation = False
        Me.Label3.Location = New System.Drawing.Point(2, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Bildungs-/Berufsabschluss (höchster Abschluss):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOccupation
        '
        Me.cmbOccupation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOccupation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOccupation.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOccupation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOccupation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOccupation.Location = New System.Drawing.Point(157, 19)
        Me.cmbOccupation.Name = "cmbOccupation"
        Me.cmbOccupation.Size = New System.Drawing.Size(421, 21)
        Me.cmbOccupation.Sorted = True
        Me.cmbOccupation.TabIndex = 3
        Me.cmbOccupation.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.cmbOccupation.Text = "(Beruf eingeben)"
        '
        'lblOccupation
        '
        Me.lblOccupation.AutoSize = True
        Me.lblOccupation.Location = New System.Drawing.Point(115, 22)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(35, 13)
        Me.lblOccupation.TabIndex = 2
        Me.lblOccupation.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.lblOccupation.Text = "Beruf:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkIsNonSmoker
        '
        Me.chkIsNonSmoker.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsNonSmoker.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsNonSmoker.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNonSmoker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsNonSmoker.Location = New System.Drawing.Point(572, 20)
        Me.chkIsNonSmoker.Name = "chkIsNonSmoker"
        Me.chkIsNonSmoker.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsNonSmoker.Size = New System.Drawing.Size(15, 17)
        Me.chkIsNonSmoker.TabIndex = 2
        Me.chkIsNonSmoker.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.chkIsNonSmoker.UseVisualStyleBackColor = False
        '
        'lblAgeAtCommencementValue
        '
        Me.lblAgeAtCommencementValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAgeAtCommencementValue.CausesValidation = False
        Me.lblAgeAtCommencementValue.Location = New System.Drawing.Point(342, 15)
        Me.lblAgeAtCommencementValue.Name = "lblAgeAtCommencementValue"
        Me.lblAgeAtCommencementValue.Size = New System.Drawing.Size(52, 20)
        Me.lblAgeAtCommencementValue.TabIndex = 3
        Me.lblAgeAtCommencementValue.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.lblAgeAtCommencementValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtDateOfBirth
        '
        Me.dtDateOfBirth.Culture = New System.Globalization.CultureInfo("en-IE")
        Me.dtDateOfBirth.Location = New System.Drawing.Point(88, 16)
        Me.dtDateOfBirth.Mask = "00-00-0000"
        Me.dtDateOfBirth.Name = "dtDateOfBirth"
        Me.dtDateOfBirth.Size = New System.Drawing.Size(63, 20)
        Me.dtDateOfBirth.TabIndex = 1
        Me.dtDateOfBirth.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        '
        'lblIsNonSmoker
        '
        Me.lblIsNonSmoker.AutoSize = True
        Me.lblIsNonSmoker.Location = New System.Drawing.Point(493, 20)
        Me.lblIsNonSmoker.Name = "lblIsNonSmoker"
        Me.lblIsNonSmoker.Size = New System.Drawing.Size(71, 13)
        Me.lblIsNonSmoker.TabIndex = 4
        Me.lblIsNonSmoker.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.lblIsNonSmoker.Text = "Nichtraucher:"
        Me.lblIsNonSmoker.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAgeAtCommencement
        '
        Me.lblAgeAtCommencement.AutoSize = True
        Me.lblAgeAtCommencement.Location = New System.Drawing.Point(272, 19)
        Me.lblAgeAtCommencement.Name = "lblAgeAtCommencement"
        Me.lblAgeAtCommencement.Size = New System.Drawing.Size(64, 13)
        Me.lblAgeAtCommencement.TabIndex = 2
        Me.lblAgeAtCommencement.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.lblAgeAtCommencement.Text = "Eintrittsalter:"
        Me.lblAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDateofBirth
        '
        Me.lblDateofBirth.AutoSize = True
        Me.lblDateofBirth.Location = New System.Drawing.Point(6, 20)
        Me.lblDateofBirth.Name = "lblDateofBirth"
        Me.lblDateofBirth.Size = New System.Drawing.Size(76, 13)
        Me.lblDateofBirth.TabIndex = 0
        Me.lblDateofBirth.Tag = Global.SyraNor.Quotes.UI.Products.GNP.GNP_Resources.GNP_ComboBoxes.String1
        Me.lblDateofBirth.Text = "Geburtsdatum:"
        Me.lblDateofBirth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbpLoadings
        '
        Me.tbpLoadings.BackColor = System.Drawing.SystemColors.Control
        Me.tbpLoadings.Controls.Add(Me.fmeLoadings)
        Me.tbpLoadings.Location = New System.Drawing.Point(4, 22)
        Me.tbpLoadings.Name = "tbpLoadings"
        Me.tbpLoadings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpLoadings.Size = New System.Drawing.Size(658, 477)
        Me.tbpLoadings.TabIndex = 1
        Me.tbpLoadings.Text = "Risikozuschläge"
        '
        'fmeLoadings
        '
        Me.fmeLoadings.BackColor = System.Drawing.SystemColors.Control
        Me.fmeLoadings.Controls.Add(Me.txtLoadingPerMille)
        Me.fmeLoadings.Controls.Add(Me.lblLoadingPerMille)
        Me.fmeLoadings.Controls.Add(Me.txtLoadingPercent)
        Me.fmeLoadings.Controls.Add(Me.lblLoadingPercent)
        Me.fmeLoadings.Controls.Add(Me.lblUserMessageLoadings)
        Me.fmeLoadings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeLoadings.Location = New System.Drawing.Point(6, 6)
        Me.fmeLoadings.Name = "fmeLoadings"
        Me.fmeLoadings.Size = New System.Drawing.Size(589, 152)
        Me.fmeLoadings.TabIndex = 0
        Me.fmeLoadings.TabStop = False
        Me.fmeLoadings.Text = "Risikozuschläge"
        '
        'txtLoadingPerMille
        '
        Me.txtLoadingPerMille.Location = New System.Drawing.Point(217, 27)
        Me.txtLoadingPerMille.MaxLength = 2
        Me.txtLoadingPerMille.Name = "txtLoadingPerMille"
        Me.txtLoadingPerMille.Size = New System.Drawing.Size(50, 20)
        Me.txtLoadingPerMille.TabIndex = 1
        '
        'lblLoadingPerMille
        '
        Me.lblLoadingPerMille.AutoSize = True
        Me.lblLoadingPerMille.Location = New System.Drawing.Point(29, 30)
        Me.lblLoadingPerMille.Name = "lblLoadingPerMille"
        Me.lblLoadingPerMille.Size = New System.Drawing.Size(123, 13)
        Me.lblLoadingPerMille.TabIndex = 3
        Me.lblLoadingPerMille.Text = "Risikozuschlag per Mille:"
        '
        'txtLoadingPercent
        '
        Me.txtLoadingPercent.Location = New System.Drawing.Point(217, 60)
        Me.txtLoadingPercent.MaxLength = 3
        Me.txtLoadingPercent.Name = "txtLoadingPercent"
        Me.txtLoadingPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtLoadingPercent.TabIndex = 2
        '
        'lblLoadingPercent
        '
        Me.lblLoadingPercent.AutoSize = True
        Me.lblLoadingPercent.Location = New System.Drawing.Point(29, 63)
        Me.lblLoadingPercent.Name = "lblLoadingPercent"
        Me.lblLoadingPercent.Size = New System.Drawing.Size(164, 13)
        Me.lblLoadingPercent.TabIndex = 0
        Me.lblLoadingPercent.Text = "Prozentsatz des Risikozuschlags:"
        '
        'lblUserMessageLoadings
        '
        Me.lblUserMessageLoadings.AutoSize = True
        Me.lblUserMessageLoadings.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserMessageLoadings.Location = New System.Drawing.Point(149, 100)
        Me.lblUserMessageLoadings.Name = "lblUserMessageLoadings"
        Me.lblUserMessageLoadings.Size = New System.Drawing.Size(313, 16)
        Me.lblUserMessageLoadings.TabIndex = 2
        Me.lblUserMessageLoadings.Text = "Bitte Maus benutzen, um ein Feld zu aktivieren."
        '
        'tbpLoadingsResults
        '
        Me.tbpLoadingsResults.BackColor = System.Drawing.SystemColors.Control
        Me.tbpLoadingsResults.Controls.Add(Me.fmeLoadingsResultsFixPremium)
        Me.tbpLoadingsResults.Controls.Add(Me.fmeLoadingsResultsFixBenefit)
        Me.tbpLoadingsResults.Controls.Add(Me.fmeLoadingsResultsStandard)
        Me.tbpLoadingsResults.Location = New System.Drawing.Point(4, 22)
        Me.tbpLoadingsResults.Name = "tbpLoadingsResults"
        Me.tbpLoadingsResults.Size = New System.Drawing.Size(658, 477)
        Me.tbpLoadingsResults.TabIndex = 2
        Me.tbpLoadingsResults.Text = "Ergebnis Risikozuschläge"
        '
        'fmeLoadingsResultsFixPremium
        '
        Me.fmeLoadingsResultsFixPremium.BackColor = System.Drawing.SystemColors.Control
        Me.fmeLoadingsResultsFixPremium.Controls.Add(Me.lblFixPremiumValue)
        Me.fmeLoadingsResultsFixPremium.Controls.Add(Me.lblMonthlyBenefitFixPremiumValue)
        Me.fmeLoadingsResultsFixPremium.Controls.Add(Me.lblFixPremium)
        Me.fmeLoadingsResultsFixPremium.Controls.Add(Me.lblMonthlyBenefitFixPremium)
        Me.fmeLoadingsResultsFixPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeLoadingsResultsFixPremium.Location = New System.Drawing.Point(7, 183)
        Me.fmeLoadingsResultsFixPremium.Name = "fmeLoadingsResultsFixPremium"
        Me.fmeLoadingsResultsFixPremium.Size = New System.Drawing.Size(581, 39)
        Me.fmeLoadingsResultsFixPremium.TabIndex = 3
        Me.fmeLoadingsResultsFixPremium.TabStop = False
        Me.fmeLoadingsResultsFixPremium.Text = "Ergebnis 2"
        '
        'lblFixPremiumValue
        '
        Me.lblFixPremiumValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFixPremiumValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFixPremiumValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFixPremiumValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFixPremiumValue.Location = New System.Drawing.Point(429, 14)
        Me.lblFixPremiumValue.Name = "lblFixPremiumValue"
        Me.lblFixPremiumValue.Size = New System.Drawing.Size(97, 17)
        Me.lblFixPremiumValue.TabIndex = 3
        '
        'lblMonthlyBenefitFixPremiumValue
        '
        Me.lblMonthlyBenefitFixPremiumValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitFixPremiumValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitFixPremiumValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyBenefitFixPremiumValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyBenefitFixPremiumValue.Location = New System.Drawing.Point(121, 14)
        Me.lblMonthlyBenefitFixPremiumValue.Name = "lblMonthlyBenefitFixPremiumValue"
        Me.lblMonthlyBenefitFixPremiumValue.Size = New System.Drawing.Size(97, 17)
        Me.lblMonthlyBenefitFixPremiumValue.TabIndex = 1
        '
        'lblFixPremium
        '
        Me.lblFixPremium.Location = New System.Drawing.Point(273, 16)
        Me.lblFixPremium.Name = "lblFixPremium"
        Me.lblFixPremium.Size = New System.Drawing.Size(150, 13)
        Me.lblFixPremium.TabIndex = 2
        Me.lblFixPremium.Text = "Beitrag:"
        Me.lblFixPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefitFixPremium
        '
        Me.lblMonthlyBenefitFixPremium.AutoSize = True
        Me.lblMonthlyBenefitFixPremium.Location = New System.Drawing.Point(6, 16)
        Me.lblMonthlyBenefitFixPremium.Name = "lblMonthlyBenefitFixPremium"
        Me.lblMonthlyBenefitFixPremium.Size = New System.Drawing.Size(105, 13)
        Me.lblMonthlyBenefitFixPremium.TabIndex = 0
        Me.lblMonthlyBenefitFixPremium.Text = "Monatliche Leistung:"
        '
        'fmeLoadingsResultsFixBenefit
        '
        Me.fmeLoadingsResultsFixBenefit.BackColor = System.Drawing.SystemColors.Control
        Me.fmeLoadingsResultsFixBenefit.Controls.Add(Me.lblPremiumFixBenefitValue)
        Me.fmeLoadingsResultsFixBenefit.Controls.Add(Me.lblMonthlyFixBenefitValue)
        Me.fmeLoadingsResultsFixBenefit.Controls.Add(Me.lblPremiumFixBenefit)
        Me.fmeLoadingsResultsFixBenefit.Controls.Add(Me.lblMonthlyFixBenefit)
        Me.fmeLoadingsResultsFixBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeLoadingsResultsFixBenefit.Location = New System.Drawing.Point(7, 114)
        Me.fmeLoadingsResultsFixBenefit.Name = "fmeLoadingsResultsFixBenefit"
        Me.fmeLoadingsResultsFixBenefit.Size = New System.Drawing.Size(581, 39)
        Me.fmeLoadingsResultsFixBenefit.TabIndex = 2
        Me.fmeLoadingsResultsFixBenefit.TabStop = False
        Me.fmeLoadingsResultsFixBenefit.Text = "Ergebnis 1"
        '
        'lblPremiumFixBenefitValue
        '
        Me.lblPremiumFixBenefitValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumFixBenefitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumFixBenefitValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPremiumFixBenefitValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPremiumFixBenefitValue.Location = New System.Drawing.Point(429, 14)
        Me.lblPremiumFixBenefitValue.Name = "lblPremiumFixBenefitValue"
        Me.lblPremiumFixBenefitValue.Size = New System.Drawing.Size(97, 17)
        Me.lblPremiumFixBenefitValue.TabIndex = 3
        '
        'lblMonthlyFixBenefitValue
        '
        Me.lblMonthlyFixBenefitValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyFixBenefitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyFixBenefitValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyFixBenefitValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyFixBenefitValue.Location = New System.Drawing.Point(121, 14)
        Me.lblMonthlyFixBenefitValue.Name = "lblMonthlyFixBenefitValue"
        Me.lblMonthlyFixBenefitValue.Size = New System.Drawing.Size(97, 17)
        Me.lblMonthlyFixBenefitValue.TabIndex = 1
        '
        'lblPremiumFixBenefit
        '
        Me.lblPremiumFixBenefit.Location = New System.Drawing.Point(273, 16)
        Me.lblPremiumFixBenefit.Name = "lblPremiumFixBenefit"
        Me.lblPremiumFixBenefit.Size = New System.Drawing.Size(150, 13)
        Me.lblPremiumFixBenefit.TabIndex = 2
        Me.lblPremiumFixBenefit.Text = "Beitrag:"
        Me.lblPremiumFixBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyFixBenefit
        '
        Me.lblMonthlyFixBenefit.AutoSize = True
        Me.lblMonthlyFixBenefit.Location = New System.Drawing.Point(6, 16)
        Me.lblMonthlyFixBenefit.Name = "lblMonthlyFixBenefit"
        Me.lblMonthlyFixBenefit.Size = New System.Drawing.Size(105, 13)
        Me.lblMonthlyFixBenefit.TabIndex = 0
        Me.lblMonthlyFixBenefit.Text = "Monatliche Leistung:"
        '
        'fmeLoadingsResultsStandard
        '
        Me.fmeLoadingsResultsStandard.BackColor = System.Drawing.SystemColors.Control
        Me.fmeLoadingsResultsStandard.Controls.Add(Me.lblPremiumStandardValue)
        Me.fmeLoadingsResultsStandard.Controls.Add(Me.lblMonthlyBenefitStandardValue)
        Me.fmeLoadingsResultsStandard.Controls.Add(Me.lblPremiumStandard)
        Me.fmeLoadingsResultsStandard.Controls.Add(Me.lblMonthlyBenefitStandard)
        Me.fmeLoadingsResultsStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeLoadingsResultsStandard.Location = New System.Drawing.Point(7, 45)
        Me.fmeLoadingsResultsStandard.Name = "fmeLoadingsResultsStandard"
        Me.fmeLoadingsResultsStandard.Size = New System.Drawing.Size(581, 39)
        Me.fmeLoadingsResultsStandard.TabIndex = 1
        Me.fmeLoadingsResultsStandard.TabStop = False
        Me.fmeLoadingsResultsStandard.Text = "Ergebnis"
        '
        'lblPremiumStandardValue
        '
        Me.lblPremiumStandardValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPremiumStandardValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPremiumStandardValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPremiumStandardValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPremiumStandardValue.Location = New System.Drawing.Point(429, 14)
        Me.lblPremiumStandardValue.Name = "lblPremiumStandardValue"
        Me.lblPremiumStandardValue.Size = New System.Drawing.Size(97, 17)
        Me.lblPremiumStandardValue.TabIndex = 3
        '
        'lblMonthlyBenefitStandardValue
        '
        Me.lblMonthlyBenefitStandardValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyBenefitStandardValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyBenefitStandardValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyBenefitStandardValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyBenefitStandardValue.Location = New System.Drawing.Point(121, 14)
        Me.lblMonthlyBenefitStandardValue.Name = "lblMonthlyBenefitStandardValue"
        Me.lblMonthlyBenefitStandardValue.Size = New System.Drawing.Size(97, 17)
        Me.lblMonthlyBenefitStandardValue.TabIndex = 1
        '
        'lblPremiumStandard
        '
        Me.lblPremiumStandard.Location = New System.Drawing.Point(273, 14)
        Me.lblPremiumStandard.Name = "lblPremiumStandard"
        Me.lblPremiumStandard.Size = New System.Drawing.Size(150, 17)
        Me.lblPremiumStandard.TabIndex = 2
        Me.lblPremiumStandard.Text = "Beitrag:"
        Me.lblPremiumStandard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonthlyBenefitStandard
        '
        Me.lblMonthlyBenefitStandard.AutoSize = True
        Me.lblMonthlyBenefitStandard.Location = New System.Drawing.Point(6, 16)
        Me.lblMonthlyBenefitStandard.Name = "lblMonthlyBenefitStandard"
        Me.lblMonthlyBenefitStandard.Size = New System.Drawing.Size(105, 13)
        Me.lblMonthlyBenefitStandard.TabIndex = 0
        Me.lblMonthlyBenefitStandard.Text = "Monatliche Leistung:"
        '
        'FrmBUS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 516)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabBUS)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBUS"
        Me.Text = "BUS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tabBUS.ResumeLayout(False)
        Me.tbpPersonalInformation.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me.fmeResults.ResumeLayout(False)
        Me.fmeCalculationDetails.ResumeLayout(False)
        Me.fmeCalculationDetails.PerformLayout()
        Me.fmeGeneralInformation.ResumeLayout(False)
        Me.fmeGeneralInformation.PerformLayout()
        Me.fmePersonalDetails.ResumeLayout(False)
        Me.fmePersonalDetails.PerformLayout()
        Me.fmeOccupation.ResumeLayout(False)
        Me.fmeOccupation.PerformLayout()
        Me.tbpLoadings.ResumeLayout(False)
        Me.fmeLoadings.ResumeLayout(False)
        Me.fmeLoadings.PerformLayout()
        Me.tbpLoadingsResults.ResumeLayout(False)
        Me.fmeLoadingsResultsFixPremium.ResumeLayout(False)
        Me.fmeLoadingsResultsFixPremium.PerformLayout()
        Me.fmeLoadingsResultsFixBenefit.ResumeLayout(False)
        Me.fmeLoadingsResultsFixBenefit.PerformLayout()
        Me.fmeLoadingsResultsStandard.ResumeLayout(False)
        Me.fmeLoadingsResultsStandard.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbpLoadings As System.Windows.Forms.TabPage
    Private WithEvents tabBUS As System.Windows.Forms.TabControl
    Friend WithEvents tbpLoadingsResults As System.Windows.Forms.TabPage
    Private WithEvents fmePersonalDetails As System.Windows.Forms.GroupBox
    Private WithEvents cmbOccupation As System.Windows.Forms.ComboBox
    Private WithEvents lblOccupation As System.Windows.Forms.Label
    Private WithEvents chkIsNonSmoker As System.Windows.Forms.CheckBox
    Private WithEvents lblAgeAtCommencementValue As System.Windows.Forms.Label
    Private WithEvents dtDateOfBirth As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblIsNonSmoker As System.Windows.Forms.Label
    Private WithEvents lblAgeAtCommencement As System.Windows.Forms.Label
    Private WithEvents lblDateofBirth As System.Windows.Forms.Label
    Private WithEvents tbpPersonalInformation As System.Windows.Forms.TabPage
    Private WithEvents fmeCalculationDetails As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Private WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Friend WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Friend WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmbPreClaimIndexation As System.Windows.Forms.ComboBox
    Private WithEvents lblPreClaimIndexation As System.Windows.Forms.Label
    Friend WithEvents cmbDeferredPeriod As System.Windows.Forms.ComboBox
    Private WithEvents lblDeferredPeriod As System.Windows.Forms.Label
    Friend WithEvents cmbPostClaimEscalation As System.Windows.Forms.ComboBox
    Private WithEvents lblPostClaimEscalation As System.Windows.Forms.Label
    Friend WithEvents cmbClaimEndAge As System.Windows.Forms.ComboBox
    Private WithEvents lblRetirementAge As System.Windows.Forms.Label
    Friend WithEvents cmbPremiumFrequency As System.Windows.Forms.ComboBox
    Private WithEvents lblPremiumFrequency As System.Windows.Forms.Label
    Private WithEvents lblDeferredPeriodMonths As System.Windows.Forms.Label
    Private WithEvents fmeResults As System.Windows.Forms.GroupBox
    Private WithEvents lblPremium As System.Windows.Forms.Label
    Private WithEvents lblMonthlyBenefit As System.Windows.Forms.Label
    Private WithEvents lblPremiumValue As System.Windows.Forms.Label
    Private WithEvents lblMonthlyBenefitValue As System.Windows.Forms.Label
    Private WithEvents fmeLoadingsResultsFixPremium As System.Windows.Forms.GroupBox
    Private WithEvents lblFixPremiumValue As System.Windows.Forms.Label
    Private WithEvents lblMonthlyBenefitFixPremiumValue As System.Windows.Forms.Label
    Private WithEvents lblFixPremium As System.Windows.Forms.Label
    Private WithEvents lblMonthlyBenefitFixPremium As System.Windows.Forms.Label
    Private WithEvents fmeLoadingsResultsFixBenefit As System.Windows.Forms.GroupBox
    Private WithEvents lblPremiumFixBenefitValue As System.Windows.Forms.Label
    Private WithEvents lblMonthlyFixBenefitValue As System.Windows.Forms.Label
    Private WithEvents lblPremiumFixBenefit As System.Windows.Forms.Label
    Private WithEvents lblMonthlyFixBenefit As System.Windows.Forms.Label
    Private WithEvents fmeLoadingsResultsStandard As System.Windows.Forms.GroupBox
    Private WithEvents lblPremiumStandardValue As System.Windows.Forms.Label
    Private WithEvents lblMonthlyBenefitStandardValue As System.Windows.Forms.Label
    Private WithEvents lblPremiumStandard As System.Windows.Forms.Label
    Private WithEvents lblMonthlyBenefitStandard As System.Windows.Forms.Label
    Private WithEvents lblUserMessageLoadings As System.Windows.Forms.Label
    Private WithEvents fmeLoadings As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoadingPercent As System.Windows.Forms.TextBox
    Private WithEvents lblLoadingPercent As System.Windows.Forms.Label
    Private WithEvents fmeGeneralInformation As System.Windows.Forms.GroupBox
    Private WithEvents dtPolicyStartDate As System.Windows.Forms.MaskedTextBox
    Private WithEvents lblPolicyStartDate As System.Windows.Forms.Label
    Friend WithEvents fmeOccupation As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDeskWorkAllocation As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbEducation As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLoadingPerMille As System.Windows.Forms.TextBox
    Private WithEvents lblLoadingPerMille As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCoverageEndAge As System.Windows.Forms.TextBox
    Friend WithEvents cmdMaxAgeOfCoverInfo As System.Windows.Forms.Button
    Friend WithEvents cmdEducationInfo As System.Windows.Forms.Button
    Friend WithEvents cmdOccupationInfo As System.Windows.Forms.Button
    Friend WithEvents Berufsklasse As System.Windows.Forms.Label
    Private WithEvents lblOccupationClass As System.Windows.Forms.Label
    Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox
    Friend WithEvents lblCobeName As System.Windows.Forms.Label
    Private WithEvents lblCobe As System.Windows.Forms.Label

End Class
End Namespace
