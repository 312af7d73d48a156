Namespace Products.RLS
Partial Class FrmRLS
    Inherits BaseClasses.QuoteForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRLS))
        Me.tbpRiskLoadingsResults = New System.Windows.Forms.TabPage
        Me.lblProductNameERTab = New System.Windows.Forms.Label
        Me.fmeReducedSumAssured = New System.Windows.Forms.GroupBox
        Me.lblRBLifeAssured2 = New System.Windows.Forms.Label
        Me.lblRBLifeAssured1 = New System.Windows.Forms.Label
        Me.lblRBRP = New System.Windows.Forms.Label
        Me.lblRBSumAssured = New System.Windows.Forms.Label
        Me.lblRBLife1SumAssured = New System.Windows.Forms.Label
        Me.lblRBRegularPremium = New System.Windows.Forms.Label
        Me.lblRBLife2SumAssured = New System.Windows.Forms.Label
        Me.fmeIncreasedPremium = New System.Windows.Forms.GroupBox
        Me.lblIPLifeAssured2 = New System.Windows.Forms.Label
        Me.lblIPLifeAssured1 = New System.Windows.Forms.Label
        Me.lblIPRP = New System.Windows.Forms.Label
        Me.lblIPSumAssured = New System.Windows.Forms.Label
        Me.lblIPLife1SumAssured = New System.Windows.Forms.Label
        Me.lblIPRegularPremium = New System.Windows.Forms.Label
        Me.lblIPLife2SumAssured = New System.Windows.Forms.Label
        Me.fmeStandardResults = New System.Windows.Forms.GroupBox
        Me.lblSRLifeAssured2 = New System.Windows.Forms.Label
        Me.lblSRLifeAssured1 = New System.Windows.Forms.Label
        Me.lblSRRP = New System.Windows.Forms.Label
        Me.lblSRSumAssured = New System.Windows.Forms.Label
        Me.lblSRLife1SumAssured = New System.Windows.Forms.Label
        Me.lblSRRegularPremium = New System.Windows.Forms.Label
        Me.lblSRLife2SumAssured = New System.Windows.Forms.Label
        Me.tbpRiskLoadings = New System.Windows.Forms.TabPage
        Me.fmeRiskLoadings = New System.Windows.Forms.GroupBox
        Me.lblPerMille = New System.Windows.Forms.Label
        Me.txtPerMilleAddLife1 = New System.Windows.Forms.TextBox
        Me.txtPerMilleAddLife2 = New System.Windows.Forms.TextBox
        Me.lblLifeAssured1Ratings = New System.Windows.Forms.Label
        Me.lblLifeAssured2Ratings = New System.Windows.Forms.Label
        Me.lblUserHelpLineTabRL = New System.Windows.Forms.Label
        Me.txtPercentAddLife2 = New System.Windows.Forms.TextBox
        Me.lblPercentAddition = New System.Windows.Forms.Label
        Me.txtPercentAddLife1 = New System.Windows.Forms.TextBox
        Me.lblProductNameRLTab = New System.Windows.Forms.Label
        Me.tbpPersonalInformation = New System.Windows.Forms.TabPage
        Me.GrpCobe = New System.Windows.Forms.GroupBox
        Me.lblCobeName = New System.Windows.Forms.Label
        Me.lblCobe = New System.Windows.Forms.Label
        Me.fmeRLOResults = New System.Windows.Forms.GroupBox
        Me.cmdInfoResults = New System.Windows.Forms.Button
        Me.optRLO = New System.Windows.Forms.RadioButton
        Me.lblRLOLifeAssured2 = New System.Windows.Forms.Label
        Me.lblRLOLifeAssured1 = New System.Windows.Forms.Label
        Me.lblRLORP = New System.Windows.Forms.Label
        Me.lblRLOSumAssured = New System.Windows.Forms.Label
        Me.lblRLOLife1SumAssured = New System.Windows.Forms.Label
        Me.lblRLORegularPremium = New System.Windows.Forms.Label
        Me.lblRLOLife2SumAssured = New System.Windows.Forms.Label
        Me.lblUserHelpLineTabPI = New System.Windows.Forms.Label
        Me.fmeRLKResults = New System.Windows.Forms.GroupBox
        Me.optRLK = New System.Windows.Forms.RadioButton
        Me.lblRLKLifeAssured2 = New System.Windows.Forms.Label
        Me.lblRLKLifeAssured1 = New System.Windows.Forms.Label
        Me.lblRLKRP = New System.Windows.Forms.Label
        Me.lblRLKSumAssured = New System.Windows.Forms.Label
        Me.lblRLKLife1SumAssured = New System.Windows.Forms.Label
        Me.lblRLKRegularPremium = New System.Windows.Forms.Label
        Me.lblRLKLife2SumAssured = New System.Windows.Forms.Label
        Me.fmeBenefitsAssured = New System.Windows.Forms.GroupBox
        Me.cmdInfoBenefitBasis = New System.Windows.Forms.Button
        Me.lblSumAssuredLifeCover = New System.Windows.Forms.Label
        Me.lblLifeCoverRatio = New System.Windows.Forms.Label
        Me.txtLife2SumAssuredLifeCover = New System.Windows.Forms.TextBox
        Me.txtLife1SumAssuredLifeCover = New System.Windows.Forms.TextBox
        Me.lblPercent2 = New System.Windows.Forms.Label
        Me.lblPercent1 = New System.Windows.Forms.Label
        Me.txtLife2LifeCoverRatio = New System.Windows.Forms.TextBox
        Me.txtLife1LifeCoverRatio = New System.Windows.Forms.TextBox
        Me.lblLifeAssured2 = New System.Windows.Forms.Label
        Me.lblLifeAssured1 = New System.Windows.Forms.Label
        Me.Line = New System.Windows.Forms.Label
        Me.lblBenefitBasis = New System.Windows.Forms.Label
        Me.cmbBenefitBasis = New System.Windows.Forms.ComboBox
        Me.lblPolicyTerm = New System.Windows.Forms.Label
        Me.cmbPolicyTerm = New System.Windows.Forms.ComboBox
        Me.lblIndexationRate = New System.Windows.Forms.Label
        Me.cmbIndexationRate = New System.Windows.Forms.ComboBox
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox
        Me.lblCalculationBasis = New System.Windows.Forms.Label
        Me.lblCalculationBasisAmount = New System.Windows.Forms.Label
        Me.cmbCalculationBasis = New System.Windows.Forms.ComboBox
        Me.cmbPremiumFrequency = New System.Windows.Forms.ComboBox
        Me.lblPremiumFrequency = New System.Windows.Forms.Label
        Me.fmePersonalInformation = New System.Windows.Forms.GroupBox
        Me.fmeLifeAssured1 = New System.Windows.Forms.GroupBox
        Me.cmdNonSmoker1 = New System.Windows.Forms.Button
        Me.cmdMotorcyclist1 = New System.Windows.Forms.Button
        Me.chkLife1IsMotorcyclist = New System.Windows.Forms.CheckBox
        Me.lblLife1IsMotorcyclist = New System.Windows.Forms.Label
        Me.lblLife1DateOfBirth = New System.Windows.Forms.Label
        Me.lblAgeAtCommencement1 = New System.Windows.Forms.Label
        Me.lblLife1IsNonSmoker = New System.Windows.Forms.Label
        Me.dtLife1DateOfBirth = New System.Windows.Forms.MaskedTextBox
        Me.lblLifeAssured1AgeAtCommencement = New System.Windows.Forms.Label
        Me.chkLife1IsNonSmoker = New System.Windows.Forms.CheckBox
        Me.fmeLifeAssured2 = New System.Windows.Forms.GroupBox
        Me.cmdNonSmoker2 = New System.Windows.Forms.Button
        Me.cmdMotorcyclist2 = New System.Windows.Forms.Button
        Me.chkLife2IsMotorcyclist = New System.Windows.Forms.CheckBox
        Me.lblLife2IsMotorcyclist = New System.Windows.Forms.Label
        Me.lblLife2DateOfBirth = New System.Windows.Forms.Label
        Me.lblAgeAtCommencement2 = New System.Windows.Forms.Label
        Me.lblLife2IsNonSmoker = New System.Windows.Forms.Label
        Me.dtLife2DateOfBirth = New System.Windows.Forms.MaskedTextBox
        Me.lblLifeAssured2AgeAtCommencement = New System.Windows.Forms.Label
        Me.chkLife2IsNonSmoker = New System.Windows.Forms.CheckBox
        Me.chkIsSecondLife = New System.Windows.Forms.CheckBox
        Me.fmeGeneralInformation = New System.Windows.Forms.GroupBox
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox
        Me.lblPolicyStartDate = New System.Windows.Forms.Label
        Me.tabRLS = New System.Windows.Forms.TabControl
        Me.tbpRiskLoadingsResults.SuspendLayout()
        Me.fmeReducedSumAssured.SuspendLayout()
        Me.fmeIncreasedPremium.SuspendLayout()
        Me.fmeStandardResults.SuspendLayout()
        Me.tbpRiskLoadings.SuspendLayout()
        Me.fmeRiskLoadings.SuspendLayout()
        Me.tbpPersonalInformation.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.fmeRLOResults.SuspendLayout()
        Me.fmeRLKResults.SuspendLayout()
        Me.fmeBenefitsAssured.SuspendLayout()
        Me.fmePersonalInformation.SuspendLayout()
        Me.fmeLifeAssured1.SuspendLayout()
        Me.fmeLifeAssured2.SuspendLayout()
        Me.fmeGeneralInformation.SuspendLayout()
        Me.tabRLS.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbpRiskLoadingsResults
        '
        Me.tbpRiskLoadingsResults.Controls.Add(Me.lblProductNameERTab)
        Me.tbpRiskLoadingsResults.Controls.Add(Me.fmeReducedSumAssured)
        Me.tbpRiskLoadingsResults.Controls.Add(Me.fmeIncreasedPremium)
        Me.tbpRiskLoadingsResults.Controls.Add(Me.fmeStandardResults)
        Me.tbpRiskLoadingsResults.Location = New System.Drawing.Point(4, 22)
        Me.tbpRiskLoadingsResults.Name = "tbpRiskLoadingsResults"
        Me.tbpRiskLoadingsResults.Size = New System.Drawing.Size(654, 715)
        Me.tbpRiskLoadingsResults.TabIndex = 5
        Me.tbpRiskLoadingsResults.Tag = ""
        Me.tbpRiskLoadingsResults.Text = "Ergebnis Risikozuschläge"
        '
        'lblProductNameERTab
        '
        Me.lblProductNameERTab.BackColor = System.Drawing.SystemColors.Control
        Me.lblProductNameERTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductNameERTab.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductNameERTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProductNameERTab.Location = New System.Drawing.Point(7, 26)
        Me.lblProductNameERTab.Name = "lblProductNameERTab"
        Me.lblProductNameERTab.Size = New System.Drawing.Size(611, 15)
        Me.lblProductNameERTab.TabIndex = 66
        Me.lblProductNameERTab.Text = "RISIKOLEBEN Schutz"
        Me.lblProductNameERTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fmeReducedSumAssured
        '
        Me.fmeReducedSumAssured.BackColor = System.Drawing.SystemColors.Control
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBLifeAssured2)
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBLifeAssured1)
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBRP)
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBSumAssured)
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBLife1SumAssured)
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBRegularPremium)
        Me.fmeReducedSumAssured.Controls.Add(Me.lblRBLife2SumAssured)
        Me.fmeReducedSumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeReducedSumAssured.Location = New System.Drawing.Point(7, 293)
        Me.fmeReducedSumAssured.Name = "fmeReducedSumAssured"
        Me.fmeReducedSumAssured.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeReducedSumAssured.Size = New System.Drawing.Size(609, 105)
        Me.fmeReducedSumAssured.TabIndex = 43
        Me.fmeReducedSumAssured.TabStop = False
        Me.fmeReducedSumAssured.Text = "Ergebnis 2"
        Me.fmeReducedSumAssured.Visible = False
        '
        'lblRBLifeAssured2
        '
        Me.lblRBLifeAssured2.BackColor = System.Drawing.SystemColors.Control
        Me.lblRBLifeAssured2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRBLifeAssured2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblRBLifeAssured2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRBLifeAssured2.Location = New System.Drawing.Point(373, 48)
        Me.lblRBLifeAssured2.Name = "lblRBLifeAssured2"
        Me.lblRBLifeAssured2.Size = New System.Drawing.Size(170, 17)
        Me.lblRBLifeAssured2.TabIndex = 181
        Me.lblRBLifeAssured2.Text = "Zweite zu versichernde Person"
        Me.lblRBLifeAssured2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRBLifeAssured2.Visible = False
        '
        'lblRBLifeAssured1
        '
        Me.lblRBLifeAssured1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRBLifeAssured1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRBLifeAssured1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblRBLifeAssured1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRBLifeAssured1.Location = New System.Drawing.Point(176, 49)
        Me.lblRBLifeAssured1.Name = "lblRBLifeAssured1"
        Me.lblRBLifeAssured1.Size = New System.Drawing.Size(170, 17)
        Me.lblRBLifeAssured1.TabIndex = 180
        Me.lblRBLifeAssured1.Text = "Erste zu versichernde Person"
        Me.lblRBLifeAssured1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRBLifeAssured1.Visible = False
        '
        'lblRBRP
        '
        Me.lblRBRP.Location = New System.Drawing.Point(17, 29)
        Me.lblRBRP.Name = "lblRBRP"
        Me.lblRBRP.Size = New System.Drawing.Size(145, 17)
        Me.lblRBRP.TabIndex = 40
        Me.lblRBRP.Text = "Beitrag:"
        Me.lblRBRP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRBSumAssured
        '
        Me.lblRBSumAssured.Location = New System.Drawing.Point(18, 68)
        Me.lblRBSumAssured.Name = "lblRBSumAssured"
        Me.lblRBSumAssured.Size = New System.Drawing.Size(144, 17)
        Me.lblRBSumAssured.TabIndex = 42
        Me.lblRBSumAssured.Text = "Versicherungssumme:"
        Me.lblRBSumAssured.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRBLife1SumAssured
        '
        Me.lblRBLife1SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRBLife1SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRBLife1SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRBLife1SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRBLife1SumAssured.Location = New System.Drawing.Point(176, 68)
        Me.lblRBLife1SumAssured.Name = "lblRBLife1SumAssured"
        Me.lblRBLife1SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblRBLife1SumAssured.TabIndex = 45
        '
        'lblRBRegularPremium
        '
        Me.lblRBRegularPremium.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRBRegularPremium.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRBRegularPremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRBRegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRBRegularPremium.Location = New System.Drawing.Point(176, 28)
        Me.lblRBRegularPremium.Name = "lblRBRegularPremium"
        Me.lblRBRegularPremium.Size = New System.Drawing.Size(97, 17)
        Me.lblRBRegularPremium.TabIndex = 44
        '
        'lblRBLife2SumAssured
        '
        Me.lblRBLife2SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRBLife2SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRBLife2SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRBLife2SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRBLife2SumAssured.Location = New System.Drawing.Point(373, 67)
        Me.lblRBLife2SumAssured.Name = "lblRBLife2SumAssured"
        Me.lblRBLife2SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblRBLife2SumAssured.TabIndex = 43
        Me.lblRBLife2SumAssured.Visible = False
        '
        'fmeIncreasedPremium
        '
        Me.fmeIncreasedPremium.BackColor = System.Drawing.SystemColors.Control
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPLifeAssured2)
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPLifeAssured1)
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPRP)
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPSumAssured)
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPLife1SumAssured)
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPRegularPremium)
        Me.fmeIncreasedPremium.Controls.Add(Me.lblIPLife2SumAssured)
        Me.fmeIncreasedPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeIncreasedPremium.Location = New System.Drawing.Point(7, 179)
        Me.fmeIncreasedPremium.Name = "fmeIncreasedPremium"
        Me.fmeIncreasedPremium.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeIncreasedPremium.Size = New System.Drawing.Size(609, 105)
        Me.fmeIncreasedPremium.TabIndex = 42
        Me.fmeIncreasedPremium.TabStop = False
        Me.fmeIncreasedPremium.Text = "Ergebnis 1"
        Me.fmeIncreasedPremium.Visible = False
        '
        'lblIPLifeAssured2
        '
        Me.lblIPLifeAssured2.BackColor = System.Drawing.SystemColors.Control
        Me.lblIPLifeAssured2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPLifeAssured2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblIPLifeAssured2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPLifeAssured2.Location = New System.Drawing.Point(373, 48)
        Me.lblIPLifeAssured2.Name = "lblIPLifeAssured2"
        Me.lblIPLifeAssured2.Size = New System.Drawing.Size(170, 17)
        Me.lblIPLifeAssured2.TabIndex = 181
        Me.lblIPLifeAssured2.Text = "Zweite zu versichernde Person"
        Me.lblIPLifeAssured2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIPLifeAssured2.Visible = False
        '
        'lblIPLifeAssured1
        '
        Me.lblIPLifeAssured1.BackColor = System.Drawing.SystemColors.Control
        Me.lblIPLifeAssured1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPLifeAssured1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblIPLifeAssured1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPLifeAssured1.Location = New System.Drawing.Point(176, 49)
        Me.lblIPLifeAssured1.Name = "lblIPLifeAssured1"
        Me.lblIPLifeAssured1.Size = New System.Drawing.Size(170, 17)
        Me.lblIPLifeAssured1.TabIndex = 180
        Me.lblIPLifeAssured1.Text = "Erste zu versichernde Person"
        Me.lblIPLifeAssured1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIPLifeAssured1.Visible = False
        '
        'lblIPRP
        '
        Me.lblIPRP.Location = New System.Drawing.Point(17, 29)
        Me.lblIPRP.Name = "lblIPRP"
        Me.lblIPRP.Size = New System.Drawing.Size(145, 17)
        Me.lblIPRP.TabIndex = 40
        Me.lblIPRP.Text = "Beitrag:"
        Me.lblIPRP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIPSumAssured
        '
        Me.lblIPSumAssured.Location = New System.Drawing.Point(18, 67)
        Me.lblIPSumAssured.Name = "lblIPSumAssured"
        Me.lblIPSumAssured.Size = New System.Drawing.Size(144, 17)
        Me.lblIPSumAssured.TabIndex = 42
        Me.lblIPSumAssured.Text = "Versicherungssumme:"
        Me.lblIPSumAssured.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIPLife1SumAssured
        '
        Me.lblIPLife1SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIPLife1SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIPLife1SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPLife1SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPLife1SumAssured.Location = New System.Drawing.Point(176, 68)
        Me.lblIPLife1SumAssured.Name = "lblIPLife1SumAssured"
        Me.lblIPLife1SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblIPLife1SumAssured.TabIndex = 45
        '
        'lblIPRegularPremium
        '
        Me.lblIPRegularPremium.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIPRegularPremium.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIPRegularPremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPRegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPRegularPremium.Location = New System.Drawing.Point(176, 28)
        Me.lblIPRegularPremium.Name = "lblIPRegularPremium"
        Me.lblIPRegularPremium.Size = New System.Drawing.Size(97, 17)
        Me.lblIPRegularPremium.TabIndex = 44
        '
        'lblIPLife2SumAssured
        '
        Me.lblIPLife2SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIPLife2SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIPLife2SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIPLife2SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPLife2SumAssured.Location = New System.Drawing.Point(373, 67)
        Me.lblIPLife2SumAssured.Name = "lblIPLife2SumAssured"
        Me.lblIPLife2SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblIPLife2SumAssured.TabIndex = 43
        Me.lblIPLife2SumAssured.Visible = False
        '
        'fmeStandardResults
        '
        Me.fmeStandardResults.BackColor = System.Drawing.SystemColors.Control
        Me.fmeStandardResults.Controls.Add(Me.lblSRLifeAssured2)
        Me.fmeStandardResults.Controls.Add(Me.lblSRLifeAssured1)
        Me.fmeStandardResults.Controls.Add(Me.lblSRRP)
        Me.fmeStandardResults.Controls.Add(Me.lblSRSumAssured)
        Me.fmeStandardResults.Controls.Add(Me.lblSRLife1SumAssured)
        Me.fmeStandardResults.Controls.Add(Me.lblSRRegularPremium)
        Me.fmeStandardResults.Controls.Add(Me.lblSRLife2SumAssured)
        Me.fmeStandardResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeStandardResults.Location = New System.Drawing.Point(7, 65)
        Me.fmeStandardResults.Name = "fmeStandardResults"
        Me.fmeStandardResults.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeStandardResults.Size = New System.Drawing.Size(609, 105)
        Me.fmeStandardResults.TabIndex = 41
        Me.fmeStandardResults.TabStop = False
        Me.fmeStandardResults.Text = "Ergebnis"
        Me.fmeStandardResults.Visible = False
        '
        'lblSRLifeAssured2
        '
        Me.lblSRLifeAssured2.BackColor = System.Drawing.SystemColors.Control
        Me.lblSRLifeAssured2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSRLifeAssured2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSRLifeAssured2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSRLifeAssured2.Location = New System.Drawing.Point(373, 48)
        Me.lblSRLifeAssured2.Name = "lblSRLifeAssured2"
        Me.lblSRLifeAssured2.Size = New System.Drawing.Size(170, 17)
        Me.lblSRLifeAssured2.TabIndex = 181
        Me.lblSRLifeAssured2.Text = "Zweite zu versichernde Person"
        Me.lblSRLifeAssured2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSRLifeAssured2.Visible = False
        '
        'lblSRLifeAssured1
        '
        Me.lblSRLifeAssured1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSRLifeAssured1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSRLifeAssured1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSRLifeAssured1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSRLifeAssured1.Location = New System.Drawing.Point(176, 49)
        Me.lblSRLifeAssured1.Name = "lblSRLifeAssured1"
        Me.lblSRLifeAssured1.Size = New System.Drawing.Size(170, 17)
        Me.lblSRLifeAssured1.TabIndex = 180
        Me.lblSRLifeAssured1.Text = "Erste zu versichernde Person"
        Me.lblSRLifeAssured1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSRLifeAssured1.Visible = False
        '
        'lblSRRP
        '
        Me.lblSRRP.Location = New System.Drawing.Point(17, 29)
        Me.lblSRRP.Name = "lblSRRP"
        Me.lblSRRP.Size = New System.Drawing.Size(145, 17)
        Me.lblSRRP.TabIndex = 40
        Me.lblSRRP.Text = "Beitrag:"
        Me.lblSRRP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSRSumAssured
        '
        Me.lblSRSumAssured.Location = New System.Drawing.Point(18, 68)
        Me.lblSRSumAssured.Name = "lblSRSumAssured"
        Me.lblSRSumAssured.Size = New System.Drawing.Size(144, 17)
        Me.lblSRSumAssured.TabIndex = 42
        Me.lblSRSumAssured.Text = "Versicherungssumme:"
        Me.lblSRSumAssured.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSRLife1SumAssured
        '
        Me.lblSRLife1SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSRLife1SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSRLife1SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSRLife1SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSRLife1SumAssured.Location = New System.Drawing.Point(176, 68)
        Me.lblSRLife1SumAssured.Name = "lblSRLife1SumAssured"
        Me.lblSRLife1SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblSRLife1SumAssured.TabIndex = 45
        '
        'lblSRRegularPremium
        '
        Me.lblSRRegularPremium.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSRRegularPremium.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSRRegularPremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSRRegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSRRegularPremium.Location = New System.Drawing.Point(176, 28)
        Me.lblSRRegularPremium.Name = "lblSRRegularPremium"
        Me.lblSRRegularPremium.Size = New System.Drawing.Size(97, 17)
        Me.lblSRRegularPremium.TabIndex = 44
        '
        'lblSRLife2SumAssured
        '
        Me.lblSRLife2SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSRLife2SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSRLife2SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSRLife2SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSRLife2SumAssured.Location = New System.Drawing.Point(373, 67)
        Me.lblSRLife2SumAssured.Name = "lblSRLife2SumAssured"
        Me.lblSRLife2SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblSRLife2SumAssured.TabIndex = 43
        Me.lblSRLife2SumAssured.Visible = False
        '
        'tbpRiskLoadings
        '
        Me.tbpRiskLoadings.Controls.Add(Me.fmeRiskLoadings)
        Me.tbpRiskLoadings.Controls.Add(Me.lblProductNameRLTab)
        Me.tbpRiskLoadings.Location = New System.Drawing.Point(4, 22)
        Me.tbpRiskLoadings.Name = "tbpRiskLoadings"
        Me.tbpRiskLoadings.Size = New System.Drawing.Size(654, 715)
        Me.tbpRiskLoadings.TabIndex = 3
        Me.tbpRiskLoadings.Tag = ""
        Me.tbpRiskLoadings.Text = "Risikozuschläge"
        '
        'fmeRiskLoadings
        '
        Me.fmeRiskLoadings.Controls.Add(Me.lblPerMille)
        Me.fmeRiskLoadings.Controls.Add(Me.txtPerMilleAddLife1)
        Me.fmeRiskLoadings.Controls.Add(Me.txtPerMilleAddLife2)
        Me.fmeRiskLoadings.Controls.Add(Me.lblLifeAssured1Ratings)
        Me.fmeRiskLoadings.Controls.Add(Me.lblLifeAssured2Ratings)
        Me.fmeRiskLoadings.Controls.Add(Me.lblUserHelpLineTabRL)
        Me.fmeRiskLoadings.Controls.Add(Me.txtPercentAddLife2)
        Me.fmeRiskLoadings.Controls.Add(Me.lblPercentAddition)
        Me.fmeRiskLoadings.Controls.Add(Me.txtPercentAddLife1)
        Me.fmeRiskLoadings.Location = New System.Drawing.Point(7, 65)
        Me.fmeRiskLoadings.Name = "fmeRiskLoadings"
        Me.fmeRiskLoadings.Size = New System.Drawing.Size(605, 166)
        Me.fmeRiskLoadings.TabIndex = 1
        Me.fmeRiskLoadings.TabStop = False
        Me.fmeRiskLoadings.Text = "Risikozuschläge"
        '
        'lblPerMille
        '
        Me.lblPerMille.Location = New System.Drawing.Point(28, 58)
        Me.lblPerMille.Name = "lblPerMille"
        Me.lblPerMille.Size = New System.Drawing.Size(178, 24)
        Me.lblPerMille.TabIndex = 63
        Me.lblPerMille.Text = "Risikozuschlag per Mille:"
        Me.lblPerMille.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPerMilleAddLife1
        '
        Me.txtPerMilleAddLife1.AcceptsReturn = True
        Me.txtPerMilleAddLife1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPerMilleAddLife1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPerMilleAddLife1.Location = New System.Drawing.Point(229, 58)
        Me.txtPerMilleAddLife1.MaxLength = 2
        Me.txtPerMilleAddLife1.Name = "txtPerMilleAddLife1"
        Me.txtPerMilleAddLife1.Size = New System.Drawing.Size(57, 20)
        Me.txtPerMilleAddLife1.TabIndex = 4
        '
        'txtPerMilleAddLife2
        '
        Me.txtPerMilleAddLife2.AcceptsReturn = True
        Me.txtPerMilleAddLife2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPerMilleAddLife2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPerMilleAddLife2.Location = New System.Drawing.Point(428, 58)
        Me.txtPerMilleAddLife2.MaxLength = 2
        Me.txtPerMilleAddLife2.Name = "txtPerMilleAddLife2"
        Me.txtPerMilleAddLife2.Size = New System.Drawing.Size(57, 20)
        Me.txtPerMilleAddLife2.TabIndex = 7
        Me.txtPerMilleAddLife2.Visible = False
        '
        'lblLifeAssured1Ratings
        '
        Me.lblLifeAssured1Ratings.BackColor = System.Drawing.SystemColors.Control
        Me.lblLifeAssured1Ratings.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLifeAssured1Ratings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeAssured1Ratings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLifeAssured1Ratings.Location = New System.Drawing.Point(169, 32)
        Me.lblLifeAssured1Ratings.Name = "lblLifeAssured1Ratings"
        Me.lblLifeAssured1Ratings.Size = New System.Drawing.Size(176, 17)
        Me.lblLifeAssured1Ratings.TabIndex = 0
        Me.lblLifeAssured1Ratings.Text = "Erste zu versichernde Person"
        Me.lblLifeAssured1Ratings.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLifeAssured2Ratings
        '
        Me.lblLifeAssured2Ratings.BackColor = System.Drawing.SystemColors.Control
        Me.lblLifeAssured2Ratings.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLifeAssured2Ratings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeAssured2Ratings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLifeAssured2Ratings.Location = New System.Drawing.Point(362, 32)
        Me.lblLifeAssured2Ratings.Name = "lblLifeAssured2Ratings"
        Me.lblLifeAssured2Ratings.Size = New System.Drawing.Size(188, 17)
        Me.lblLifeAssured2Ratings.TabIndex = 1
        Me.lblLifeAssured2Ratings.Text = "Zweite zu versichernde Person"
        Me.lblLifeAssured2Ratings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLifeAssured2Ratings.Visible = False
        '
        'lblUserHelpLineTabRL
        '
        Me.lblUserHelpLineTabRL.BackColor = System.Drawing.SystemColors.Control
        Me.lblUserHelpLineTabRL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserHelpLineTabRL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserHelpLineTabRL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserHelpLineTabRL.Location = New System.Drawing.Point(6, 124)
        Me.lblUserHelpLineTabRL.Name = "lblUserHelpLineTabRL"
        Me.lblUserHelpLineTabRL.Size = New System.Drawing.Size(592, 15)
        Me.lblUserHelpLineTabRL.TabIndex = 21
        Me.lblUserHelpLineTabRL.Text = "Bitte Maus benutzen, um ein Feld zu aktivieren."
        Me.lblUserHelpLineTabRL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPercentAddLife2
        '
        Me.txtPercentAddLife2.AcceptsReturn = True
        Me.txtPercentAddLife2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercentAddLife2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercentAddLife2.Location = New System.Drawing.Point(428, 84)
        Me.txtPercentAddLife2.MaxLength = 3
        Me.txtPercentAddLife2.Name = "txtPercentAddLife2"
        Me.txtPercentAddLife2.Size = New System.Drawing.Size(57, 20)
        Me.txtPercentAddLife2.TabIndex = 62
        Me.txtPercentAddLife2.Visible = False
        '
        'lblPercentAddition
        '
        Me.lblPercentAddition.Location = New System.Drawing.Point(28, 84)
        Me.lblPercentAddition.Name = "lblPercentAddition"
        Me.lblPercentAddition.Size = New System.Drawing.Size(178, 24)
        Me.lblPercentAddition.TabIndex = 60
        Me.lblPercentAddition.Text = "Prozentsatz des Risikozuschlags:"
        Me.lblPercentAddition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPercentAddLife1
        '
        Me.txtPercentAddLife1.AcceptsReturn = True
        Me.txtPercentAddLife1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercentAddLife1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercentAddLife1.Location = New System.Drawing.Point(229, 84)
        Me.txtPercentAddLife1.MaxLength = 3
        Me.txtPercentAddLife1.Name = "txtPercentAddLife1"
        Me.txtPercentAddLife1.Size = New System.Drawing.Size(57, 20)
        Me.txtPercentAddLife1.TabIndex = 61
        '
        'lblProductNameRLTab
        '
        Me.lblProductNameRLTab.BackColor = System.Drawing.SystemColors.Control
        Me.lblProductNameRLTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductNameRLTab.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductNameRLTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProductNameRLTab.Location = New System.Drawing.Point(7, 26)
        Me.lblProductNameRLTab.Name = "lblProductNameRLTab"
        Me.lblProductNameRLTab.Size = New System.Drawing.Size(611, 15)
        Me.lblProductNameRLTab.TabIndex = 65
        Me.lblProductNameRLTab.Text = "RISIKOLEBEN Schutz"
        Me.lblProductNameRLTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpPersonalInformation
        '
        Me.tbpPersonalInformation.Controls.Add(Me.GrpCobe)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeRLOResults)
        Me.tbpPersonalInformation.Controls.Add(Me.lblUserHelpLineTabPI)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeRLKResults)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeBenefitsAssured)
        Me.tbpPersonalInformation.Controls.Add(Me.fmePersonalInformation)
        Me.tbpPersonalInformation.Controls.Add(Me.fmeGeneralInformation)
        Me.tbpPersonalInformation.Location = New System.Drawing.Point(4, 22)
        Me.tbpPersonalInformation.Name = "tbpPersonalInformation"
        Me.tbpPersonalInformation.Size = New System.Drawing.Size(654, 715)
        Me.tbpPersonalInformation.TabIndex = 0
        Me.tbpPersonalInformation.Tag = ""
        Me.tbpPersonalInformation.Text = "Persönliche Angaben"
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Location = New System.Drawing.Point(9, 595)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(628, 46)
        Me.GrpCobe.TabIndex = 42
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
        Me.lblCobe.Size = New System.Drawing.Size(295, 17)
        Me.lblCobe.TabIndex = 4
        '
        'fmeRLOResults
        '
        Me.fmeRLOResults.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRLOResults.Controls.Add(Me.cmdInfoResults)
        Me.fmeRLOResults.Controls.Add(Me.optRLO)
        Me.fmeRLOResults.Controls.Add(Me.lblRLOLifeAssured2)
        Me.fmeRLOResults.Controls.Add(Me.lblRLOLifeAssured1)
        Me.fmeRLOResults.Controls.Add(Me.lblRLORP)
        Me.fmeRLOResults.Controls.Add(Me.lblRLOSumAssured)
        Me.fmeRLOResults.Controls.Add(Me.lblRLOLife1SumAssured)
        Me.fmeRLOResults.Controls.Add(Me.lblRLORegularPremium)
        Me.fmeRLOResults.Controls.Add(Me.lblRLOLife2SumAssured)
        Me.fmeRLOResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRLOResults.Location = New System.Drawing.Point(5, 455)
        Me.fmeRLOResults.Name = "fmeRLOResults"
        Me.fmeRLOResults.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRLOResults.Size = New System.Drawing.Size(636, 93)
        Me.fmeRLOResults.TabIndex = 41
        Me.fmeRLOResults.TabStop = False
        Me.fmeRLOResults.Text = "Alternatives Angebot mit erweiterten Leistungen"
        Me.fmeRLOResults.Visible = False
        '
        'cmdInfoResults
        '
        Me.cmdInfoResults.Image = CType(resources.GetObject("cmdInfoResults.Image"), System.Drawing.Image)
        Me.cmdInfoResults.Location = New System.Drawing.Point(592, 37)
        Me.cmdInfoResults.Name = "cmdInfoResults"
        Me.cmdInfoResults.Size = New System.Drawing.Size(40, 40)
        Me.cmdInfoResults.TabIndex = 183
        Me.cmdInfoResults.UseVisualStyleBackColor = True
        '
        'optRLO
        '
        Me.optRLO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRLO.Location = New System.Drawing.Point(447, 14)
        Me.optRLO.Name = "optRLO"
        Me.optRLO.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optRLO.Size = New System.Drawing.Size(185, 17)
        Me.optRLO.TabIndex = 28
        Me.optRLO.TabStop = True
        Me.optRLO.Text = "RISIKOLEBEN optimal wählen"
        Me.optRLO.UseVisualStyleBackColor = True
        '
        'lblRLOLifeAssured2
        '
        Me.lblRLOLifeAssured2.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLOLifeAssured2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLOLifeAssured2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRLOLifeAssured2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLOLifeAssured2.Location = New System.Drawing.Point(373, 41)
        Me.lblRLOLifeAssured2.Name = "lblRLOLifeAssured2"
        Me.lblRLOLifeAssured2.Size = New System.Drawing.Size(170, 17)
        Me.lblRLOLifeAssured2.TabIndex = 181
        Me.lblRLOLifeAssured2.Text = "Zweite zu versichernde Person"
        Me.lblRLOLifeAssured2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRLOLifeAssured2.Visible = False
        '
        'lblRLOLifeAssured1
        '
        Me.lblRLOLifeAssured1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLOLifeAssured1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLOLifeAssured1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRLOLifeAssured1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLOLifeAssured1.Location = New System.Drawing.Point(176, 41)
        Me.lblRLOLifeAssured1.Name = "lblRLOLifeAssured1"
        Me.lblRLOLifeAssured1.Size = New System.Drawing.Size(170, 17)
        Me.lblRLOLifeAssured1.TabIndex = 180
        Me.lblRLOLifeAssured1.Text = "Erste zu versichernde Person"
        Me.lblRLOLifeAssured1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRLOLifeAssured1.Visible = False
        '
        'lblRLORP
        '
        Me.lblRLORP.Location = New System.Drawing.Point(23, 22)
        Me.lblRLORP.Name = "lblRLORP"
        Me.lblRLORP.Size = New System.Drawing.Size(145, 17)
        Me.lblRLORP.TabIndex = 40
        Me.lblRLORP.Text = "Beitrag:"
        Me.lblRLORP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRLOSumAssured
        '
        Me.lblRLOSumAssured.Location = New System.Drawing.Point(24, 59)
        Me.lblRLOSumAssured.Name = "lblRLOSumAssured"
        Me.lblRLOSumAssured.Size = New System.Drawing.Size(144, 17)
        Me.lblRLOSumAssured.TabIndex = 42
        Me.lblRLOSumAssured.Text = "Versicherungssumme:"
        Me.lblRLOSumAssured.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRLOLife1SumAssured
        '
        Me.lblRLOLife1SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRLOLife1SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRLOLife1SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLOLife1SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLOLife1SumAssured.Location = New System.Drawing.Point(176, 60)
        Me.lblRLOLife1SumAssured.Name = "lblRLOLife1SumAssured"
        Me.lblRLOLife1SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblRLOLife1SumAssured.TabIndex = 45
        '
        'lblRLORegularPremium
        '
        Me.lblRLORegularPremium.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRLORegularPremium.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRLORegularPremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLORegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLORegularPremium.Location = New System.Drawing.Point(176, 21)
        Me.lblRLORegularPremium.Name = "lblRLORegularPremium"
        Me.lblRLORegularPremium.Size = New System.Drawing.Size(97, 17)
        Me.lblRLORegularPremium.TabIndex = 44
        '
        'lblRLOLife2SumAssured
        '
        Me.lblRLOLife2SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRLOLife2SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRLOLife2SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLOLife2SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLOLife2SumAssured.Location = New System.Drawing.Point(373, 59)
        Me.lblRLOLife2SumAssured.Name = "lblRLOLife2SumAssured"
        Me.lblRLOLife2SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblRLOLife2SumAssured.TabIndex = 43
        Me.lblRLOLife2SumAssured.Visible = False
        '
        'lblUserHelpLineTabPI
        '
        Me.lblUserHelpLineTabPI.BackColor = System.Drawing.SystemColors.Control
        Me.lblUserHelpLineTabPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserHelpLineTabPI.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserHelpLineTabPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserHelpLineTabPI.Location = New System.Drawing.Point(20, 552)
        Me.lblUserHelpLineTabPI.Name = "lblUserHelpLineTabPI"
        Me.lblUserHelpLineTabPI.Size = New System.Drawing.Size(553, 27)
        Me.lblUserHelpLineTabPI.TabIndex = 5
        Me.lblUserHelpLineTabPI.Text = "Beispielrechnung jetzt ausdrucken oder online einen Antrag erzeugen"
        Me.lblUserHelpLineTabPI.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblUserHelpLineTabPI.Visible = False
        '
        'fmeRLKResults
        '
        Me.fmeRLKResults.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRLKResults.Controls.Add(Me.optRLK)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKLifeAssured2)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKLifeAssured1)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKRP)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKSumAssured)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKLife1SumAssured)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKRegularPremium)
        Me.fmeRLKResults.Controls.Add(Me.lblRLKLife2SumAssured)
        Me.fmeRLKResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRLKResults.Location = New System.Drawing.Point(3, 356)
        Me.fmeRLKResults.Name = "fmeRLKResults"
        Me.fmeRLKResults.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRLKResults.Size = New System.Drawing.Size(638, 93)
        Me.fmeRLKResults.TabIndex = 40
        Me.fmeRLKResults.TabStop = False
        Me.fmeRLKResults.Text = "Ergebnis"
        Me.fmeRLKResults.Visible = False
        '
        'optRLK
        '
        Me.optRLK.Checked = True
        Me.optRLK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRLK.Location = New System.Drawing.Point(447, 16)
        Me.optRLK.Name = "optRLK"
        Me.optRLK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optRLK.Size = New System.Drawing.Size(185, 17)
        Me.optRLK.TabIndex = 27
        Me.optRLK.TabStop = True
        Me.optRLK.Text = "RISIKOLEBEN komfort wählen"
        Me.optRLK.UseVisualStyleBackColor = True
        '
        'lblRLKLifeAssured2
        '
        Me.lblRLKLifeAssured2.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLKLifeAssured2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLKLifeAssured2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRLKLifeAssured2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLKLifeAssured2.Location = New System.Drawing.Point(373, 41)
        Me.lblRLKLifeAssured2.Name = "lblRLKLifeAssured2"
        Me.lblRLKLifeAssured2.Size = New System.Drawing.Size(170, 17)
        Me.lblRLKLifeAssured2.TabIndex = 181
        Me.lblRLKLifeAssured2.Text = "Zweite zu versichernde Person"
        Me.lblRLKLifeAssured2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRLKLifeAssured2.Visible = False
        '
        'lblRLKLifeAssured1
        '
        Me.lblRLKLifeAssured1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLKLifeAssured1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLKLifeAssured1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRLKLifeAssured1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLKLifeAssured1.Location = New System.Drawing.Point(176, 41)
        Me.lblRLKLifeAssured1.Name = "lblRLKLifeAssured1"
        Me.lblRLKLifeAssured1.Size = New System.Drawing.Size(170, 17)
        Me.lblRLKLifeAssured1.TabIndex = 180
        Me.lblRLKLifeAssured1.Text = "Erste zu versichernde Person"
        Me.lblRLKLifeAssured1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRLKLifeAssured1.Visible = False
        '
        'lblRLKRP
        '
        Me.lblRLKRP.Location = New System.Drawing.Point(25, 22)
        Me.lblRLKRP.Name = "lblRLKRP"
        Me.lblRLKRP.Size = New System.Drawing.Size(145, 17)
        Me.lblRLKRP.TabIndex = 40
        Me.lblRLKRP.Text = "Beitrag:"
        Me.lblRLKRP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRLKSumAssured
        '
        Me.lblRLKSumAssured.Location = New System.Drawing.Point(26, 61)
        Me.lblRLKSumAssured.Name = "lblRLKSumAssured"
        Me.lblRLKSumAssured.Size = New System.Drawing.Size(144, 17)
        Me.lblRLKSumAssured.TabIndex = 42
        Me.lblRLKSumAssured.Text = "Versicherungssumme:"
        Me.lblRLKSumAssured.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRLKLife1SumAssured
        '
        Me.lblRLKLife1SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRLKLife1SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRLKLife1SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLKLife1SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLKLife1SumAssured.Location = New System.Drawing.Point(176, 60)
        Me.lblRLKLife1SumAssured.Name = "lblRLKLife1SumAssured"
        Me.lblRLKLife1SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblRLKLife1SumAssured.TabIndex = 45
        '
        'lblRLKRegularPremium
        '
        Me.lblRLKRegularPremium.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRLKRegularPremium.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRLKRegularPremium.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLKRegularPremium.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLKRegularPremium.Location = New System.Drawing.Point(176, 21)
        Me.lblRLKRegularPremium.Name = "lblRLKRegularPremium"
        Me.lblRLKRegularPremium.Size = New System.Drawing.Size(97, 17)
        Me.lblRLKRegularPremium.TabIndex = 44
        '
        'lblRLKLife2SumAssured
        '
        Me.lblRLKLife2SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRLKLife2SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRLKLife2SumAssured.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLKLife2SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLKLife2SumAssured.Location = New System.Drawing.Point(373, 59)
        Me.lblRLKLife2SumAssured.Name = "lblRLKLife2SumAssured"
        Me.lblRLKLife2SumAssured.Size = New System.Drawing.Size(97, 17)
        Me.lblRLKLife2SumAssured.TabIndex = 43
        Me.lblRLKLife2SumAssured.Visible = False
        '
        'fmeBenefitsAssured
        '
        Me.fmeBenefitsAssured.Controls.Add(Me.cmdInfoBenefitBasis)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblSumAssuredLifeCover)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblLifeCoverRatio)
        Me.fmeBenefitsAssured.Controls.Add(Me.txtLife2SumAssuredLifeCover)
        Me.fmeBenefitsAssured.Controls.Add(Me.txtLife1SumAssuredLifeCover)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblPercent2)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblPercent1)
        Me.fmeBenefitsAssured.Controls.Add(Me.txtLife2LifeCoverRatio)
        Me.fmeBenefitsAssured.Controls.Add(Me.txtLife1LifeCoverRatio)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblLifeAssured2)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblLifeAssured1)
        Me.fmeBenefitsAssured.Controls.Add(Me.Line)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblBenefitBasis)
        Me.fmeBenefitsAssured.Controls.Add(Me.cmbBenefitBasis)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblPolicyTerm)
        Me.fmeBenefitsAssured.Controls.Add(Me.cmbPolicyTerm)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblIndexationRate)
        Me.fmeBenefitsAssured.Controls.Add(Me.cmbIndexationRate)
        Me.fmeBenefitsAssured.Controls.Add(Me.txtCalculationBasisAmount)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblCalculationBasis)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblCalculationBasisAmount)
        Me.fmeBenefitsAssured.Controls.Add(Me.cmbCalculationBasis)
        Me.fmeBenefitsAssured.Controls.Add(Me.cmbPremiumFrequency)
        Me.fmeBenefitsAssured.Controls.Add(Me.lblPremiumFrequency)
        Me.fmeBenefitsAssured.Location = New System.Drawing.Point(3, 197)
        Me.fmeBenefitsAssured.Name = "fmeBenefitsAssured"
        Me.fmeBenefitsAssured.Size = New System.Drawing.Size(638, 153)
        Me.fmeBenefitsAssured.TabIndex = 15
        Me.fmeBenefitsAssured.TabStop = False
        Me.fmeBenefitsAssured.Text = "Versicherte Leistung(en)"
        '
        'cmdInfoBenefitBasis
        '
        Me.cmdInfoBenefitBasis.Image = CType(resources.GetObject("cmdInfoBenefitBasis.Image"), System.Drawing.Image)
        Me.cmdInfoBenefitBasis.Location = New System.Drawing.Point(605, 38)
        Me.cmdInfoBenefitBasis.Name = "cmdInfoBenefitBasis"
        Me.cmdInfoBenefitBasis.Size = New System.Drawing.Size(27, 27)
        Me.cmdInfoBenefitBasis.TabIndex = 20
        Me.cmdInfoBenefitBasis.UseVisualStyleBackColor = True
        '
        'lblSumAssuredLifeCover
        '
        Me.lblSumAssuredLifeCover.Location = New System.Drawing.Point(9, 144)
        Me.lblSumAssuredLifeCover.Name = "lblSumAssuredLifeCover"
        Me.lblSumAssuredLifeCover.Size = New System.Drawing.Size(161, 17)
        Me.lblSumAssuredLifeCover.TabIndex = 188
        Me.lblSumAssuredLifeCover.Text = "Versicherungssumme:"
        Me.lblSumAssuredLifeCover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLifeCoverRatio
        '
        Me.lblLifeCoverRatio.Location = New System.Drawing.Point(6, 124)
        Me.lblLifeCoverRatio.Name = "lblLifeCoverRatio"
        Me.lblLifeCoverRatio.Size = New System.Drawing.Size(164, 17)
        Me.lblLifeCoverRatio.TabIndex = 187
        Me.lblLifeCoverRatio.Text = "Verhältnis Absicherungshöhe:"
        Me.lblLifeCoverRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife2SumAssuredLifeCover
        '
        Me.txtLife2SumAssuredLifeCover.AcceptsReturn = True
        Me.txtLife2SumAssuredLifeCover.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLife2SumAssuredLifeCover.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLife2SumAssuredLifeCover.Location = New System.Drawing.Point(375, 142)
        Me.txtLife2SumAssuredLifeCover.MaxLength = 10
        Me.txtLife2SumAssuredLifeCover.Name = "txtLife2SumAssuredLifeCover"
        Me.txtLife2SumAssuredLifeCover.Size = New System.Drawing.Size(133, 20)
        Me.txtLife2SumAssuredLifeCover.TabIndex = 26
        '
        'txtLife1SumAssuredLifeCover
        '
        Me.txtLife1SumAssuredLifeCover.AcceptsReturn = True
        Me.txtLife1SumAssuredLifeCover.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLife1SumAssuredLifeCover.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLife1SumAssuredLifeCover.Location = New System.Drawing.Point(176, 142)
        Me.txtLife1SumAssuredLifeCover.MaxLength = 10
        Me.txtLife1SumAssuredLifeCover.Name = "txtLife1SumAssuredLifeCover"
        Me.txtLife1SumAssuredLifeCover.Size = New System.Drawing.Size(133, 20)
        Me.txtLife1SumAssuredLifeCover.TabIndex = 25
        '
        'lblPercent2
        '
        Me.lblPercent2.Location = New System.Drawing.Point(425, 124)
        Me.lblPercent2.Name = "lblPercent2"
        Me.lblPercent2.Size = New System.Drawing.Size(15, 17)
        Me.lblPercent2.TabIndex = 184
        Me.lblPercent2.Text = "%"
        Me.lblPercent2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent1
        '
        Me.lblPercent1.Location = New System.Drawing.Point(226, 124)
        Me.lblPercent1.Name = "lblPercent1"
        Me.lblPercent1.Size = New System.Drawing.Size(14, 17)
        Me.lblPercent1.TabIndex = 183
        Me.lblPercent1.Text = "%"
        Me.lblPercent1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife2LifeCoverRatio
        '
        Me.txtLife2LifeCoverRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtLife2LifeCoverRatio.Enabled = False
        Me.txtLife2LifeCoverRatio.Location = New System.Drawing.Point(375, 122)
        Me.txtLife2LifeCoverRatio.MaxLength = 2
        Me.txtLife2LifeCoverRatio.Name = "txtLife2LifeCoverRatio"
        Me.txtLife2LifeCoverRatio.Size = New System.Drawing.Size(49, 20)
        Me.txtLife2LifeCoverRatio.TabIndex = 24
        '
        'txtLife1LifeCoverRatio
        '
        Me.txtLife1LifeCoverRatio.Location = New System.Drawing.Point(176, 122)
        Me.txtLife1LifeCoverRatio.MaxLength = 2
        Me.txtLife1LifeCoverRatio.Name = "txtLife1LifeCoverRatio"
        Me.txtLife1LifeCoverRatio.Size = New System.Drawing.Size(49, 20)
        Me.txtLife1LifeCoverRatio.TabIndex = 23
        '
        'lblLifeAssured2
        '
        Me.lblLifeAssured2.BackColor = System.Drawing.SystemColors.Control
        Me.lblLifeAssured2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLifeAssured2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeAssured2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLifeAssured2.Location = New System.Drawing.Point(375, 103)
        Me.lblLifeAssured2.Name = "lblLifeAssured2"
        Me.lblLifeAssured2.Size = New System.Drawing.Size(195, 17)
        Me.lblLifeAssured2.TabIndex = 179
        Me.lblLifeAssured2.Text = "Zweite zu versichernde Person"
        Me.lblLifeAssured2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLifeAssured2.Visible = False
        '
        'lblLifeAssured1
        '
        Me.lblLifeAssured1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLifeAssured1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLifeAssured1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeAssured1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLifeAssured1.Location = New System.Drawing.Point(176, 103)
        Me.lblLifeAssured1.Name = "lblLifeAssured1"
        Me.lblLifeAssured1.Size = New System.Drawing.Size(193, 17)
        Me.lblLifeAssured1.TabIndex = 178
        Me.lblLifeAssured1.Text = "Erste zu versichernde Person"
        Me.lblLifeAssured1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Line
        '
        Me.Line.BackColor = System.Drawing.SystemColors.ControlText
        Me.Line.Location = New System.Drawing.Point(57, 100)
        Me.Line.Name = "Line"
        Me.Line.Size = New System.Drawing.Size(525, 1)
        Me.Line.TabIndex = 177
        Me.Line.Text = "Label1"
        '
        'lblBenefitBasis
        '
        Me.lblBenefitBasis.Location = New System.Drawing.Point(311, 43)
        Me.lblBenefitBasis.Name = "lblBenefitBasis"
        Me.lblBenefitBasis.Size = New System.Drawing.Size(71, 17)
        Me.lblBenefitBasis.TabIndex = 46
        Me.lblBenefitBasis.Text = "Leistung bei:"
        Me.lblBenefitBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBenefitBasis
        '
        Me.cmbBenefitBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBenefitBasis.Location = New System.Drawing.Point(385, 42)
        Me.cmbBenefitBasis.Name = "cmbBenefitBasis"
        Me.cmbBenefitBasis.Size = New System.Drawing.Size(214, 21)
        Me.cmbBenefitBasis.TabIndex = 19
        '
        'lblPolicyTerm
        '
        Me.lblPolicyTerm.Location = New System.Drawing.Point(12, 70)
        Me.lblPolicyTerm.Name = "lblPolicyTerm"
        Me.lblPolicyTerm.Size = New System.Drawing.Size(245, 17)
        Me.lblPolicyTerm.TabIndex = 44
        Me.lblPolicyTerm.Text = "Versicherungsdauer in Jahren:"
        Me.lblPolicyTerm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPolicyTerm
        '
        Me.cmbPolicyTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPolicyTerm.Location = New System.Drawing.Point(260, 69)
        Me.cmbPolicyTerm.Name = "cmbPolicyTerm"
        Me.cmbPolicyTerm.Size = New System.Drawing.Size(49, 21)
        Me.cmbPolicyTerm.TabIndex = 21
        '
        'lblIndexationRate
        '
        Me.lblIndexationRate.Location = New System.Drawing.Point(329, 67)
        Me.lblIndexationRate.Name = "lblIndexationRate"
        Me.lblIndexationRate.Size = New System.Drawing.Size(221, 27)
        Me.lblIndexationRate.TabIndex = 41
        Me.lblIndexationRate.Text = "Planmäßige Erhöhung der Versicherungssumme:"
        Me.lblIndexationRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbIndexationRate
        '
        Me.cmbIndexationRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndexationRate.Location = New System.Drawing.Point(556, 69)
        Me.cmbIndexationRate.Name = "cmbIndexationRate"
        Me.cmbIndexationRate.Size = New System.Drawing.Size(43, 21)
        Me.cmbIndexationRate.TabIndex = 22
        '
        'txtCalculationBasisAmount
        '
        Me.txtCalculationBasisAmount.AcceptsReturn = True
        Me.txtCalculationBasisAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCalculationBasisAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCalculationBasisAmount.Location = New System.Drawing.Point(489, 15)
        Me.txtCalculationBasisAmount.MaxLength = 8
        Me.txtCalculationBasisAmount.Name = "txtCalculationBasisAmount"
        Me.txtCalculationBasisAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtCalculationBasisAmount.TabIndex = 17
        '
        'lblCalculationBasis
        '
        Me.lblCalculationBasis.Location = New System.Drawing.Point(6, 15)
        Me.lblCalculationBasis.Name = "lblCalculationBasis"
        Me.lblCalculationBasis.Size = New System.Drawing.Size(125, 21)
        Me.lblCalculationBasis.TabIndex = 23
        Me.lblCalculationBasis.Text = "Berechnungsgrundlage:"
        Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalculationBasisAmount
        '
        Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(368, 18)
        Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
        Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(117, 17)
        Me.lblCalculationBasisAmount.TabIndex = 25
        Me.lblCalculationBasisAmount.Text = "Betrag:"
        Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculationBasis
        '
        Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationBasis.Location = New System.Drawing.Point(135, 15)
        Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
        Me.cmbCalculationBasis.Size = New System.Drawing.Size(174, 21)
        Me.cmbCalculationBasis.TabIndex = 16
        '
        'cmbPremiumFrequency
        '
        Me.cmbPremiumFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPremiumFrequency.Location = New System.Drawing.Point(135, 42)
        Me.cmbPremiumFrequency.Name = "cmbPremiumFrequency"
        Me.cmbPremiumFrequency.Size = New System.Drawing.Size(174, 21)
        Me.cmbPremiumFrequency.TabIndex = 18
        '
        'lblPremiumFrequency
        '
        Me.lblPremiumFrequency.Location = New System.Drawing.Point(17, 43)
        Me.lblPremiumFrequency.Name = "lblPremiumFrequency"
        Me.lblPremiumFrequency.Size = New System.Drawing.Size(114, 17)
        Me.lblPremiumFrequency.TabIndex = 27
        Me.lblPremiumFrequency.Text = "Zahlungsweise:"
        Me.lblPremiumFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmePersonalInformation
        '
        Me.fmePersonalInformation.Controls.Add(Me.fmeLifeAssured1)
        Me.fmePersonalInformation.Controls.Add(Me.fmeLifeAssured2)
        Me.fmePersonalInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmePersonalInformation.Location = New System.Drawing.Point(3, 12)
        Me.fmePersonalInformation.Name = "fmePersonalInformation"
        Me.fmePersonalInformation.Size = New System.Drawing.Size(638, 129)
        Me.fmePersonalInformation.TabIndex = 1
        Me.fmePersonalInformation.TabStop = False
        Me.fmePersonalInformation.Tag = ""
        Me.fmePersonalInformation.Text = "Persönliche Angaben"
        '
        'fmeLifeAssured1
        '
        Me.fmeLifeAssured1.Controls.Add(Me.cmdNonSmoker1)
        Me.fmeLifeAssured1.Controls.Add(Me.cmdMotorcyclist1)
        Me.fmeLifeAssured1.Controls.Add(Me.chkLife1IsMotorcyclist)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLife1IsMotorcyclist)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLife1DateOfBirth)
        Me.fmeLifeAssured1.Controls.Add(Me.lblAgeAtCommencement1)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLife1IsNonSmoker)
        Me.fmeLifeAssured1.Controls.Add(Me.dtLife1DateOfBirth)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLifeAssured1AgeAtCommencement)
        Me.fmeLifeAssured1.Controls.Add(Me.chkLife1IsNonSmoker)
        Me.fmeLifeAssured1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeLifeAssured1.Location = New System.Drawing.Point(6, 15)
        Me.fmeLifeAssured1.Name = "fmeLifeAssured1"
        Me.fmeLifeAssured1.Size = New System.Drawing.Size(626, 42)
        Me.fmeLifeAssured1.TabIndex = 2
        Me.fmeLifeAssured1.TabStop = False
        Me.fmeLifeAssured1.Text = "Erste zu versichernde Person"
        '
        'cmdNonSmoker1
        '
        Me.cmdNonSmoker1.Image = CType(resources.GetObject("cmdNonSmoker1.Image"), System.Drawing.Image)
        Me.cmdNonSmoker1.Location = New System.Drawing.Point(432, 11)
        Me.cmdNonSmoker1.Name = "cmdNonSmoker1"
        Me.cmdNonSmoker1.Size = New System.Drawing.Size(27, 27)
        Me.cmdNonSmoker1.TabIndex = 5
        Me.cmdNonSmoker1.UseVisualStyleBackColor = True
        '
        'cmdMotorcyclist1
        '
        Me.cmdMotorcyclist1.Image = CType(resources.GetObject("cmdMotorcyclist1.Image"), System.Drawing.Image)
        Me.cmdMotorcyclist1.Location = New System.Drawing.Point(586, 11)
        Me.cmdMotorcyclist1.Name = "cmdMotorcyclist1"
        Me.cmdMotorcyclist1.Size = New System.Drawing.Size(27, 27)
        Me.cmdMotorcyclist1.TabIndex = 7
        Me.cmdMotorcyclist1.UseVisualStyleBackColor = True
        '
        'chkLife1IsMotorcyclist
        '
        Me.chkLife1IsMotorcyclist.Location = New System.Drawing.Point(564, 19)
        Me.chkLife1IsMotorcyclist.Name = "chkLife1IsMotorcyclist"
        Me.chkLife1IsMotorcyclist.Size = New System.Drawing.Size(14, 17)
        Me.chkLife1IsMotorcyclist.TabIndex = 6
        Me.chkLife1IsMotorcyclist.UseVisualStyleBackColor = True
        '
        'lblLife1IsMotorcyclist
        '
        Me.lblLife1IsMotorcyclist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLife1IsMotorcyclist.Location = New System.Drawing.Point(467, 16)
        Me.lblLife1IsMotorcyclist.Name = "lblLife1IsMotorcyclist"
        Me.lblLife1IsMotorcyclist.Size = New System.Drawing.Size(89, 17)
        Me.lblLife1IsMotorcyclist.TabIndex = 7
        Me.lblLife1IsMotorcyclist.Text = "Motorradfahrer:"
        Me.lblLife1IsMotorcyclist.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLife1DateOfBirth
        '
        Me.lblLife1DateOfBirth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLife1DateOfBirth.Location = New System.Drawing.Point(17, 19)
        Me.lblLife1DateOfBirth.Name = "lblLife1DateOfBirth"
        Me.lblLife1DateOfBirth.Size = New System.Drawing.Size(104, 17)
        Me.lblLife1DateOfBirth.TabIndex = 1
        Me.lblLife1DateOfBirth.Text = "Geburtsdatum:"
        Me.lblLife1DateOfBirth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAgeAtCommencement1
        '
        Me.lblAgeAtCommencement1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgeAtCommencement1.Location = New System.Drawing.Point(204, 18)
        Me.lblAgeAtCommencement1.Name = "lblAgeAtCommencement1"
        Me.lblAgeAtCommencement1.Size = New System.Drawing.Size(68, 17)
        Me.lblAgeAtCommencement1.TabIndex = 3
        Me.lblAgeAtCommencement1.Text = "Eintrittsalter:"
        Me.lblAgeAtCommencement1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLife1IsNonSmoker
        '
        Me.lblLife1IsNonSmoker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLife1IsNonSmoker.Location = New System.Drawing.Point(329, 18)
        Me.lblLife1IsNonSmoker.Name = "lblLife1IsNonSmoker"
        Me.lblLife1IsNonSmoker.Size = New System.Drawing.Size(73, 17)
        Me.lblLife1IsNonSmoker.TabIndex = 5
        Me.lblLife1IsNonSmoker.Text = "Nichtraucher:"
        Me.lblLife1IsNonSmoker.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtLife1DateOfBirth
        '
        Me.dtLife1DateOfBirth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtLife1DateOfBirth.Location = New System.Drawing.Point(129, 15)
        Me.dtLife1DateOfBirth.Mask = "00-00-0000"
        Me.dtLife1DateOfBirth.Name = "dtLife1DateOfBirth"
        Me.dtLife1DateOfBirth.Size = New System.Drawing.Size(63, 20)
        Me.dtLife1DateOfBirth.TabIndex = 3
        '
        'lblLifeAssured1AgeAtCommencement
        '
        Me.lblLifeAssured1AgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLifeAssured1AgeAtCommencement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeAssured1AgeAtCommencement.Location = New System.Drawing.Point(280, 15)
        Me.lblLifeAssured1AgeAtCommencement.Name = "lblLifeAssured1AgeAtCommencement"
        Me.lblLifeAssured1AgeAtCommencement.Size = New System.Drawing.Size(41, 20)
        Me.lblLifeAssured1AgeAtCommencement.TabIndex = 4
        Me.lblLifeAssured1AgeAtCommencement.Text = "0"
        Me.lblLifeAssured1AgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLife1IsNonSmoker
        '
        Me.chkLife1IsNonSmoker.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLife1IsNonSmoker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLife1IsNonSmoker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLife1IsNonSmoker.Location = New System.Drawing.Point(410, 18)
        Me.chkLife1IsNonSmoker.Name = "chkLife1IsNonSmoker"
        Me.chkLife1IsNonSmoker.Size = New System.Drawing.Size(14, 17)
        Me.chkLife1IsNonSmoker.TabIndex = 4
        Me.chkLife1IsNonSmoker.UseVisualStyleBackColor = False
        '
        'fmeLifeAssured2
        '
        Me.fmeLifeAssured2.Controls.Add(Me.cmdNonSmoker2)
        Me.fmeLifeAssured2.Controls.Add(Me.cmdMotorcyclist2)
        Me.fmeLifeAssured2.Controls.Add(Me.chkLife2IsMotorcyclist)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLife2IsMotorcyclist)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLife2DateOfBirth)
        Me.fmeLifeAssured2.Controls.Add(Me.lblAgeAtCommencement2)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLife2IsNonSmoker)
        Me.fmeLifeAssured2.Controls.Add(Me.dtLife2DateOfBirth)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLifeAssured2AgeAtCommencement)
        Me.fmeLifeAssured2.Controls.Add(Me.chkLife2IsNonSmoker)
        Me.fmeLifeAssured2.Controls.Add(Me.chkIsSecondLife)
        Me.fmeLifeAssured2.Location = New System.Drawing.Point(6, 69)
        Me.fmeLifeAssured2.Name = "fmeLifeAssured2"
        Me.fmeLifeAssured2.Size = New System.Drawing.Size(626, 44)
        Me.fmeLifeAssured2.TabIndex = 7
        Me.fmeLifeAssured2.TabStop = False
        Me.fmeLifeAssured2.Text = "GroupBox2"
        '
        'cmdNonSmoker2
        '
        Me.cmdNonSmoker2.Enabled = False
        Me.cmdNonSmoker2.Image = CType(resources.GetObject("cmdNonSmoker2.Image"), System.Drawing.Image)
        Me.cmdNonSmoker2.Location = New System.Drawing.Point(432, 12)
        Me.cmdNonSmoker2.Name = "cmdNonSmoker2"
        Me.cmdNonSmoker2.Size = New System.Drawing.Size(27, 27)
        Me.cmdNonSmoker2.TabIndex = 11
        Me.cmdNonSmoker2.UseVisualStyleBackColor = True
        '
        'cmdMotorcyclist2
        '
        Me.cmdMotorcyclist2.Enabled = False
        Me.cmdMotorcyclist2.Image = CType(resources.GetObject("cmdMotorcyclist2.Image"), System.Drawing.Image)
        Me.cmdMotorcyclist2.Location = New System.Drawing.Point(586, 12)
        Me.cmdMotorcyclist2.Name = "cmdMotorcyclist2"
        Me.cmdMotorcyclist2.Size = New System.Drawing.Size(27, 27)
        Me.cmdMotorcyclist2.TabIndex = 13
        Me.cmdMotorcyclist2.UseVisualStyleBackColor = True
        '
        'chkLife2IsMotorcyclist
        '
        Me.chkLife2IsMotorcyclist.Enabled = False
        Me.chkLife2IsMotorcyclist.Location = New System.Drawing.Point(564, 20)
        Me.chkLife2IsMotorcyclist.Name = "chkLife2IsMotorcyclist"
        Me.chkLife2IsMotorcyclist.Size = New System.Drawing.Size(14, 17)
        Me.chkLife2IsMotorcyclist.TabIndex = 12
        Me.chkLife2IsMotorcyclist.UseVisualStyleBackColor = True
        '
        'lblLife2IsMotorcyclist
        '
        Me.lblLife2IsMotorcyclist.Enabled = False
        Me.lblLife2IsMotorcyclist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLife2IsMotorcyclist.Location = New System.Drawing.Point(467, 19)
        Me.lblLife2IsMotorcyclist.Name = "lblLife2IsMotorcyclist"
        Me.lblLife2IsMotorcyclist.Size = New System.Drawing.Size(89, 17)
        Me.lblLife2IsMotorcyclist.TabIndex = 7
        Me.lblLife2IsMotorcyclist.Text = "Motorradfahrer:"
        Me.lblLife2IsMotorcyclist.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLife2DateOfBirth
        '
        Me.lblLife2DateOfBirth.Enabled = False
        Me.lblLife2DateOfBirth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLife2DateOfBirth.Location = New System.Drawing.Point(20, 20)
        Me.lblLife2DateOfBirth.Name = "lblLife2DateOfBirth"
        Me.lblLife2DateOfBirth.Size = New System.Drawing.Size(101, 17)
        Me.lblLife2DateOfBirth.TabIndex = 1
        Me.lblLife2DateOfBirth.Text = "Geburtsdatum:"
        Me.lblLife2DateOfBirth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAgeAtCommencement2
        '
        Me.lblAgeAtCommencement2.Enabled = False
        Me.lblAgeAtCommencement2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgeAtCommencement2.Location = New System.Drawing.Point(204, 19)
        Me.lblAgeAtCommencement2.Name = "lblAgeAtCommencement2"
        Me.lblAgeAtCommencement2.Size = New System.Drawing.Size(68, 17)
        Me.lblAgeAtCommencement2.TabIndex = 3
        Me.lblAgeAtCommencement2.Text = "Eintrittsalter:"
        Me.lblAgeAtCommencement2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLife2IsNonSmoker
        '
        Me.lblLife2IsNonSmoker.Enabled = False
        Me.lblLife2IsNonSmoker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLife2IsNonSmoker.Location = New System.Drawing.Point(329, 19)
        Me.lblLife2IsNonSmoker.Name = "lblLife2IsNonSmoker"
        Me.lblLife2IsNonSmoker.Size = New System.Drawing.Size(73, 17)
        Me.lblLife2IsNonSmoker.TabIndex = 5
        Me.lblLife2IsNonSmoker.Text = "Nichtraucher:"
        Me.lblLife2IsNonSmoker.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtLife2DateOfBirth
        '
        Me.dtLife2DateOfBirth.Enabled = False
        Me.dtLife2DateOfBirth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtLife2DateOfBirth.Location = New System.Drawing.Point(129, 16)
        Me.dtLife2DateOfBirth.Mask = "00-00-0000"
        Me.dtLife2DateOfBirth.Name = "dtLife2DateOfBirth"
        Me.dtLife2DateOfBirth.Size = New System.Drawing.Size(63, 20)
        Me.dtLife2DateOfBirth.TabIndex = 9
        '
        'lblLifeAssured2AgeAtCommencement
        '
        Me.lblLifeAssured2AgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLifeAssured2AgeAtCommencement.Enabled = False
        Me.lblLifeAssured2AgeAtCommencement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeAssured2AgeAtCommencement.Location = New System.Drawing.Point(280, 16)
        Me.lblLifeAssured2AgeAtCommencement.Name = "lblLifeAssured2AgeAtCommencement"
        Me.lblLifeAssured2AgeAtCommencement.Size = New System.Drawing.Size(41, 20)
        Me.lblLifeAssured2AgeAtCommencement.TabIndex = 10
        Me.lblLifeAssured2AgeAtCommencement.Text = "0"
        Me.lblLifeAssured2AgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLife2IsNonSmoker
        '
        Me.chkLife2IsNonSmoker.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLife2IsNonSmoker.Enabled = False
        Me.chkLife2IsNonSmoker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLife2IsNonSmoker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLife2IsNonSmoker.Location = New System.Drawing.Point(410, 19)
        Me.chkLife2IsNonSmoker.Name = "chkLife2IsNonSmoker"
        Me.chkLife2IsNonSmoker.Size = New System.Drawing.Size(14, 17)
        Me.chkLife2IsNonSmoker.TabIndex = 10
        Me.chkLife2IsNonSmoker.UseVisualStyleBackColor = False
        '
        'chkIsSecondLife
        '
        Me.chkIsSecondLife.AutoSize = True
        Me.chkIsSecondLife.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsSecondLife.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsSecondLife.Enabled = False
        Me.chkIsSecondLife.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSecondLife.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsSecondLife.Location = New System.Drawing.Point(9, -1)
        Me.chkIsSecondLife.Name = "chkIsSecondLife"
        Me.chkIsSecondLife.Size = New System.Drawing.Size(199, 17)
        Me.chkIsSecondLife.TabIndex = 8
        Me.chkIsSecondLife.Text = "Zweite zu versichernde Person"
        Me.chkIsSecondLife.UseVisualStyleBackColor = False
        '
        'fmeGeneralInformation
        '
        Me.fmeGeneralInformation.BackColor = System.Drawing.SystemColors.Control
        Me.fmeGeneralInformation.Controls.Add(Me.dtPolicyStartDate)
        Me.fmeGeneralInformation.Controls.Add(Me.lblPolicyStartDate)
        Me.fmeGeneralInformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeGeneralInformation.Location = New System.Drawing.Point(3, 146)
        Me.fmeGeneralInformation.Name = "fmeGeneralInformation"
        Me.fmeGeneralInformation.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeGeneralInformation.Size = New System.Drawing.Size(638, 45)
        Me.fmeGeneralInformation.TabIndex = 13
        Me.fmeGeneralInformation.TabStop = False
        Me.fmeGeneralInformation.Text = "Allgemeine Angaben"
        '
        'dtPolicyStartDate
        '
        Me.dtPolicyStartDate.Location = New System.Drawing.Point(135, 15)
        Me.dtPolicyStartDate.Mask = "00-00-0000"
        Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
        Me.dtPolicyStartDate.Size = New System.Drawing.Size(63, 20)
        Me.dtPolicyStartDate.TabIndex = 14
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(15, 16)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(116, 17)
        Me.lblPolicyStartDate.TabIndex = 10
        Me.lblPolicyStartDate.Text = "Versicherungsbeginn:"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabRLS
        '
        Me.tabRLS.Controls.Add(Me.tbpPersonalInformation)
        Me.tabRLS.Controls.Add(Me.tbpRiskLoadings)
        Me.tabRLS.Controls.Add(Me.tbpRiskLoadingsResults)
        Me.tabRLS.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabRLS.Location = New System.Drawing.Point(1, 1)
        Me.tabRLS.Name = "tabRLS"
        Me.tabRLS.SelectedIndex = 0
        Me.tabRLS.Size = New System.Drawing.Size(662, 741)
        Me.tabRLS.TabIndex = 0
        '
        'FrmRLS
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(713, 786)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabRLS)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRLS"
        Me.Text = "RISIKOLEBEN Schutz - Neue Quotierung"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tbpRiskLoadingsResults.ResumeLayout(False)
        Me.fmeReducedSumAssured.ResumeLayout(False)
        Me.fmeIncreasedPremium.ResumeLayout(False)
        Me.fmeStandardResults.ResumeLayout(False)
        Me.tbpRiskLoadings.ResumeLayout(False)
        Me.fmeRiskLoadings.ResumeLayout(False)
        Me.fmeRiskLoadings.PerformLayout()
        Me.tbpPersonalInformation.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me.fmeRLOResults.ResumeLayout(False)
        Me.fmeRLKResults.ResumeLayout(False)
        Me.fmeBenefitsAssured.ResumeLayout(False)
        Me.fmeBenefitsAssured.PerformLayout()
        Me.fmePersonalInformation.ResumeLayout(False)
        Me.fmeLifeAssured1.ResumeLayout(False)
        Me.fmeLifeAssured1.PerformLayout()
        Me.fmeLifeAssured2.ResumeLayout(False)
        Me.fmeLifeAssured2.PerformLayout()
        Me.fmeGeneralInformation.ResumeLayout(False)
        Me.fmeGeneralInformation.PerformLayout()
        Me.tabRLS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
