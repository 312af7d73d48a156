Namespace Products.SKV
Partial Class FrmSKV

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lblPolicyStartDate = New System.Windows.Forms.Label()
        Me.dtPolicyStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.fmeLifeAssured1 = New System.Windows.Forms.GroupBox()
        Me.lblLifeAssured1Gender = New System.Windows.Forms.Label()
        Me.cmbLifeAssured1Gender = New System.Windows.Forms.ComboBox()
        Me.lblLifeAssured1DateOfBirth = New System.Windows.Forms.Label()
        Me.dtLifeAssured1DateOfBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblLifeAssured1AgeAtCommencement = New System.Windows.Forms.Label()
        Me.txtLifeAssured1AgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblLifeAssured1IsNonSmoker = New System.Windows.Forms.Label()
        Me.chkLifeAssured1IsNonSmoker = New System.Windows.Forms.CheckBox()
        Me.cmdLifeAssured1NonSmoker = New System.Windows.Forms.Button()
        Me.lblOccupationLife1 = New System.Windows.Forms.Label()
        Me.cmbLife1Occupation = New System.Windows.Forms.ComboBox()
        Me.fmeLifeAssured2 = New System.Windows.Forms.GroupBox()
        Me.lblLifeAssured2Gender = New System.Windows.Forms.Label()
        Me.cmbLifeAssured2Gender = New System.Windows.Forms.ComboBox()
        Me.lblLifeAssured2DateOfBirth = New System.Windows.Forms.Label()
        Me.dtLifeAssured2DateOfBirth = New System.Windows.Forms.MaskedTextBox()
        Me.lblLifeAssured2AgeAtCommencement = New System.Windows.Forms.Label()
        Me.txtLifeAssured2AgeAtCommencement = New System.Windows.Forms.Label()
        Me.lblLifeAssured2IsNonSmoker = New System.Windows.Forms.Label()
        Me.chkLifeAssured2IsNonSmoker = New System.Windows.Forms.CheckBox()
        Me.cmdLifeAssured2NonSmoker = New System.Windows.Forms.Button()
        Me.lblOccupationLife2 = New System.Windows.Forms.Label()
        Me.cmbLife2Occupation = New System.Windows.Forms.ComboBox()
        Me.chkIsDualLife = New System.Windows.Forms.CheckBox()
        Me.fmeDualNotJointWarning = New System.Windows.Forms.Panel()
        Me.lblDualNotJointWarning = New System.Windows.Forms.Label()
        Me.lblClickOnSKVforBenefits = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fmePremimDetails = New System.Windows.Forms.GroupBox()
        Me.lblCalculationBasis = New System.Windows.Forms.Label()
        Me.cmbCalculationBasis = New System.Windows.Forms.ComboBox()
        Me.lblCalculationBasisAmount = New System.Windows.Forms.Label()
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox()
        Me.lblPremiumFrequency = New System.Windows.Forms.Label()
        Me.cmbPremiumFrequency = New System.Windows.Forms.ComboBox()
        Me.lblIndexationRate = New System.Windows.Forms.Label()
        Me.cmbIndexationRate = New System.Windows.Forms.ComboBox()
        Me.lblPolicyTerm = New System.Windows.Forms.Label()
        Me.txtPolicyTerm = New System.Windows.Forms.TextBox()
        Me.lblWholeOfLife = New System.Windows.Forms.Label()
        Me.chkWholeOfLife = New System.Windows.Forms.CheckBox()
        Me.lblWholeOfLifeExplain = New System.Windows.Forms.Label()
        Me.FmeSumsAssured = New System.Windows.Forms.GroupBox()
        Me.lblLifeAssured1Cover = New System.Windows.Forms.Label()
        Me.lblLifeAssured2Cover = New System.Windows.Forms.Label()
        Me.lblLifeCoverOption = New System.Windows.Forms.Label()
        Me.cmbLife1CoverOption = New System.Windows.Forms.ComboBox()
        Me.cmbLife2CoverOption = New System.Windows.Forms.ComboBox()
        Me.lblSumAssuredLifeCover = New System.Windows.Forms.Label()
        Me.txtLife1SumAssuredLifeCover = New System.Windows.Forms.TextBox()
        Me.txtLife2SumAssuredLifeCover = New System.Windows.Forms.TextBox()
        Me.lblSumAssuredSeriousIllness = New System.Windows.Forms.Label()
        Me.txtLife1SumAssuredSeriousIllness = New System.Windows.Forms.TextBox()
        Me.txtLife2SumAssuredSeriousIllness = New System.Windows.Forms.TextBox()
        Me.lblTotalBenefitsRatio = New System.Windows.Forms.Label()
        Me.txtLife1TotalBenefitsRatio = New System.Windows.Forms.TextBox()
        Me.txtLife2TotalBenefitsRatio = New System.Windows.Forms.TextBox()
        Me.lblLifeCoverRatio = New System.Windows.Forms.Label()
        Me.txtLife1LifeCoverRatio = New System.Windows.Forms.TextBox()
        Me.txtLife2LifeCoverRatio = New System.Windows.Forms.TextBox()
        Me.lblSeriousIllnessRatio = New System.Windows.Forms.Label()
        Me.txtLife1SeriousIllnessRatio = New System.Windows.Forms.TextBox()
        Me.txtLife2SeriousIllnessRatio = New System.Windows.Forms.TextBox()
        Me.lblPolicyRidersSelectedNote = New System.Windows.Forms.Label()
        Me.lblPolicyRidersNotSelectedNote = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblRiderBenefitAdvice = New System.Windows.Forms.Label()
        Me.lblLifeAssured1Benefits = New System.Windows.Forms.Label()
        Me.lblLifeAssured2Benefits = New System.Windows.Forms.Label()
        Me.lblLifeLongDisabilityBenefit = New System.Windows.Forms.Label()
        Me.cmbLife1LLDB = New System.Windows.Forms.ComboBox()
        Me.cmbLife2LLDB = New System.Windows.Forms.ComboBox()
        Me.lblSumAssuredCDB = New System.Windows.Forms.Label()
        Me.cmbLife1CDB = New System.Windows.Forms.ComboBox()
        Me.txtLife1SumAssuredCDB = New System.Windows.Forms.TextBox()
        Me.ctlCDB1EuroSymbol = New System.Windows.Forms.Label()
        Me.cmbLife2CDB = New System.Windows.Forms.ComboBox()
        Me.txtLife2SumAssuredCDB = New System.Windows.Forms.TextBox()
        Me.ctlCDB2EuroSymbol = New System.Windows.Forms.Label()
        Me.lblWaiverOfPremium = New System.Windows.Forms.Label()
        Me.cmbLife1WOP = New System.Windows.Forms.ComboBox()
        Me.lblWopMessage = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblRatingsInstructions = New System.Windows.Forms.Label()
        Me.lblLifeAssured1Ratings = New System.Windows.Forms.Label()
        Me.lblLifeAssured2Ratings = New System.Windows.Forms.Label()
        Me.lblLifePercent = New System.Windows.Forms.Label()
        Me.txtLife1Percent = New System.Windows.Forms.TextBox()
        Me.txtLife2Percent = New System.Windows.Forms.TextBox()
        Me.lblLifePerMille = New System.Windows.Forms.Label()
        Me.txtLife1PerMille = New System.Windows.Forms.TextBox()
        Me.txtLife2PerMille = New System.Windows.Forms.TextBox()
        Me.lblLifePerMilleYears = New System.Windows.Forms.Label()
        Me.txtLife1MillYears = New System.Windows.Forms.TextBox()
        Me.txtLife2MillYears = New System.Windows.Forms.TextBox()
        Me.ctlLblSeriousIllnessRating = New System.Windows.Forms.Label()
        Me.lblLife1SeriousIllnessPercent = New System.Windows.Forms.Label()
        Me.ctlLblSeriousIllnessRatingLTC = New System.Windows.Forms.Label()
        Me.ctlLblSeriousIllnessRatingLTCGFV = New System.Windows.Forms.Label()
        Me.txtLife1SeriousIllnessPercent = New System.Windows.Forms.TextBox()
        Me.txtLife2SeriousIllnessPercent = New System.Windows.Forms.TextBox()
        Me.lblLife2SeriousIllnessPercent = New System.Windows.Forms.Label()
        Me.ctlLblSeriousIllnessRatingGFV2nd = New System.Windows.Forms.Label()
        Me.ctlLblSeriousIllnessRatingLTC2nd = New System.Windows.Forms.Label()
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd = New System.Windows.Forms.Label()
        Me.lblLife1CDBPercent = New System.Windows.Forms.Label()
        Me.txtLife1CDBPercent = New System.Windows.Forms.TextBox()
        Me.txtLife2CDBPercent = New System.Windows.Forms.TextBox()
        Me.lblLife2CDBPercent = New System.Windows.Forms.Label()
        Me.lblWOPPercent = New System.Windows.Forms.Label()
        Me.txtLife1WOPPercent = New System.Windows.Forms.TextBox()
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblResultsPremium = New System.Windows.Forms.Label()
        Me.ctlPremiumResults = New System.Windows.Forms.Label()
        Me.lblTCDResults = New System.Windows.Forms.Label()
        Me.CtlNumResults = New System.Windows.Forms.Label()
        Me.lblFirstLifeResults = New System.Windows.Forms.Label()
        Me.lblSecondLifeResults = New System.Windows.Forms.Label()
        Me.lblLifeResults = New System.Windows.Forms.Label()
        Me.ctlFirstLifeResults = New System.Windows.Forms.Label()
        Me.ctlSecondLifeResults = New System.Windows.Forms.Label()
        Me.lblDDCoverResults = New System.Windows.Forms.Label()
        Me.ctlFirstDDResults = New System.Windows.Forms.Label()
        Me.ctlSecondDDResults = New System.Windows.Forms.Label()
        Me.lblLTCResultsRider = New System.Windows.Forms.Label()
        Me.txtFirstLTCResults = New System.Windows.Forms.Label()
        Me.txtSecondLTCResults = New System.Windows.Forms.Label()
        Me.lblGFVResults = New System.Windows.Forms.Label()
        Me.txtFirstGFVResults = New System.Windows.Forms.Label()
        Me.txtSecondGFVResults = New System.Windows.Forms.Label()
        Me.lblWOPResultsRider = New System.Windows.Forms.Label()
        Me.txtWOPResults = New System.Windows.Forms.Label()
        Me.GrpCobe = New System.Windows.Forms.GroupBox()
        Me.lblCobeName = New System.Windows.Forms.Label()
        Me.lblCobe = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.lblpremiumResultsPremADj = New System.Windows.Forms.Label()
        Me.ctlPremiumPremAdj = New System.Windows.Forms.Label()
        Me.lblTCDPremAdj = New System.Windows.Forms.Label()
        Me.ctlNumTCDPremAdj = New System.Windows.Forms.Label()
        Me.lblFirstPremAdj = New System.Windows.Forms.Label()
        Me.lblSecondPremAdj = New System.Windows.Forms.Label()
        Me.lblLifePremAdj = New System.Windows.Forms.Label()
        Me.ctlFirstLifePremAdj = New System.Windows.Forms.Label()
        Me.ctlSecondLifePremAdj = New System.Windows.Forms.Label()
        Me.lblDDPremAdj = New System.Windows.Forms.Label()
        Me.ctlFirstDDPremAdj = New System.Windows.Forms.Label()
        Me.ctlSecondDDPremAdj = New System.Windows.Forms.Label()
        Me.lblLTCPremAdj = New System.Windows.Forms.Label()
        Me.txtFirstLTCPremAdj = New System.Windows.Forms.Label()
        Me.txtSecondLTCPremAdj = New System.Windows.Forms.Label()
        Me.lblGFVPremAdj = New System.Windows.Forms.Label()
        Me.txtFirstGFVPremAdj = New System.Windows.Forms.Label()
        Me.txtSecondGFVPremAdj = New System.Windows.Forms.Label()
        Me.lblWOPPremAdj = New System.Windows.Forms.Label()
        Me.txtWOPPremAdj = New System.Windows.Forms.Label()
        Me.frmeReducedSumFrame = New System.Windows.Forms.GroupBox()
        Me.lblReducedSumPremium = New System.Windows.Forms.Label()
        Me.lblRedSumAssPrem = New System.Windows.Forms.Label()
        Me.lblReducedSumCover = New System.Windows.Forms.Label()
        Me.lblRedSumAssCover = New System.Windows.Forms.Label()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.fmeLifeAssured1.SuspendLayout()
        Me.fmeLifeAssured2.SuspendLayout()
        Me.fmeDualNotJointWarning.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.fmePremimDetails.SuspendLayout()
        Me.FmeSumsAssured.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me._SSTab1_TabPage4.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me._SSTab1_TabPage5.SuspendLayout()
        Me.frmeReducedSumFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
        Me.SSTab1.Location = New System.Drawing.Point(6, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Size = New System.Drawing.Size(760, 560)
        Me.SSTab1.TabIndex = 0
        Me.SSTab1.SelectedIndex = 0
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.lblPolicyStartDate)
        Me._SSTab1_TabPage0.Controls.Add(Me.dtPolicyStartDate)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeLifeAssured1)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeLifeAssured2)
        Me._SSTab1_TabPage0.Controls.Add(Me.chkIsDualLife)
        Me._SSTab1_TabPage0.Controls.Add(Me.fmeDualNotJointWarning)
        Me._SSTab1_TabPage0.Controls.Add(Me.lblClickOnSKVforBenefits)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(752, 534)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Persönliche Angaben"
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(16, 20)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(128, 17)
        Me.lblPolicyStartDate.TabIndex = 0
        Me.lblPolicyStartDate.Tag = "6605"
        Me.lblPolicyStartDate.Text = "Versicherungsbeginn:"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtPolicyStartDate
        '
        Me.dtPolicyStartDate.Location = New System.Drawing.Point(150, 17)
        Me.dtPolicyStartDate.Mask = "00-00-0000"
        Me.dtPolicyStartDate.Name = "dtPolicyStartDate"
        Me.dtPolicyStartDate.Size = New System.Drawing.Size(70, 20)
        Me.dtPolicyStartDate.TabIndex = 1
        Me.dtPolicyStartDate.Tag = "139"
        '
        'fmeLifeAssured1
        '
        Me.fmeLifeAssured1.Controls.Add(Me.lblLifeAssured1Gender)
        Me.fmeLifeAssured1.Controls.Add(Me.cmbLifeAssured1Gender)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLifeAssured1DateOfBirth)
        Me.fmeLifeAssured1.Controls.Add(Me.dtLifeAssured1DateOfBirth)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLifeAssured1AgeAtCommencement)
        Me.fmeLifeAssured1.Controls.Add(Me.txtLifeAssured1AgeAtCommencement)
        Me.fmeLifeAssured1.Controls.Add(Me.lblLifeAssured1IsNonSmoker)
        Me.fmeLifeAssured1.Controls.Add(Me.chkLifeAssured1IsNonSmoker)
        Me.fmeLifeAssured1.Controls.Add(Me.cmdLifeAssured1NonSmoker)
        Me.fmeLifeAssured1.Controls.Add(Me.lblOccupationLife1)
        Me.fmeLifeAssured1.Controls.Add(Me.cmbLife1Occupation)
        Me.fmeLifeAssured1.Location = New System.Drawing.Point(10, 52)
        Me.fmeLifeAssured1.Name = "fmeLifeAssured1"
        Me.fmeLifeAssured1.Size = New System.Drawing.Size(360, 172)
        Me.fmeLifeAssured1.TabIndex = 2
        Me.fmeLifeAssured1.TabStop = False
        Me.fmeLifeAssured1.Text = "1. Versicherte Person"
        '
        'lblLifeAssured1Gender
        '
        Me.lblLifeAssured1Gender.Location = New System.Drawing.Point(10, 25)
        Me.lblLifeAssured1Gender.Name = "lblLifeAssured1Gender"
        Me.lblLifeAssured1Gender.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured1Gender.TabIndex = 0
        Me.lblLifeAssured1Gender.Tag = "6603"
        Me.lblLifeAssured1Gender.Text = "Geschlecht:"
        Me.lblLifeAssured1Gender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLifeAssured1Gender
        '
        Me.cmbLifeAssured1Gender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLifeAssured1Gender.Location = New System.Drawing.Point(145, 22)
        Me.cmbLifeAssured1Gender.Name = "cmbLifeAssured1Gender"
        Me.cmbLifeAssured1Gender.Size = New System.Drawing.Size(120, 21)
        Me.cmbLifeAssured1Gender.TabIndex = 1
        Me.cmbLifeAssured1Gender.Tag = "135"
        '
        'lblLifeAssured1DateOfBirth
        '
        Me.lblLifeAssured1DateOfBirth.Location = New System.Drawing.Point(10, 52)
        Me.lblLifeAssured1DateOfBirth.Name = "lblLifeAssured1DateOfBirth"
        Me.lblLifeAssured1DateOfBirth.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured1DateOfBirth.TabIndex = 2
        Me.lblLifeAssured1DateOfBirth.Tag = "6601"
        Me.lblLifeAssured1DateOfBirth.Text = "Geburtsdatum:"
        Me.lblLifeAssured1DateOfBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtLifeAssured1DateOfBirth
        '
        Me.dtLifeAssured1DateOfBirth.Location = New System.Drawing.Point(145, 49)
        Me.dtLifeAssured1DateOfBirth.Mask = "00-00-0000"
        Me.dtLifeAssured1DateOfBirth.Name = "dtLifeAssured1DateOfBirth"
        Me.dtLifeAssured1DateOfBirth.Size = New System.Drawing.Size(70, 20)
        Me.dtLifeAssured1DateOfBirth.TabIndex = 3
        Me.dtLifeAssured1DateOfBirth.Tag = "117"
        '
        'lblLifeAssured1AgeAtCommencement
        '
        Me.lblLifeAssured1AgeAtCommencement.Location = New System.Drawing.Point(10, 79)
        Me.lblLifeAssured1AgeAtCommencement.Name = "lblLifeAssured1AgeAtCommencement"
        Me.lblLifeAssured1AgeAtCommencement.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured1AgeAtCommencement.TabIndex = 4
        Me.lblLifeAssured1AgeAtCommencement.Text = "Eintrittsalter:"
        Me.lblLifeAssured1AgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLifeAssured1AgeAtCommencement
        '
        Me.txtLifeAssured1AgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLifeAssured1AgeAtCommencement.Location = New System.Drawing.Point(145, 77)
        Me.txtLifeAssured1AgeAtCommencement.Name = "txtLifeAssured1AgeAtCommencement"
        Me.txtLifeAssured1AgeAtCommencement.Size = New System.Drawing.Size(50, 20)
        Me.txtLifeAssured1AgeAtCommencement.TabIndex = 5
        Me.txtLifeAssured1AgeAtCommencement.Text = ""
        Me.txtLifeAssured1AgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLifeAssured1IsNonSmoker
        '
        Me.lblLifeAssured1IsNonSmoker.Location = New System.Drawing.Point(10, 106)
        Me.lblLifeAssured1IsNonSmoker.Name = "lblLifeAssured1IsNonSmoker"
        Me.lblLifeAssured1IsNonSmoker.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured1IsNonSmoker.TabIndex = 6
        Me.lblLifeAssured1IsNonSmoker.Tag = "6633"
        Me.lblLifeAssured1IsNonSmoker.Text = "Nichtraucher:"
        Me.lblLifeAssured1IsNonSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLifeAssured1IsNonSmoker
        '
        Me.chkLifeAssured1IsNonSmoker.Location = New System.Drawing.Point(145, 106)
        Me.chkLifeAssured1IsNonSmoker.Name = "chkLifeAssured1IsNonSmoker"
        Me.chkLifeAssured1IsNonSmoker.Size = New System.Drawing.Size(15, 17)
        Me.chkLifeAssured1IsNonSmoker.TabIndex = 7
        Me.chkLifeAssured1IsNonSmoker.Tag = "108"
        Me.chkLifeAssured1IsNonSmoker.Text = ""
        '
        'cmdLifeAssured1NonSmoker
        '
        Me.cmdLifeAssured1NonSmoker.Location = New System.Drawing.Point(170, 101)
        Me.cmdLifeAssured1NonSmoker.Name = "cmdLifeAssured1NonSmoker"
        Me.cmdLifeAssured1NonSmoker.Size = New System.Drawing.Size(25, 25)
        Me.cmdLifeAssured1NonSmoker.TabIndex = 8
        Me.cmdLifeAssured1NonSmoker.Text = "?"
        '
        'lblOccupationLife1
        '
        Me.lblOccupationLife1.Location = New System.Drawing.Point(10, 137)
        Me.lblOccupationLife1.Name = "lblOccupationLife1"
        Me.lblOccupationLife1.Size = New System.Drawing.Size(128, 17)
        Me.lblOccupationLife1.TabIndex = 9
        Me.lblOccupationLife1.Text = "Beruf:"
        Me.lblOccupationLife1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLife1Occupation
        '
        Me.cmbLife1Occupation.Location = New System.Drawing.Point(145, 134)
        Me.cmbLife1Occupation.Name = "cmbLife1Occupation"
        Me.cmbLife1Occupation.Size = New System.Drawing.Size(205, 21)
        Me.cmbLife1Occupation.TabIndex = 10
        Me.cmbLife1Occupation.Tag = "104"
        Me.cmbLife1Occupation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLife1Occupation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        '
        'fmeLifeAssured2
        '
        Me.fmeLifeAssured2.Controls.Add(Me.lblLifeAssured2Gender)
        Me.fmeLifeAssured2.Controls.Add(Me.cmbLifeAssured2Gender)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLifeAssured2DateOfBirth)
        Me.fmeLifeAssured2.Controls.Add(Me.dtLifeAssured2DateOfBirth)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLifeAssured2AgeAtCommencement)
        Me.fmeLifeAssured2.Controls.Add(Me.txtLifeAssured2AgeAtCommencement)
        Me.fmeLifeAssured2.Controls.Add(Me.lblLifeAssured2IsNonSmoker)
        Me.fmeLifeAssured2.Controls.Add(Me.chkLifeAssured2IsNonSmoker)
        Me.fmeLifeAssured2.Controls.Add(Me.cmdLifeAssured2NonSmoker)
        Me.fmeLifeAssured2.Controls.Add(Me.lblOccupationLife2)
        Me.fmeLifeAssured2.Controls.Add(Me.cmbLife2Occupation)
        Me.fmeLifeAssured2.Location = New System.Drawing.Point(380, 52)
        Me.fmeLifeAssured2.Name = "fmeLifeAssured2"
        Me.fmeLifeAssured2.Size = New System.Drawing.Size(360, 172)
        Me.fmeLifeAssured2.TabIndex = 3
        Me.fmeLifeAssured2.TabStop = False
        Me.fmeLifeAssured2.Text = "2. Versicherte Person"
        '
        'lblLifeAssured2Gender
        '
        Me.lblLifeAssured2Gender.Location = New System.Drawing.Point(10, 25)
        Me.lblLifeAssured2Gender.Name = "lblLifeAssured2Gender"
        Me.lblLifeAssured2Gender.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured2Gender.TabIndex = 0
        Me.lblLifeAssured2Gender.Tag = "6603"
        Me.lblLifeAssured2Gender.Text = "Geschlecht:"
        Me.lblLifeAssured2Gender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLifeAssured2Gender
        '
        Me.cmbLifeAssured2Gender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLifeAssured2Gender.Location = New System.Drawing.Point(145, 22)
        Me.cmbLifeAssured2Gender.Name = "cmbLifeAssured2Gender"
        Me.cmbLifeAssured2Gender.Size = New System.Drawing.Size(120, 21)
        Me.cmbLifeAssured2Gender.TabIndex = 1
        Me.cmbLifeAssured2Gender.Tag = "135"
        '
        'lblLifeAssured2DateOfBirth
        '
        Me.lblLifeAssured2DateOfBirth.Location = New System.Drawing.Point(10, 52)
        Me.lblLifeAssured2DateOfBirth.Name = "lblLifeAssured2DateOfBirth"
        Me.lblLifeAssured2DateOfBirth.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured2DateOfBirth.TabIndex = 2
        Me.lblLifeAssured2DateOfBirth.Tag = "6601"
        Me.lblLifeAssured2DateOfBirth.Text = "Geburtsdatum:"
        Me.lblLifeAssured2DateOfBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtLifeAssured2DateOfBirth
        '
        Me.dtLifeAssured2DateOfBirth.Location = New System.Drawing.Point(145, 49)
        Me.dtLifeAssured2DateOfBirth.Mask = "00-00-0000"
        Me.dtLifeAssured2DateOfBirth.Name = "dtLifeAssured2DateOfBirth"
        Me.dtLifeAssured2DateOfBirth.Size = New System.Drawing.Size(70, 20)
        Me.dtLifeAssured2DateOfBirth.TabIndex = 3
        Me.dtLifeAssured2DateOfBirth.Tag = "117"
        '
        'lblLifeAssured2AgeAtCommencement
        '
        Me.lblLifeAssured2AgeAtCommencement.Location = New System.Drawing.Point(10, 79)
        Me.lblLifeAssured2AgeAtCommencement.Name = "lblLifeAssured2AgeAtCommencement"
        Me.lblLifeAssured2AgeAtCommencement.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured2AgeAtCommencement.TabIndex = 4
        Me.lblLifeAssured2AgeAtCommencement.Text = "Eintrittsalter:"
        Me.lblLifeAssured2AgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLifeAssured2AgeAtCommencement
        '
        Me.txtLifeAssured2AgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLifeAssured2AgeAtCommencement.Location = New System.Drawing.Point(145, 77)
        Me.txtLifeAssured2AgeAtCommencement.Name = "txtLifeAssured2AgeAtCommencement"
        Me.txtLifeAssured2AgeAtCommencement.Size = New System.Drawing.Size(50, 20)
        Me.txtLifeAssured2AgeAtCommencement.TabIndex = 5
        Me.txtLifeAssured2AgeAtCommencement.Text = ""
        Me.txtLifeAssured2AgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLifeAssured2IsNonSmoker
        '
        Me.lblLifeAssured2IsNonSmoker.Location = New System.Drawing.Point(10, 106)
        Me.lblLifeAssured2IsNonSmoker.Name = "lblLifeAssured2IsNonSmoker"
        Me.lblLifeAssured2IsNonSmoker.Size = New System.Drawing.Size(128, 17)
        Me.lblLifeAssured2IsNonSmoker.TabIndex = 6
        Me.lblLifeAssured2IsNonSmoker.Tag = "6633"
        Me.lblLifeAssured2IsNonSmoker.Text = "Nichtraucher:"
        Me.lblLifeAssured2IsNonSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLifeAssured2IsNonSmoker
        '
        Me.chkLifeAssured2IsNonSmoker.Location = New System.Drawing.Point(145, 106)
        Me.chkLifeAssured2IsNonSmoker.Name = "chkLifeAssured2IsNonSmoker"
        Me.chkLifeAssured2IsNonSmoker.Size = New System.Drawing.Size(15, 17)
        Me.chkLifeAssured2IsNonSmoker.TabIndex = 7
        Me.chkLifeAssured2IsNonSmoker.Tag = "108"
        Me.chkLifeAssured2IsNonSmoker.Text = ""
        '
        'cmdLifeAssured2NonSmoker
        '
        Me.cmdLifeAssured2NonSmoker.Location = New System.Drawing.Point(170, 101)
        Me.cmdLifeAssured2NonSmoker.Name = "cmdLifeAssured2NonSmoker"
        Me.cmdLifeAssured2NonSmoker.Size = New System.Drawing.Size(25, 25)
        Me.cmdLifeAssured2NonSmoker.TabIndex = 8
        Me.cmdLifeAssured2NonSmoker.Text = "?"
        '
        'lblOccupationLife2
        '
        Me.lblOccupationLife2.Location = New System.Drawing.Point(10, 137)
        Me.lblOccupationLife2.Name = "lblOccupationLife2"
        Me.lblOccupationLife2.Size = New System.Drawing.Size(128, 17)
        Me.lblOccupationLife2.TabIndex = 9
        Me.lblOccupationLife2.Text = "Beruf:"
        Me.lblOccupationLife2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLife2Occupation
        '
        Me.cmbLife2Occupation.Location = New System.Drawing.Point(145, 134)
        Me.cmbLife2Occupation.Name = "cmbLife2Occupation"
        Me.cmbLife2Occupation.Size = New System.Drawing.Size(205, 21)
        Me.cmbLife2Occupation.TabIndex = 10
        Me.cmbLife2Occupation.Tag = "104"
        Me.cmbLife2Occupation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLife2Occupation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        '
        'chkIsDualLife
        '
        Me.chkIsDualLife.Location = New System.Drawing.Point(385, 28)
        Me.chkIsDualLife.Name = "chkIsDualLife"
        Me.chkIsDualLife.Size = New System.Drawing.Size(300, 20)
        Me.chkIsDualLife.TabIndex = 4
        Me.chkIsDualLife.Text = "Zweite versicherte Person einschließen"
        '
        'fmeDualNotJointWarning
        '
        Me.fmeDualNotJointWarning.Controls.Add(Me.lblDualNotJointWarning)
        Me.fmeDualNotJointWarning.Location = New System.Drawing.Point(10, 232)
        Me.fmeDualNotJointWarning.Name = "fmeDualNotJointWarning"
        Me.fmeDualNotJointWarning.Size = New System.Drawing.Size(730, 40)
        Me.fmeDualNotJointWarning.TabIndex = 5
        '
        'lblDualNotJointWarning
        '
        Me.lblDualNotJointWarning.ForeColor = System.Drawing.Color.Red
        Me.lblDualNotJointWarning.Location = New System.Drawing.Point(5, 4)
        Me.lblDualNotJointWarning.Name = "lblDualNotJointWarning"
        Me.lblDualNotJointWarning.Size = New System.Drawing.Size(718, 32)
        Me.lblDualNotJointWarning.TabIndex = 0
        Me.lblDualNotJointWarning.Tag = "14120"
        Me.lblDualNotJointWarning.Text = ""
        Me.lblDualNotJointWarning.Visible = False
        '
        'lblClickOnSKVforBenefits
        '
        Me.lblClickOnSKVforBenefits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickOnSKVforBenefits.Location = New System.Drawing.Point(10, 282)
        Me.lblClickOnSKVforBenefits.Name = "lblClickOnSKVforBenefits"
        Me.lblClickOnSKVforBenefits.Size = New System.Drawing.Size(730, 20)
        Me.lblClickOnSKVforBenefits.TabIndex = 6
        Me.lblClickOnSKVforBenefits.Text = "Bitte wählen Sie die Leistungen auf der Registerkarte ""Leistungen""."
        Me.lblClickOnSKVforBenefits.Visible = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.fmePremimDetails)
        Me._SSTab1_TabPage1.Controls.Add(Me.FmeSumsAssured)
        Me._SSTab1_TabPage1.Controls.Add(Me.lblPolicyRidersSelectedNote)
        Me._SSTab1_TabPage1.Controls.Add(Me.lblPolicyRidersNotSelectedNote)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(752, 534)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Leistungen"
        Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
        '
        'fmePremimDetails
        '
        Me.fmePremimDetails.Controls.Add(Me.lblCalculationBasis)
        Me.fmePremimDetails.Controls.Add(Me.cmbCalculationBasis)
        Me.fmePremimDetails.Controls.Add(Me.lblCalculationBasisAmount)
        Me.fmePremimDetails.Controls.Add(Me.txtCalculationBasisAmount)
        Me.fmePremimDetails.Controls.Add(Me.lblPremiumFrequency)
        Me.fmePremimDetails.Controls.Add(Me.cmbPremiumFrequency)
        Me.fmePremimDetails.Controls.Add(Me.lblIndexationRate)
        Me.fmePremimDetails.Controls.Add(Me.cmbIndexationRate)
        Me.fmePremimDetails.Controls.Add(Me.lblPolicyTerm)
        Me.fmePremimDetails.Controls.Add(Me.txtPolicyTerm)
        Me.fmePremimDetails.Controls.Add(Me.lblWholeOfLife)
        Me.fmePremimDetails.Controls.Add(Me.chkWholeOfLife)
        Me.fmePremimDetails.Controls.Add(Me.lblWholeOfLifeExplain)
        Me.fmePremimDetails.Location = New System.Drawing.Point(10, 6)
        Me.fmePremimDetails.Name = "fmePremimDetails"
        Me.fmePremimDetails.Size = New System.Drawing.Size(730, 130)
        Me.fmePremimDetails.TabIndex = 0
        Me.fmePremimDetails.TabStop = False
        Me.fmePremimDetails.Text = "Beitrag und Laufzeit"
        '
        'lblCalculationBasis
        '
        Me.lblCalculationBasis.Location = New System.Drawing.Point(10, 22)
        Me.lblCalculationBasis.Name = "lblCalculationBasis"
        Me.lblCalculationBasis.Size = New System.Drawing.Size(150, 17)
        Me.lblCalculationBasis.TabIndex = 0
        Me.lblCalculationBasis.Tag = "6612"
        Me.lblCalculationBasis.Text = "Berechnung auf Basis von:"
        Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculationBasis
        '
        Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationBasis.Location = New System.Drawing.Point(165, 19)
        Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
        Me.cmbCalculationBasis.Size = New System.Drawing.Size(200, 21)
        Me.cmbCalculationBasis.TabIndex = 1
        Me.cmbCalculationBasis.Tag = "104"
        '
        'lblCalculationBasisAmount
        '
        Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(380, 22)
        Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
        Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(110, 17)
        Me.lblCalculationBasisAmount.TabIndex = 2
        Me.lblCalculationBasisAmount.Tag = "6614"
        Me.lblCalculationBasisAmount.Text = "Betrag:"
        Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCalculationBasisAmount
        '
        Me.txtCalculationBasisAmount.Location = New System.Drawing.Point(495, 19)
        Me.txtCalculationBasisAmount.MaxLength = 12
        Me.txtCalculationBasisAmount.Name = "txtCalculationBasisAmount"
        Me.txtCalculationBasisAmount.Size = New System.Drawing.Size(110, 20)
        Me.txtCalculationBasisAmount.TabIndex = 3
        Me.txtCalculationBasisAmount.Tag = "137"
        Me.txtCalculationBasisAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPremiumFrequency
        '
        Me.lblPremiumFrequency.Location = New System.Drawing.Point(10, 49)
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
        Me.cmbPremiumFrequency.Location = New System.Drawing.Point(165, 46)
        Me.cmbPremiumFrequency.Name = "cmbPremiumFrequency"
        Me.cmbPremiumFrequency.Size = New System.Drawing.Size(200, 21)
        Me.cmbPremiumFrequency.TabIndex = 5
        Me.cmbPremiumFrequency.Tag = "138"
        '
        'lblIndexationRate
        '
        Me.lblIndexationRate.Location = New System.Drawing.Point(380, 49)
        Me.lblIndexationRate.Name = "lblIndexationRate"
        Me.lblIndexationRate.Size = New System.Drawing.Size(110, 17)
        Me.lblIndexationRate.TabIndex = 6
        Me.lblIndexationRate.Tag = "6637"
        Me.lblIndexationRate.Text = "Dynamik:"
        Me.lblIndexationRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbIndexationRate
        '
        Me.cmbIndexationRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndexationRate.Location = New System.Drawing.Point(495, 46)
        Me.cmbIndexationRate.Name = "cmbIndexationRate"
        Me.cmbIndexationRate.Size = New System.Drawing.Size(110, 21)
        Me.cmbIndexationRate.TabIndex = 7
        Me.cmbIndexationRate.Tag = "104"
        '
        'lblPolicyTerm
        '
        Me.lblPolicyTerm.Location = New System.Drawing.Point(10, 76)
        Me.lblPolicyTerm.Name = "lblPolicyTerm"
        Me.lblPolicyTerm.Size = New System.Drawing.Size(150, 17)
        Me.lblPolicyTerm.TabIndex = 8
        Me.lblPolicyTerm.Text = "Laufzeit (Jahre):"
        Me.lblPolicyTerm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPolicyTerm
        '
        Me.txtPolicyTerm.Location = New System.Drawing.Point(165, 73)
        Me.txtPolicyTerm.MaxLength = 2
        Me.txtPolicyTerm.Name = "txtPolicyTerm"
        Me.txtPolicyTerm.Size = New System.Drawing.Size(50, 20)
        Me.txtPolicyTerm.TabIndex = 9
        Me.txtPolicyTerm.Tag = "14121"
        Me.txtPolicyTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWholeOfLife
        '
        Me.lblWholeOfLife.Location = New System.Drawing.Point(380, 76)
        Me.lblWholeOfLife.Name = "lblWholeOfLife"
        Me.lblWholeOfLife.Size = New System.Drawing.Size(110, 17)
        Me.lblWholeOfLife.TabIndex = 10
        Me.lblWholeOfLife.Text = "Lebenslang:"
        Me.lblWholeOfLife.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkWholeOfLife
        '
        Me.chkWholeOfLife.Location = New System.Drawing.Point(495, 76)
        Me.chkWholeOfLife.Name = "chkWholeOfLife"
        Me.chkWholeOfLife.Size = New System.Drawing.Size(15, 17)
        Me.chkWholeOfLife.TabIndex = 11
        Me.chkWholeOfLife.Tag = "14122"
        Me.chkWholeOfLife.Text = ""
        '
        'lblWholeOfLifeExplain
        '
        Me.lblWholeOfLifeExplain.Location = New System.Drawing.Point(165, 102)
        Me.lblWholeOfLifeExplain.Name = "lblWholeOfLifeExplain"
        Me.lblWholeOfLifeExplain.Size = New System.Drawing.Size(540, 17)
        Me.lblWholeOfLifeExplain.TabIndex = 12
        Me.lblWholeOfLifeExplain.Text = "Bei lebenslangem Todesfallschutz entfällt die Angabe der Laufzeit."
        '
        'FmeSumsAssured
        '
        Me.FmeSumsAssured.Controls.Add(Me.lblLifeAssured1Cover)
        Me.FmeSumsAssured.Controls.Add(Me.lblLifeAssured2Cover)
        Me.FmeSumsAssured.Controls.Add(Me.lblLifeCoverOption)
        Me.FmeSumsAssured.Controls.Add(Me.cmbLife1CoverOption)
        Me.FmeSumsAssured.Controls.Add(Me.cmbLife2CoverOption)
        Me.FmeSumsAssured.Controls.Add(Me.lblSumAssuredLifeCover)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife1SumAssuredLifeCover)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife2SumAssuredLifeCover)
        Me.FmeSumsAssured.Controls.Add(Me.lblSumAssuredSeriousIllness)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife1SumAssuredSeriousIllness)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife2SumAssuredSeriousIllness)
        Me.FmeSumsAssured.Controls.Add(Me.lblTotalBenefitsRatio)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife1TotalBenefitsRatio)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife2TotalBenefitsRatio)
        Me.FmeSumsAssured.Controls.Add(Me.lblLifeCoverRatio)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife1LifeCoverRatio)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife2LifeCoverRatio)
        Me.FmeSumsAssured.Controls.Add(Me.lblSeriousIllnessRatio)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife1SeriousIllnessRatio)
        Me.FmeSumsAssured.Controls.Add(Me.txtLife2SeriousIllnessRatio)
        Me.FmeSumsAssured.Location = New System.Drawing.Point(10, 142)
        Me.FmeSumsAssured.Name = "FmeSumsAssured"
        Me.FmeSumsAssured.Size = New System.Drawing.Size(730, 165)
        Me.FmeSumsAssured.TabIndex = 1
        Me.FmeSumsAssured.TabStop = False
        Me.FmeSumsAssured.Text = "Versicherungsleistungen"
        '
        'lblLifeAssured1Cover
        '
        Me.lblLifeAssured1Cover.Location = New System.Drawing.Point(260, 18)
        Me.lblLifeAssured1Cover.Name = "lblLifeAssured1Cover"
        Me.lblLifeAssured1Cover.Size = New System.Drawing.Size(200, 17)
        Me.lblLifeAssured1Cover.TabIndex = 0
        Me.lblLifeAssured1Cover.Text = "1. Versicherte Person"
        Me.lblLifeAssured1Cover.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifeAssured2Cover
        '
        Me.lblLifeAssured2Cover.Location = New System.Drawing.Point(470, 18)
        Me.lblLifeAssured2Cover.Name = "lblLifeAssured2Cover"
        Me.lblLifeAssured2Cover.Size = New System.Drawing.Size(200, 17)
        Me.lblLifeAssured2Cover.TabIndex = 1
        Me.lblLifeAssured2Cover.Text = "2. Versicherte Person"
        Me.lblLifeAssured2Cover.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifeCoverOption
        '
        Me.lblLifeCoverOption.Location = New System.Drawing.Point(10, 43)
        Me.lblLifeCoverOption.Name = "lblLifeCoverOption"
        Me.lblLifeCoverOption.Size = New System.Drawing.Size(240, 17)
        Me.lblLifeCoverOption.TabIndex = 2
        Me.lblLifeCoverOption.Text = "Versicherungsschutz:"
        Me.lblLifeCoverOption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLife1CoverOption
        '
        Me.cmbLife1CoverOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife1CoverOption.Location = New System.Drawing.Point(260, 40)
        Me.cmbLife1CoverOption.Name = "cmbLife1CoverOption"
        Me.cmbLife1CoverOption.Size = New System.Drawing.Size(200, 21)
        Me.cmbLife1CoverOption.TabIndex = 3
        Me.cmbLife1CoverOption.Tag = "104"
        '
        'cmbLife2CoverOption
        '
        Me.cmbLife2CoverOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife2CoverOption.Location = New System.Drawing.Point(470, 40)
        Me.cmbLife2CoverOption.Name = "cmbLife2CoverOption"
        Me.cmbLife2CoverOption.Size = New System.Drawing.Size(200, 21)
        Me.cmbLife2CoverOption.TabIndex = 4
        Me.cmbLife2CoverOption.Tag = "104"
        '
        'lblSumAssuredLifeCover
        '
        Me.lblSumAssuredLifeCover.Location = New System.Drawing.Point(10, 70)
        Me.lblSumAssuredLifeCover.Name = "lblSumAssuredLifeCover"
        Me.lblSumAssuredLifeCover.Size = New System.Drawing.Size(240, 17)
        Me.lblSumAssuredLifeCover.TabIndex = 5
        Me.lblSumAssuredLifeCover.Text = "Versicherungssumme Todesfall:"
        Me.lblSumAssuredLifeCover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1SumAssuredLifeCover
        '
        Me.txtLife1SumAssuredLifeCover.Location = New System.Drawing.Point(260, 67)
        Me.txtLife1SumAssuredLifeCover.MaxLength = 12
        Me.txtLife1SumAssuredLifeCover.Name = "txtLife1SumAssuredLifeCover"
        Me.txtLife1SumAssuredLifeCover.Size = New System.Drawing.Size(120, 20)
        Me.txtLife1SumAssuredLifeCover.TabIndex = 6
        Me.txtLife1SumAssuredLifeCover.Tag = "137"
        Me.txtLife1SumAssuredLifeCover.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2SumAssuredLifeCover
        '
        Me.txtLife2SumAssuredLifeCover.Location = New System.Drawing.Point(470, 67)
        Me.txtLife2SumAssuredLifeCover.MaxLength = 12
        Me.txtLife2SumAssuredLifeCover.Name = "txtLife2SumAssuredLifeCover"
        Me.txtLife2SumAssuredLifeCover.Size = New System.Drawing.Size(120, 20)
        Me.txtLife2SumAssuredLifeCover.TabIndex = 7
        Me.txtLife2SumAssuredLifeCover.Tag = "137"
        Me.txtLife2SumAssuredLifeCover.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSumAssuredSeriousIllness
        '
        Me.lblSumAssuredSeriousIllness.Location = New System.Drawing.Point(10, 97)
        Me.lblSumAssuredSeriousIllness.Name = "lblSumAssuredSeriousIllness"
        Me.lblSumAssuredSeriousIllness.Size = New System.Drawing.Size(240, 17)
        Me.lblSumAssuredSeriousIllness.TabIndex = 8
        Me.lblSumAssuredSeriousIllness.Text = "Versicherungssumme Schwere Krankheiten:"
        Me.lblSumAssuredSeriousIllness.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1SumAssuredSeriousIllness
        '
        Me.txtLife1SumAssuredSeriousIllness.Location = New System.Drawing.Point(260, 94)
        Me.txtLife1SumAssuredSeriousIllness.MaxLength = 12
        Me.txtLife1SumAssuredSeriousIllness.Name = "txtLife1SumAssuredSeriousIllness"
        Me.txtLife1SumAssuredSeriousIllness.Size = New System.Drawing.Size(120, 20)
        Me.txtLife1SumAssuredSeriousIllness.TabIndex = 9
        Me.txtLife1SumAssuredSeriousIllness.Tag = "137"
        Me.txtLife1SumAssuredSeriousIllness.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2SumAssuredSeriousIllness
        '
        Me.txtLife2SumAssuredSeriousIllness.Location = New System.Drawing.Point(470, 94)
        Me.txtLife2SumAssuredSeriousIllness.MaxLength = 12
        Me.txtLife2SumAssuredSeriousIllness.Name = "txtLife2SumAssuredSeriousIllness"
        Me.txtLife2SumAssuredSeriousIllness.Size = New System.Drawing.Size(120, 20)
        Me.txtLife2SumAssuredSeriousIllness.TabIndex = 10
        Me.txtLife2SumAssuredSeriousIllness.Tag = "137"
        Me.txtLife2SumAssuredSeriousIllness.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalBenefitsRatio
        '
        Me.lblTotalBenefitsRatio.Location = New System.Drawing.Point(10, 70)
        Me.lblTotalBenefitsRatio.Name = "lblTotalBenefitsRatio"
        Me.lblTotalBenefitsRatio.Size = New System.Drawing.Size(240, 17)
        Me.lblTotalBenefitsRatio.TabIndex = 11
        Me.lblTotalBenefitsRatio.Text = "Verhältnis der Leistungen:"
        Me.lblTotalBenefitsRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1TotalBenefitsRatio
        '
        Me.txtLife1TotalBenefitsRatio.Location = New System.Drawing.Point(260, 67)
        Me.txtLife1TotalBenefitsRatio.MaxLength = 3
        Me.txtLife1TotalBenefitsRatio.Name = "txtLife1TotalBenefitsRatio"
        Me.txtLife1TotalBenefitsRatio.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1TotalBenefitsRatio.TabIndex = 12
        Me.txtLife1TotalBenefitsRatio.Tag = "14123"
        Me.txtLife1TotalBenefitsRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2TotalBenefitsRatio
        '
        Me.txtLife2TotalBenefitsRatio.Location = New System.Drawing.Point(470, 67)
        Me.txtLife2TotalBenefitsRatio.MaxLength = 3
        Me.txtLife2TotalBenefitsRatio.Name = "txtLife2TotalBenefitsRatio"
        Me.txtLife2TotalBenefitsRatio.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2TotalBenefitsRatio.TabIndex = 13
        Me.txtLife2TotalBenefitsRatio.Tag = "14123"
        Me.txtLife2TotalBenefitsRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLifeCoverRatio
        '
        Me.lblLifeCoverRatio.Location = New System.Drawing.Point(10, 97)
        Me.lblLifeCoverRatio.Name = "lblLifeCoverRatio"
        Me.lblLifeCoverRatio.Size = New System.Drawing.Size(240, 17)
        Me.lblLifeCoverRatio.TabIndex = 14
        Me.lblLifeCoverRatio.Text = "Anteil Todesfallschutz (%):"
        Me.lblLifeCoverRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1LifeCoverRatio
        '
        Me.txtLife1LifeCoverRatio.Location = New System.Drawing.Point(260, 94)
        Me.txtLife1LifeCoverRatio.MaxLength = 3
        Me.txtLife1LifeCoverRatio.Name = "txtLife1LifeCoverRatio"
        Me.txtLife1LifeCoverRatio.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1LifeCoverRatio.TabIndex = 15
        Me.txtLife1LifeCoverRatio.Tag = "14123"
        Me.txtLife1LifeCoverRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2LifeCoverRatio
        '
        Me.txtLife2LifeCoverRatio.Location = New System.Drawing.Point(470, 94)
        Me.txtLife2LifeCoverRatio.MaxLength = 3
        Me.txtLife2LifeCoverRatio.Name = "txtLife2LifeCoverRatio"
        Me.txtLife2LifeCoverRatio.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2LifeCoverRatio.TabIndex = 16
        Me.txtLife2LifeCoverRatio.Tag = "14123"
        Me.txtLife2LifeCoverRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSeriousIllnessRatio
        '
        Me.lblSeriousIllnessRatio.Location = New System.Drawing.Point(10, 124)
        Me.lblSeriousIllnessRatio.Name = "lblSeriousIllnessRatio"
        Me.lblSeriousIllnessRatio.Size = New System.Drawing.Size(240, 17)
        Me.lblSeriousIllnessRatio.TabIndex = 17
        Me.lblSeriousIllnessRatio.Text = "Anteil Schwere Krankheiten (%):"
        Me.lblSeriousIllnessRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1SeriousIllnessRatio
        '
        Me.txtLife1SeriousIllnessRatio.Location = New System.Drawing.Point(260, 121)
        Me.txtLife1SeriousIllnessRatio.MaxLength = 3
        Me.txtLife1SeriousIllnessRatio.Name = "txtLife1SeriousIllnessRatio"
        Me.txtLife1SeriousIllnessRatio.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1SeriousIllnessRatio.TabIndex = 18
        Me.txtLife1SeriousIllnessRatio.Tag = "14123"
        Me.txtLife1SeriousIllnessRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2SeriousIllnessRatio
        '
        Me.txtLife2SeriousIllnessRatio.Location = New System.Drawing.Point(470, 121)
        Me.txtLife2SeriousIllnessRatio.MaxLength = 3
        Me.txtLife2SeriousIllnessRatio.Name = "txtLife2SeriousIllnessRatio"
        Me.txtLife2SeriousIllnessRatio.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2SeriousIllnessRatio.TabIndex = 19
        Me.txtLife2SeriousIllnessRatio.Tag = "14123"
        Me.txtLife2SeriousIllnessRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPolicyRidersSelectedNote
        '
        Me.lblPolicyRidersSelectedNote.Location = New System.Drawing.Point(10, 316)
        Me.lblPolicyRidersSelectedNote.Name = "lblPolicyRidersSelectedNote"
        Me.lblPolicyRidersSelectedNote.Size = New System.Drawing.Size(730, 17)
        Me.lblPolicyRidersSelectedNote.TabIndex = 2
        Me.lblPolicyRidersSelectedNote.Tag = "14052"
        Me.lblPolicyRidersSelectedNote.Text = "Es sind Zusatzoption(en) gewählt worden."
        Me.lblPolicyRidersSelectedNote.Visible = False
        '
        'lblPolicyRidersNotSelectedNote
        '
        Me.lblPolicyRidersNotSelectedNote.Location = New System.Drawing.Point(10, 316)
        Me.lblPolicyRidersNotSelectedNote.Name = "lblPolicyRidersNotSelectedNote"
        Me.lblPolicyRidersNotSelectedNote.Size = New System.Drawing.Size(730, 17)
        Me.lblPolicyRidersNotSelectedNote.TabIndex = 3
        Me.lblPolicyRidersNotSelectedNote.Tag = "176"
        Me.lblPolicyRidersNotSelectedNote.Text = "Zusatzoptionen können auf der Registerkarte ""Zusatzoptionen"" gewählt werden."
        Me.lblPolicyRidersNotSelectedNote.Visible = False
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.lblRiderBenefitAdvice)
        Me._SSTab1_TabPage2.Controls.Add(Me.lblLifeAssured1Benefits)
        Me._SSTab1_TabPage2.Controls.Add(Me.lblLifeAssured2Benefits)
        Me._SSTab1_TabPage2.Controls.Add(Me.lblLifeLongDisabilityBenefit)
        Me._SSTab1_TabPage2.Controls.Add(Me.cmbLife1LLDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.cmbLife2LLDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.lblSumAssuredCDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.cmbLife1CDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.txtLife1SumAssuredCDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.ctlCDB1EuroSymbol)
        Me._SSTab1_TabPage2.Controls.Add(Me.cmbLife2CDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.txtLife2SumAssuredCDB)
        Me._SSTab1_TabPage2.Controls.Add(Me.ctlCDB2EuroSymbol)
        Me._SSTab1_TabPage2.Controls.Add(Me.lblWaiverOfPremium)
        Me._SSTab1_TabPage2.Controls.Add(Me.cmbLife1WOP)
        Me._SSTab1_TabPage2.Controls.Add(Me.lblWopMessage)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(752, 534)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Zusatzoptionen"
        Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
        '
        'lblRiderBenefitAdvice
        '
        Me.lblRiderBenefitAdvice.Location = New System.Drawing.Point(10, 12)
        Me.lblRiderBenefitAdvice.Name = "lblRiderBenefitAdvice"
        Me.lblRiderBenefitAdvice.Size = New System.Drawing.Size(730, 30)
        Me.lblRiderBenefitAdvice.TabIndex = 0
        Me.lblRiderBenefitAdvice.Text = "Wählen Sie die Zusatzoptionen für die versicherten Personen."
        '
        'lblLifeAssured1Benefits
        '
        Me.lblLifeAssured1Benefits.Location = New System.Drawing.Point(260, 48)
        Me.lblLifeAssured1Benefits.Name = "lblLifeAssured1Benefits"
        Me.lblLifeAssured1Benefits.Size = New System.Drawing.Size(200, 17)
        Me.lblLifeAssured1Benefits.TabIndex = 1
        Me.lblLifeAssured1Benefits.Text = "1. Versicherte Person"
        Me.lblLifeAssured1Benefits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifeAssured2Benefits
        '
        Me.lblLifeAssured2Benefits.Location = New System.Drawing.Point(470, 48)
        Me.lblLifeAssured2Benefits.Name = "lblLifeAssured2Benefits"
        Me.lblLifeAssured2Benefits.Size = New System.Drawing.Size(200, 17)
        Me.lblLifeAssured2Benefits.TabIndex = 2
        Me.lblLifeAssured2Benefits.Text = "2. Versicherte Person"
        Me.lblLifeAssured2Benefits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifeLongDisabilityBenefit
        '
        Me.lblLifeLongDisabilityBenefit.Location = New System.Drawing.Point(10, 73)
        Me.lblLifeLongDisabilityBenefit.Name = "lblLifeLongDisabilityBenefit"
        Me.lblLifeLongDisabilityBenefit.Size = New System.Drawing.Size(240, 17)
        Me.lblLifeLongDisabilityBenefit.TabIndex = 3
        Me.lblLifeLongDisabilityBenefit.Text = "Lebenslange Pflegerente:"
        Me.lblLifeLongDisabilityBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLife1LLDB
        '
        Me.cmbLife1LLDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife1LLDB.Location = New System.Drawing.Point(260, 70)
        Me.cmbLife1LLDB.Name = "cmbLife1LLDB"
        Me.cmbLife1LLDB.Size = New System.Drawing.Size(100, 21)
        Me.cmbLife1LLDB.TabIndex = 4
        Me.cmbLife1LLDB.Tag = "104"
        '
        'cmbLife2LLDB
        '
        Me.cmbLife2LLDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife2LLDB.Location = New System.Drawing.Point(470, 70)
        Me.cmbLife2LLDB.Name = "cmbLife2LLDB"
        Me.cmbLife2LLDB.Size = New System.Drawing.Size(100, 21)
        Me.cmbLife2LLDB.TabIndex = 5
        Me.cmbLife2LLDB.Tag = "104"
        '
        'lblSumAssuredCDB
        '
        Me.lblSumAssuredCDB.Location = New System.Drawing.Point(10, 100)
        Me.lblSumAssuredCDB.Name = "lblSumAssuredCDB"
        Me.lblSumAssuredCDB.Size = New System.Drawing.Size(240, 17)
        Me.lblSumAssuredCDB.TabIndex = 6
        Me.lblSumAssuredCDB.Text = "Grundfähigkeitsrente:"
        Me.lblSumAssuredCDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLife1CDB
        '
        Me.cmbLife1CDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife1CDB.Location = New System.Drawing.Point(260, 97)
        Me.cmbLife1CDB.Name = "cmbLife1CDB"
        Me.cmbLife1CDB.Size = New System.Drawing.Size(100, 21)
        Me.cmbLife1CDB.TabIndex = 7
        Me.cmbLife1CDB.Tag = "104"
        '
        'txtLife1SumAssuredCDB
        '
        Me.txtLife1SumAssuredCDB.Location = New System.Drawing.Point(260, 97)
        Me.txtLife1SumAssuredCDB.MaxLength = 12
        Me.txtLife1SumAssuredCDB.Name = "txtLife1SumAssuredCDB"
        Me.txtLife1SumAssuredCDB.Size = New System.Drawing.Size(100, 20)
        Me.txtLife1SumAssuredCDB.TabIndex = 8
        Me.txtLife1SumAssuredCDB.Tag = "137"
        Me.txtLife1SumAssuredCDB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctlCDB1EuroSymbol
        '
        Me.ctlCDB1EuroSymbol.Location = New System.Drawing.Point(364, 100)
        Me.ctlCDB1EuroSymbol.Name = "ctlCDB1EuroSymbol"
        Me.ctlCDB1EuroSymbol.Size = New System.Drawing.Size(15, 17)
        Me.ctlCDB1EuroSymbol.TabIndex = 9
        Me.ctlCDB1EuroSymbol.Text = "€"
        '
        'cmbLife2CDB
        '
        Me.cmbLife2CDB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife2CDB.Location = New System.Drawing.Point(470, 97)
        Me.cmbLife2CDB.Name = "cmbLife2CDB"
        Me.cmbLife2CDB.Size = New System.Drawing.Size(100, 21)
        Me.cmbLife2CDB.TabIndex = 10
        Me.cmbLife2CDB.Tag = "104"
        '
        'txtLife2SumAssuredCDB
        '
        Me.txtLife2SumAssuredCDB.Location = New System.Drawing.Point(470, 97)
        Me.txtLife2SumAssuredCDB.MaxLength = 12
        Me.txtLife2SumAssuredCDB.Name = "txtLife2SumAssuredCDB"
        Me.txtLife2SumAssuredCDB.Size = New System.Drawing.Size(100, 20)
        Me.txtLife2SumAssuredCDB.TabIndex = 11
        Me.txtLife2SumAssuredCDB.Tag = "137"
        Me.txtLife2SumAssuredCDB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctlCDB2EuroSymbol
        '
        Me.ctlCDB2EuroSymbol.Location = New System.Drawing.Point(574, 100)
        Me.ctlCDB2EuroSymbol.Name = "ctlCDB2EuroSymbol"
        Me.ctlCDB2EuroSymbol.Size = New System.Drawing.Size(15, 17)
        Me.ctlCDB2EuroSymbol.TabIndex = 12
        Me.ctlCDB2EuroSymbol.Text = "€"
        '
        'lblWaiverOfPremium
        '
        Me.lblWaiverOfPremium.Location = New System.Drawing.Point(10, 127)
        Me.lblWaiverOfPremium.Name = "lblWaiverOfPremium"
        Me.lblWaiverOfPremium.Size = New System.Drawing.Size(240, 17)
        Me.lblWaiverOfPremium.TabIndex = 13
        Me.lblWaiverOfPremium.Text = "Beitragsbefreiung:"
        Me.lblWaiverOfPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLife1WOP
        '
        Me.cmbLife1WOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLife1WOP.Location = New System.Drawing.Point(260, 124)
        Me.cmbLife1WOP.Name = "cmbLife1WOP"
        Me.cmbLife1WOP.Size = New System.Drawing.Size(100, 21)
        Me.cmbLife1WOP.TabIndex = 14
        Me.cmbLife1WOP.Tag = "104"
        '
        'lblWopMessage
        '
        Me.lblWopMessage.Location = New System.Drawing.Point(10, 160)
        Me.lblWopMessage.Name = "lblWopMessage"
        Me.lblWopMessage.Size = New System.Drawing.Size(730, 30)
        Me.lblWopMessage.TabIndex = 15
        Me.lblWopMessage.Text = "Die Beitragsbefreiung kann nur für die erste versicherte Person eingeschlossen werden."
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.lblRatingsInstructions)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLifeAssured1Ratings)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLifeAssured2Ratings)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLifePercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife1Percent)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife2Percent)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLifePerMille)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife1PerMille)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife2PerMille)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLifePerMilleYears)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife1MillYears)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife2MillYears)
        Me._SSTab1_TabPage3.Controls.Add(Me.ctlLblSeriousIllnessRating)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLife1SeriousIllnessPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.ctlLblSeriousIllnessRatingLTC)
        Me._SSTab1_TabPage3.Controls.Add(Me.ctlLblSeriousIllnessRatingLTCGFV)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife1SeriousIllnessPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife2SeriousIllnessPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLife2SeriousIllnessPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.ctlLblSeriousIllnessRatingGFV2nd)
        Me._SSTab1_TabPage3.Controls.Add(Me.ctlLblSeriousIllnessRatingLTC2nd)
        Me._SSTab1_TabPage3.Controls.Add(Me.ctlLblSeriousIllnessRatingLTCGFV2nd)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLife1CDBPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife1CDBPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife2CDBPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblLife2CDBPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblWOPPercent)
        Me._SSTab1_TabPage3.Controls.Add(Me.txtLife1WOPPercent)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(752, 534)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "Risikozuschläge"
        Me._SSTab1_TabPage3.UseVisualStyleBackColor = True
        '
        'lblRatingsInstructions
        '
        Me.lblRatingsInstructions.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRatingsInstructions.Location = New System.Drawing.Point(10, 12)
        Me.lblRatingsInstructions.Name = "lblRatingsInstructions"
        Me.lblRatingsInstructions.Size = New System.Drawing.Size(730, 30)
        Me.lblRatingsInstructions.TabIndex = 0
        Me.lblRatingsInstructions.Text = "Bitte Maus benutzen, um ein Feld zu aktivieren."
        '
        'lblLifeAssured1Ratings
        '
        Me.lblLifeAssured1Ratings.Location = New System.Drawing.Point(225, 48)
        Me.lblLifeAssured1Ratings.Name = "lblLifeAssured1Ratings"
        Me.lblLifeAssured1Ratings.Size = New System.Drawing.Size(120, 17)
        Me.lblLifeAssured1Ratings.TabIndex = 1
        Me.lblLifeAssured1Ratings.Text = "1. Person"
        Me.lblLifeAssured1Ratings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifeAssured2Ratings
        '
        Me.lblLifeAssured2Ratings.Location = New System.Drawing.Point(365, 48)
        Me.lblLifeAssured2Ratings.Name = "lblLifeAssured2Ratings"
        Me.lblLifeAssured2Ratings.Size = New System.Drawing.Size(120, 17)
        Me.lblLifeAssured2Ratings.TabIndex = 2
        Me.lblLifeAssured2Ratings.Text = "2. Person"
        Me.lblLifeAssured2Ratings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifePercent
        '
        Me.lblLifePercent.Location = New System.Drawing.Point(10, 73)
        Me.lblLifePercent.Name = "lblLifePercent"
        Me.lblLifePercent.Size = New System.Drawing.Size(240, 17)
        Me.lblLifePercent.TabIndex = 3
        Me.lblLifePercent.Text = "Zuschlag Todesfall (%):"
        Me.lblLifePercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1Percent
        '
        Me.txtLife1Percent.Location = New System.Drawing.Point(260, 70)
        Me.txtLife1Percent.MaxLength = 3
        Me.txtLife1Percent.Name = "txtLife1Percent"
        Me.txtLife1Percent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1Percent.TabIndex = 4
        Me.txtLife1Percent.Tag = "15658"
        Me.txtLife1Percent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2Percent
        '
        Me.txtLife2Percent.Location = New System.Drawing.Point(400, 70)
        Me.txtLife2Percent.MaxLength = 3
        Me.txtLife2Percent.Name = "txtLife2Percent"
        Me.txtLife2Percent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2Percent.TabIndex = 5
        Me.txtLife2Percent.Tag = "15658"
        Me.txtLife2Percent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLifePerMille
        '
        Me.lblLifePerMille.Location = New System.Drawing.Point(10, 100)
        Me.lblLifePerMille.Name = "lblLifePerMille"
        Me.lblLifePerMille.Size = New System.Drawing.Size(240, 17)
        Me.lblLifePerMille.TabIndex = 6
        Me.lblLifePerMille.Text = "Zuschlag Todesfall (Promille):"
        Me.lblLifePerMille.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1PerMille
        '
        Me.txtLife1PerMille.Location = New System.Drawing.Point(260, 97)
        Me.txtLife1PerMille.MaxLength = 2
        Me.txtLife1PerMille.Name = "txtLife1PerMille"
        Me.txtLife1PerMille.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1PerMille.TabIndex = 7
        Me.txtLife1PerMille.Tag = "15658"
        Me.txtLife1PerMille.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2PerMille
        '
        Me.txtLife2PerMille.Location = New System.Drawing.Point(400, 97)
        Me.txtLife2PerMille.MaxLength = 2
        Me.txtLife2PerMille.Name = "txtLife2PerMille"
        Me.txtLife2PerMille.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2PerMille.TabIndex = 8
        Me.txtLife2PerMille.Tag = "15658"
        Me.txtLife2PerMille.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLifePerMilleYears
        '
        Me.lblLifePerMilleYears.Location = New System.Drawing.Point(10, 127)
        Me.lblLifePerMilleYears.Name = "lblLifePerMilleYears"
        Me.lblLifePerMilleYears.Size = New System.Drawing.Size(240, 17)
        Me.lblLifePerMilleYears.TabIndex = 9
        Me.lblLifePerMilleYears.Text = "Dauer des Promillezuschlags (Jahre):"
        Me.lblLifePerMilleYears.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1MillYears
        '
        Me.txtLife1MillYears.Location = New System.Drawing.Point(260, 124)
        Me.txtLife1MillYears.MaxLength = 2
        Me.txtLife1MillYears.Name = "txtLife1MillYears"
        Me.txtLife1MillYears.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1MillYears.TabIndex = 10
        Me.txtLife1MillYears.Tag = "15658"
        Me.txtLife1MillYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2MillYears
        '
        Me.txtLife2MillYears.Location = New System.Drawing.Point(400, 124)
        Me.txtLife2MillYears.MaxLength = 2
        Me.txtLife2MillYears.Name = "txtLife2MillYears"
        Me.txtLife2MillYears.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2MillYears.TabIndex = 11
        Me.txtLife2MillYears.Tag = "15658"
        Me.txtLife2MillYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctlLblSeriousIllnessRating
        '
        Me.ctlLblSeriousIllnessRating.Location = New System.Drawing.Point(0, 154)
        Me.ctlLblSeriousIllnessRating.Name = "ctlLblSeriousIllnessRating"
        Me.ctlLblSeriousIllnessRating.Size = New System.Drawing.Size(250, 17)
        Me.ctlLblSeriousIllnessRating.TabIndex = 12
        Me.ctlLblSeriousIllnessRating.Text = "Zuschlag Schwere Krankheiten (%):"
        Me.ctlLblSeriousIllnessRating.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctlLblSeriousIllnessRating.Visible = False
        '
        'lblLife1SeriousIllnessPercent
        '
        Me.lblLife1SeriousIllnessPercent.Location = New System.Drawing.Point(0, 154)
        Me.lblLife1SeriousIllnessPercent.Name = "lblLife1SeriousIllnessPercent"
        Me.lblLife1SeriousIllnessPercent.Size = New System.Drawing.Size(250, 17)
        Me.lblLife1SeriousIllnessPercent.TabIndex = 13
        Me.lblLife1SeriousIllnessPercent.Text = "Zuschlag Schwere Krankheiten und Grundfähigkeit (%):"
        Me.lblLife1SeriousIllnessPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLife1SeriousIllnessPercent.Visible = False
        '
        'ctlLblSeriousIllnessRatingLTC
        '
        Me.ctlLblSeriousIllnessRatingLTC.Location = New System.Drawing.Point(0, 154)
        Me.ctlLblSeriousIllnessRatingLTC.Name = "ctlLblSeriousIllnessRatingLTC"
        Me.ctlLblSeriousIllnessRatingLTC.Size = New System.Drawing.Size(250, 17)
        Me.ctlLblSeriousIllnessRatingLTC.TabIndex = 14
        Me.ctlLblSeriousIllnessRatingLTC.Text = "Zuschlag Schwere Krankheiten und Pflege (%):"
        Me.ctlLblSeriousIllnessRatingLTC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctlLblSeriousIllnessRatingLTC.Visible = False
        '
        'ctlLblSeriousIllnessRatingLTCGFV
        '
        Me.ctlLblSeriousIllnessRatingLTCGFV.Location = New System.Drawing.Point(0, 154)
        Me.ctlLblSeriousIllnessRatingLTCGFV.Name = "ctlLblSeriousIllnessRatingLTCGFV"
        Me.ctlLblSeriousIllnessRatingLTCGFV.Size = New System.Drawing.Size(250, 17)
        Me.ctlLblSeriousIllnessRatingLTCGFV.TabIndex = 15
        Me.ctlLblSeriousIllnessRatingLTCGFV.Text = "Zuschlag Schwere Krankheiten, Pflege, Grundf. (%):"
        Me.ctlLblSeriousIllnessRatingLTCGFV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ctlLblSeriousIllnessRatingLTCGFV.Visible = False
        '
        'txtLife1SeriousIllnessPercent
        '
        Me.txtLife1SeriousIllnessPercent.Location = New System.Drawing.Point(260, 151)
        Me.txtLife1SeriousIllnessPercent.MaxLength = 3
        Me.txtLife1SeriousIllnessPercent.Name = "txtLife1SeriousIllnessPercent"
        Me.txtLife1SeriousIllnessPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1SeriousIllnessPercent.TabIndex = 16
        Me.txtLife1SeriousIllnessPercent.Tag = "15658"
        Me.txtLife1SeriousIllnessPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2SeriousIllnessPercent
        '
        Me.txtLife2SeriousIllnessPercent.Location = New System.Drawing.Point(400, 151)
        Me.txtLife2SeriousIllnessPercent.MaxLength = 3
        Me.txtLife2SeriousIllnessPercent.Name = "txtLife2SeriousIllnessPercent"
        Me.txtLife2SeriousIllnessPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2SeriousIllnessPercent.TabIndex = 17
        Me.txtLife2SeriousIllnessPercent.Tag = "15658"
        Me.txtLife2SeriousIllnessPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLife2SeriousIllnessPercent
        '
        Me.lblLife2SeriousIllnessPercent.Location = New System.Drawing.Point(456, 154)
        Me.lblLife2SeriousIllnessPercent.Name = "lblLife2SeriousIllnessPercent"
        Me.lblLife2SeriousIllnessPercent.Size = New System.Drawing.Size(290, 17)
        Me.lblLife2SeriousIllnessPercent.TabIndex = 18
        Me.lblLife2SeriousIllnessPercent.Text = "Schwere Krankheiten (%)"
        Me.lblLife2SeriousIllnessPercent.Visible = False
        '
        'ctlLblSeriousIllnessRatingGFV2nd
        '
        Me.ctlLblSeriousIllnessRatingGFV2nd.Location = New System.Drawing.Point(456, 154)
        Me.ctlLblSeriousIllnessRatingGFV2nd.Name = "ctlLblSeriousIllnessRatingGFV2nd"
        Me.ctlLblSeriousIllnessRatingGFV2nd.Size = New System.Drawing.Size(290, 17)
        Me.ctlLblSeriousIllnessRatingGFV2nd.TabIndex = 19
        Me.ctlLblSeriousIllnessRatingGFV2nd.Text = "Schwere Krankheiten und Grundfähigkeit (%)"
        Me.ctlLblSeriousIllnessRatingGFV2nd.Visible = False
        '
        'ctlLblSeriousIllnessRatingLTC2nd
        '
        Me.ctlLblSeriousIllnessRatingLTC2nd.Location = New System.Drawing.Point(456, 154)
        Me.ctlLblSeriousIllnessRatingLTC2nd.Name = "ctlLblSeriousIllnessRatingLTC2nd"
        Me.ctlLblSeriousIllnessRatingLTC2nd.Size = New System.Drawing.Size(290, 17)
        Me.ctlLblSeriousIllnessRatingLTC2nd.TabIndex = 20
        Me.ctlLblSeriousIllnessRatingLTC2nd.Text = "Schwere Krankheiten und Pflege (%)"
        Me.ctlLblSeriousIllnessRatingLTC2nd.Visible = False
        '
        'ctlLblSeriousIllnessRatingLTCGFV2nd
        '
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd.Location = New System.Drawing.Point(456, 154)
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd.Name = "ctlLblSeriousIllnessRatingLTCGFV2nd"
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd.Size = New System.Drawing.Size(290, 17)
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd.TabIndex = 21
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd.Text = "Schwere Krankheiten, Pflege, Grundf. (%)"
        Me.ctlLblSeriousIllnessRatingLTCGFV2nd.Visible = False
        '
        'lblLife1CDBPercent
        '
        Me.lblLife1CDBPercent.Location = New System.Drawing.Point(10, 181)
        Me.lblLife1CDBPercent.Name = "lblLife1CDBPercent"
        Me.lblLife1CDBPercent.Size = New System.Drawing.Size(240, 17)
        Me.lblLife1CDBPercent.TabIndex = 22
        Me.lblLife1CDBPercent.Text = "Zuschlag Grundfähigkeit (%):"
        Me.lblLife1CDBPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1CDBPercent
        '
        Me.txtLife1CDBPercent.Location = New System.Drawing.Point(260, 178)
        Me.txtLife1CDBPercent.MaxLength = 3
        Me.txtLife1CDBPercent.Name = "txtLife1CDBPercent"
        Me.txtLife1CDBPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1CDBPercent.TabIndex = 23
        Me.txtLife1CDBPercent.Tag = "15658"
        Me.txtLife1CDBPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLife2CDBPercent
        '
        Me.txtLife2CDBPercent.Location = New System.Drawing.Point(400, 178)
        Me.txtLife2CDBPercent.MaxLength = 3
        Me.txtLife2CDBPercent.Name = "txtLife2CDBPercent"
        Me.txtLife2CDBPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife2CDBPercent.TabIndex = 24
        Me.txtLife2CDBPercent.Tag = "15658"
        Me.txtLife2CDBPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLife2CDBPercent
        '
        Me.lblLife2CDBPercent.Location = New System.Drawing.Point(456, 181)
        Me.lblLife2CDBPercent.Name = "lblLife2CDBPercent"
        Me.lblLife2CDBPercent.Size = New System.Drawing.Size(290, 17)
        Me.lblLife2CDBPercent.TabIndex = 25
        Me.lblLife2CDBPercent.Text = "Grundfähigkeit (%)"
        '
        'lblWOPPercent
        '
        Me.lblWOPPercent.Location = New System.Drawing.Point(10, 208)
        Me.lblWOPPercent.Name = "lblWOPPercent"
        Me.lblWOPPercent.Size = New System.Drawing.Size(240, 17)
        Me.lblWOPPercent.TabIndex = 26
        Me.lblWOPPercent.Text = "Zuschlag Beitragsbefreiung (%):"
        Me.lblWOPPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLife1WOPPercent
        '
        Me.txtLife1WOPPercent.Location = New System.Drawing.Point(260, 205)
        Me.txtLife1WOPPercent.MaxLength = 3
        Me.txtLife1WOPPercent.Name = "txtLife1WOPPercent"
        Me.txtLife1WOPPercent.Size = New System.Drawing.Size(50, 20)
        Me.txtLife1WOPPercent.TabIndex = 27
        Me.txtLife1WOPPercent.Tag = "15658"
        Me.txtLife1WOPPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_SSTab1_TabPage4
        '
        Me._SSTab1_TabPage4.Controls.Add(Me.lblResultsPremium)
        Me._SSTab1_TabPage4.Controls.Add(Me.ctlPremiumResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblTCDResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.CtlNumResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblFirstLifeResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblSecondLifeResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblLifeResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.ctlFirstLifeResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.ctlSecondLifeResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblDDCoverResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.ctlFirstDDResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.ctlSecondDDResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblLTCResultsRider)
        Me._SSTab1_TabPage4.Controls.Add(Me.txtFirstLTCResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.txtSecondLTCResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblGFVResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.txtFirstGFVResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.txtSecondGFVResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.lblWOPResultsRider)
        Me._SSTab1_TabPage4.Controls.Add(Me.txtWOPResults)
        Me._SSTab1_TabPage4.Controls.Add(Me.GrpCobe)
        Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(752, 534)
        Me._SSTab1_TabPage4.TabIndex = 4
        Me._SSTab1_TabPage4.Text = "Ergebnis"
        Me._SSTab1_TabPage4.UseVisualStyleBackColor = True
        '
        'lblResultsPremium
        '
        Me.lblResultsPremium.Location = New System.Drawing.Point(10, 15)
        Me.lblResultsPremium.Name = "lblResultsPremium"
        Me.lblResultsPremium.Size = New System.Drawing.Size(240, 17)
        Me.lblResultsPremium.TabIndex = 0
        Me.lblResultsPremium.Text = "Beitrag"
        Me.lblResultsPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlPremiumResults
        '
        Me.ctlPremiumResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlPremiumResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlPremiumResults.Location = New System.Drawing.Point(260, 13)
        Me.ctlPremiumResults.Name = "ctlPremiumResults"
        Me.ctlPremiumResults.Size = New System.Drawing.Size(120, 17)
        Me.ctlPremiumResults.TabIndex = 1
        Me.ctlPremiumResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTCDResults
        '
        Me.lblTCDResults.Location = New System.Drawing.Point(10, 42)
        Me.lblTCDResults.Name = "lblTCDResults"
        Me.lblTCDResults.Size = New System.Drawing.Size(240, 17)
        Me.lblTCDResults.TabIndex = 2
        Me.lblTCDResults.Text = "Laufzeit (Jahre)"
        Me.lblTCDResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CtlNumResults
        '
        Me.CtlNumResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CtlNumResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CtlNumResults.Location = New System.Drawing.Point(260, 40)
        Me.CtlNumResults.Name = "CtlNumResults"
        Me.CtlNumResults.Size = New System.Drawing.Size(120, 17)
        Me.CtlNumResults.TabIndex = 3
        Me.CtlNumResults.Tag = "14124"
        Me.CtlNumResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFirstLifeResults
        '
        Me.lblFirstLifeResults.Location = New System.Drawing.Point(260, 75)
        Me.lblFirstLifeResults.Name = "lblFirstLifeResults"
        Me.lblFirstLifeResults.Size = New System.Drawing.Size(120, 17)
        Me.lblFirstLifeResults.TabIndex = 4
        Me.lblFirstLifeResults.Text = "1. Person"
        Me.lblFirstLifeResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSecondLifeResults
        '
        Me.lblSecondLifeResults.Location = New System.Drawing.Point(400, 75)
        Me.lblSecondLifeResults.Name = "lblSecondLifeResults"
        Me.lblSecondLifeResults.Size = New System.Drawing.Size(120, 17)
        Me.lblSecondLifeResults.TabIndex = 5
        Me.lblSecondLifeResults.Text = "2. Person"
        Me.lblSecondLifeResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifeResults
        '
        Me.lblLifeResults.Location = New System.Drawing.Point(10, 99)
        Me.lblLifeResults.Name = "lblLifeResults"
        Me.lblLifeResults.Size = New System.Drawing.Size(240, 17)
        Me.lblLifeResults.TabIndex = 6
        Me.lblLifeResults.Text = "Todesfallschutz"
        Me.lblLifeResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlFirstLifeResults
        '
        Me.ctlFirstLifeResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlFirstLifeResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlFirstLifeResults.Location = New System.Drawing.Point(260, 97)
        Me.ctlFirstLifeResults.Name = "ctlFirstLifeResults"
        Me.ctlFirstLifeResults.Size = New System.Drawing.Size(120, 17)
        Me.ctlFirstLifeResults.TabIndex = 7
        Me.ctlFirstLifeResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlSecondLifeResults
        '
        Me.ctlSecondLifeResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlSecondLifeResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlSecondLifeResults.Location = New System.Drawing.Point(400, 97)
        Me.ctlSecondLifeResults.Name = "ctlSecondLifeResults"
        Me.ctlSecondLifeResults.Size = New System.Drawing.Size(120, 17)
        Me.ctlSecondLifeResults.TabIndex = 8
        Me.ctlSecondLifeResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDDCoverResults
        '
        Me.lblDDCoverResults.Location = New System.Drawing.Point(10, 126)
        Me.lblDDCoverResults.Name = "lblDDCoverResults"
        Me.lblDDCoverResults.Size = New System.Drawing.Size(240, 17)
        Me.lblDDCoverResults.TabIndex = 9
        Me.lblDDCoverResults.Text = "Schwere Krankheiten"
        Me.lblDDCoverResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlFirstDDResults
        '
        Me.ctlFirstDDResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlFirstDDResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlFirstDDResults.Location = New System.Drawing.Point(260, 124)
        Me.ctlFirstDDResults.Name = "ctlFirstDDResults"
        Me.ctlFirstDDResults.Size = New System.Drawing.Size(120, 17)
        Me.ctlFirstDDResults.TabIndex = 10
        Me.ctlFirstDDResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlSecondDDResults
        '
        Me.ctlSecondDDResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlSecondDDResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlSecondDDResults.Location = New System.Drawing.Point(400, 124)
        Me.ctlSecondDDResults.Name = "ctlSecondDDResults"
        Me.ctlSecondDDResults.Size = New System.Drawing.Size(120, 17)
        Me.ctlSecondDDResults.TabIndex = 11
        Me.ctlSecondDDResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTCResultsRider
        '
        Me.lblLTCResultsRider.Location = New System.Drawing.Point(10, 153)
        Me.lblLTCResultsRider.Name = "lblLTCResultsRider"
        Me.lblLTCResultsRider.Size = New System.Drawing.Size(240, 17)
        Me.lblLTCResultsRider.TabIndex = 12
        Me.lblLTCResultsRider.Text = "Lebenslange Pflegerente"
        Me.lblLTCResultsRider.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirstLTCResults
        '
        Me.txtFirstLTCResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFirstLTCResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFirstLTCResults.Location = New System.Drawing.Point(260, 151)
        Me.txtFirstLTCResults.Name = "txtFirstLTCResults"
        Me.txtFirstLTCResults.Size = New System.Drawing.Size(120, 17)
        Me.txtFirstLTCResults.TabIndex = 13
        Me.txtFirstLTCResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecondLTCResults
        '
        Me.txtSecondLTCResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSecondLTCResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSecondLTCResults.Location = New System.Drawing.Point(400, 151)
        Me.txtSecondLTCResults.Name = "txtSecondLTCResults"
        Me.txtSecondLTCResults.Size = New System.Drawing.Size(120, 17)
        Me.txtSecondLTCResults.TabIndex = 14
        Me.txtSecondLTCResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGFVResults
        '
        Me.lblGFVResults.Location = New System.Drawing.Point(10, 180)
        Me.lblGFVResults.Name = "lblGFVResults"
        Me.lblGFVResults.Size = New System.Drawing.Size(240, 17)
        Me.lblGFVResults.TabIndex = 15
        Me.lblGFVResults.Text = "Grundfähigkeitsrente"
        Me.lblGFVResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirstGFVResults
        '
        Me.txtFirstGFVResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFirstGFVResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFirstGFVResults.Location = New System.Drawing.Point(260, 178)
        Me.txtFirstGFVResults.Name = "txtFirstGFVResults"
        Me.txtFirstGFVResults.Size = New System.Drawing.Size(120, 17)
        Me.txtFirstGFVResults.TabIndex = 16
        Me.txtFirstGFVResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecondGFVResults
        '
        Me.txtSecondGFVResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSecondGFVResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSecondGFVResults.Location = New System.Drawing.Point(400, 178)
        Me.txtSecondGFVResults.Name = "txtSecondGFVResults"
        Me.txtSecondGFVResults.Size = New System.Drawing.Size(120, 17)
        Me.txtSecondGFVResults.TabIndex = 17
        Me.txtSecondGFVResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWOPResultsRider
        '
        Me.lblWOPResultsRider.Location = New System.Drawing.Point(10, 207)
        Me.lblWOPResultsRider.Name = "lblWOPResultsRider"
        Me.lblWOPResultsRider.Size = New System.Drawing.Size(240, 17)
        Me.lblWOPResultsRider.TabIndex = 18
        Me.lblWOPResultsRider.Text = "Beitragsbefreiung"
        Me.lblWOPResultsRider.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWOPResults
        '
        Me.txtWOPResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWOPResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWOPResults.Location = New System.Drawing.Point(260, 205)
        Me.txtWOPResults.Name = "txtWOPResults"
        Me.txtWOPResults.Size = New System.Drawing.Size(120, 17)
        Me.txtWOPResults.TabIndex = 19
        Me.txtWOPResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Location = New System.Drawing.Point(10, 250)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(730, 46)
        Me.GrpCobe.TabIndex = 20
        Me.GrpCobe.TabStop = False
        Me.GrpCobe.Text = ""
        Me.GrpCobe.Visible = False
        '
        'lblCobeName
        '
        Me.lblCobeName.AutoSize = True
        Me.lblCobeName.Location = New System.Drawing.Point(27, 18)
        Me.lblCobeName.Name = "lblCobeName"
        Me.lblCobeName.Size = New System.Drawing.Size(35, 13)
        Me.lblCobeName.TabIndex = 0
        Me.lblCobeName.Text = "Cobe:"
        '
        'lblCobe
        '
        Me.lblCobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCobe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCobe.Location = New System.Drawing.Point(88, 18)
        Me.lblCobe.Name = "lblCobe"
        Me.lblCobe.Size = New System.Drawing.Size(306, 17)
        Me.lblCobe.TabIndex = 1
        Me.lblCobe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_SSTab1_TabPage5
        '
        Me._SSTab1_TabPage5.Controls.Add(Me.lblpremiumResultsPremADj)
        Me._SSTab1_TabPage5.Controls.Add(Me.ctlPremiumPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblTCDPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.ctlNumTCDPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblFirstPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblSecondPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblLifePremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.ctlFirstLifePremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.ctlSecondLifePremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblDDPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.ctlFirstDDPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.ctlSecondDDPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblLTCPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.txtFirstLTCPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.txtSecondLTCPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblGFVPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.txtFirstGFVPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.txtSecondGFVPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.lblWOPPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.txtWOPPremAdj)
        Me._SSTab1_TabPage5.Controls.Add(Me.frmeReducedSumFrame)
        Me._SSTab1_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(752, 534)
        Me._SSTab1_TabPage5.TabIndex = 5
        Me._SSTab1_TabPage5.Text = "Ergebnis Risikozuschläge"
        Me._SSTab1_TabPage5.UseVisualStyleBackColor = True
        '
        'lblpremiumResultsPremADj
        '
        Me.lblpremiumResultsPremADj.Location = New System.Drawing.Point(10, 15)
        Me.lblpremiumResultsPremADj.Name = "lblpremiumResultsPremADj"
        Me.lblpremiumResultsPremADj.Size = New System.Drawing.Size(240, 17)
        Me.lblpremiumResultsPremADj.TabIndex = 0
        Me.lblpremiumResultsPremADj.Text = "Beitrag"
        Me.lblpremiumResultsPremADj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlPremiumPremAdj
        '
        Me.ctlPremiumPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlPremiumPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlPremiumPremAdj.Location = New System.Drawing.Point(260, 13)
        Me.ctlPremiumPremAdj.Name = "ctlPremiumPremAdj"
        Me.ctlPremiumPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.ctlPremiumPremAdj.TabIndex = 1
        Me.ctlPremiumPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTCDPremAdj
        '
        Me.lblTCDPremAdj.Location = New System.Drawing.Point(10, 42)
        Me.lblTCDPremAdj.Name = "lblTCDPremAdj"
        Me.lblTCDPremAdj.Size = New System.Drawing.Size(240, 17)
        Me.lblTCDPremAdj.TabIndex = 2
        Me.lblTCDPremAdj.Text = "Laufzeit (Jahre)"
        Me.lblTCDPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlNumTCDPremAdj
        '
        Me.ctlNumTCDPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlNumTCDPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlNumTCDPremAdj.Location = New System.Drawing.Point(260, 40)
        Me.ctlNumTCDPremAdj.Name = "ctlNumTCDPremAdj"
        Me.ctlNumTCDPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.ctlNumTCDPremAdj.TabIndex = 3
        Me.ctlNumTCDPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFirstPremAdj
        '
        Me.lblFirstPremAdj.Location = New System.Drawing.Point(260, 75)
        Me.lblFirstPremAdj.Name = "lblFirstPremAdj"
        Me.lblFirstPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.lblFirstPremAdj.TabIndex = 4
        Me.lblFirstPremAdj.Text = "1. Person"
        Me.lblFirstPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSecondPremAdj
        '
        Me.lblSecondPremAdj.Location = New System.Drawing.Point(400, 75)
        Me.lblSecondPremAdj.Name = "lblSecondPremAdj"
        Me.lblSecondPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.lblSecondPremAdj.TabIndex = 5
        Me.lblSecondPremAdj.Text = "2. Person"
        Me.lblSecondPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLifePremAdj
        '
        Me.lblLifePremAdj.Location = New System.Drawing.Point(10, 99)
        Me.lblLifePremAdj.Name = "lblLifePremAdj"
        Me.lblLifePremAdj.Size = New System.Drawing.Size(240, 17)
        Me.lblLifePremAdj.TabIndex = 6
        Me.lblLifePremAdj.Tag = "1756"
        Me.lblLifePremAdj.Text = "Todesfallschutz"
        Me.lblLifePremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlFirstLifePremAdj
        '
        Me.ctlFirstLifePremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlFirstLifePremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlFirstLifePremAdj.Location = New System.Drawing.Point(260, 97)
        Me.ctlFirstLifePremAdj.Name = "ctlFirstLifePremAdj"
        Me.ctlFirstLifePremAdj.Size = New System.Drawing.Size(120, 17)
        Me.ctlFirstLifePremAdj.TabIndex = 7
        Me.ctlFirstLifePremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlSecondLifePremAdj
        '
        Me.ctlSecondLifePremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlSecondLifePremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlSecondLifePremAdj.Location = New System.Drawing.Point(400, 97)
        Me.ctlSecondLifePremAdj.Name = "ctlSecondLifePremAdj"
        Me.ctlSecondLifePremAdj.Size = New System.Drawing.Size(120, 17)
        Me.ctlSecondLifePremAdj.TabIndex = 8
        Me.ctlSecondLifePremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDDPremAdj
        '
        Me.lblDDPremAdj.Location = New System.Drawing.Point(10, 126)
        Me.lblDDPremAdj.Name = "lblDDPremAdj"
        Me.lblDDPremAdj.Size = New System.Drawing.Size(240, 17)
        Me.lblDDPremAdj.TabIndex = 9
        Me.lblDDPremAdj.Tag = "1757"
        Me.lblDDPremAdj.Text = "Schwere Krankheiten"
        Me.lblDDPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlFirstDDPremAdj
        '
        Me.ctlFirstDDPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlFirstDDPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlFirstDDPremAdj.Location = New System.Drawing.Point(260, 124)
        Me.ctlFirstDDPremAdj.Name = "ctlFirstDDPremAdj"
        Me.ctlFirstDDPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.ctlFirstDDPremAdj.TabIndex = 10
        Me.ctlFirstDDPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctlSecondDDPremAdj
        '
        Me.ctlSecondDDPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ctlSecondDDPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlSecondDDPremAdj.Location = New System.Drawing.Point(400, 124)
        Me.ctlSecondDDPremAdj.Name = "ctlSecondDDPremAdj"
        Me.ctlSecondDDPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.ctlSecondDDPremAdj.TabIndex = 11
        Me.ctlSecondDDPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTCPremAdj
        '
        Me.lblLTCPremAdj.Location = New System.Drawing.Point(10, 153)
        Me.lblLTCPremAdj.Name = "lblLTCPremAdj"
        Me.lblLTCPremAdj.Size = New System.Drawing.Size(240, 17)
        Me.lblLTCPremAdj.TabIndex = 12
        Me.lblLTCPremAdj.Text = "Lebenslange Pflegerente"
        Me.lblLTCPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirstLTCPremAdj
        '
        Me.txtFirstLTCPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFirstLTCPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFirstLTCPremAdj.Location = New System.Drawing.Point(260, 151)
        Me.txtFirstLTCPremAdj.Name = "txtFirstLTCPremAdj"
        Me.txtFirstLTCPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.txtFirstLTCPremAdj.TabIndex = 13
        Me.txtFirstLTCPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecondLTCPremAdj
        '
        Me.txtSecondLTCPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSecondLTCPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSecondLTCPremAdj.Location = New System.Drawing.Point(400, 151)
        Me.txtSecondLTCPremAdj.Name = "txtSecondLTCPremAdj"
        Me.txtSecondLTCPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.txtSecondLTCPremAdj.TabIndex = 14
        Me.txtSecondLTCPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGFVPremAdj
        '
        Me.lblGFVPremAdj.Location = New System.Drawing.Point(10, 180)
        Me.lblGFVPremAdj.Name = "lblGFVPremAdj"
        Me.lblGFVPremAdj.Size = New System.Drawing.Size(240, 17)
        Me.lblGFVPremAdj.TabIndex = 15
        Me.lblGFVPremAdj.Text = "Grundfähigkeitsrente"
        Me.lblGFVPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirstGFVPremAdj
        '
        Me.txtFirstGFVPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFirstGFVPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFirstGFVPremAdj.Location = New System.Drawing.Point(260, 178)
        Me.txtFirstGFVPremAdj.Name = "txtFirstGFVPremAdj"
        Me.txtFirstGFVPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.txtFirstGFVPremAdj.TabIndex = 16
        Me.txtFirstGFVPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecondGFVPremAdj
        '
        Me.txtSecondGFVPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSecondGFVPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSecondGFVPremAdj.Location = New System.Drawing.Point(400, 178)
        Me.txtSecondGFVPremAdj.Name = "txtSecondGFVPremAdj"
        Me.txtSecondGFVPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.txtSecondGFVPremAdj.TabIndex = 17
        Me.txtSecondGFVPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWOPPremAdj
        '
        Me.lblWOPPremAdj.Location = New System.Drawing.Point(10, 207)
        Me.lblWOPPremAdj.Name = "lblWOPPremAdj"
        Me.lblWOPPremAdj.Size = New System.Drawing.Size(240, 17)
        Me.lblWOPPremAdj.TabIndex = 18
        Me.lblWOPPremAdj.Text = "Beitragsbefreiung"
        Me.lblWOPPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWOPPremAdj
        '
        Me.txtWOPPremAdj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWOPPremAdj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWOPPremAdj.Location = New System.Drawing.Point(260, 205)
        Me.txtWOPPremAdj.Name = "txtWOPPremAdj"
        Me.txtWOPPremAdj.Size = New System.Drawing.Size(120, 17)
        Me.txtWOPPremAdj.TabIndex = 19
        Me.txtWOPPremAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmeReducedSumFrame
        '
        Me.frmeReducedSumFrame.Controls.Add(Me.lblReducedSumPremium)
        Me.frmeReducedSumFrame.Controls.Add(Me.lblRedSumAssPrem)
        Me.frmeReducedSumFrame.Controls.Add(Me.lblReducedSumCover)
        Me.frmeReducedSumFrame.Controls.Add(Me.lblRedSumAssCover)
        Me.frmeReducedSumFrame.Location = New System.Drawing.Point(10, 250)
        Me.frmeReducedSumFrame.Name = "frmeReducedSumFrame"
        Me.frmeReducedSumFrame.Size = New System.Drawing.Size(500, 80)
        Me.frmeReducedSumFrame.TabIndex = 20
        Me.frmeReducedSumFrame.TabStop = False
        Me.frmeReducedSumFrame.Text = "Reduzierte Versicherungssumme"
        '
        'lblReducedSumPremium
        '
        Me.lblReducedSumPremium.Location = New System.Drawing.Point(10, 22)
        Me.lblReducedSumPremium.Name = "lblReducedSumPremium"
        Me.lblReducedSumPremium.Size = New System.Drawing.Size(200, 17)
        Me.lblReducedSumPremium.TabIndex = 0
        Me.lblReducedSumPremium.Tag = "1752"
        Me.lblReducedSumPremium.Text = "Beitrag"
        Me.lblReducedSumPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRedSumAssPrem
        '
        Me.lblRedSumAssPrem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRedSumAssPrem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRedSumAssPrem.Location = New System.Drawing.Point(220, 20)
        Me.lblRedSumAssPrem.Name = "lblRedSumAssPrem"
        Me.lblRedSumAssPrem.Size = New System.Drawing.Size(120, 17)
        Me.lblRedSumAssPrem.TabIndex = 1
        Me.lblRedSumAssPrem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReducedSumCover
        '
        Me.lblReducedSumCover.Location = New System.Drawing.Point(10, 49)
        Me.lblReducedSumCover.Name = "lblReducedSumCover"
        Me.lblReducedSumCover.Size = New System.Drawing.Size(200, 17)
        Me.lblReducedSumCover.TabIndex = 2
        Me.lblReducedSumCover.Text = ""
        Me.lblReducedSumCover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRedSumAssCover
        '
        Me.lblRedSumAssCover.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRedSumAssCover.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRedSumAssCover.Location = New System.Drawing.Point(220, 47)
        Me.lblRedSumAssCover.Name = "lblRedSumAssCover"
        Me.lblRedSumAssCover.Size = New System.Drawing.Size(120, 17)
        Me.lblRedSumAssCover.TabIndex = 3
        Me.lblRedSumAssCover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmSKV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 590)
        Me.Controls.Add(Me.SSTab1)
        Me.Name = "FrmSKV"
        Me.frmeReducedSumFrame.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage3.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage2.PerformLayout()
        Me.FmeSumsAssured.ResumeLayout(False)
        Me.FmeSumsAssured.PerformLayout()
        Me.fmePremimDetails.ResumeLayout(False)
        Me.fmePremimDetails.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.fmeDualNotJointWarning.ResumeLayout(False)
        Me.fmeLifeAssured2.ResumeLayout(False)
        Me.fmeLifeAssured2.PerformLayout()
        Me.fmeLifeAssured1.ResumeLayout(False)
        Me.fmeLifeAssured1.PerformLayout()
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
