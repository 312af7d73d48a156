Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Namespace Products.GIR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGIR
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		Me.SuppressEvents = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.SuppressEvents = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
	Public WithEvents FraCalender As System.Windows.Forms.GroupBox
    Public WithEvents cmdCalender As System.Windows.Forms.Button
    Public WithEvents optPensionStartAge As System.Windows.Forms.RadioButton
    Public WithEvents txtMonths As System.Windows.Forms.TextBox
    Public WithEvents txtYears As System.Windows.Forms.TextBox
    Public WithEvents cmbPensionStartAge As System.Windows.Forms.ComboBox
    Public WithEvents chkSofort As System.Windows.Forms.CheckBox
    Public WithEvents txtPensionStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents ctlLabel2 As System.Windows.Forms.Label
    Public WithEvents lblRetireFreq As System.Windows.Forms.Label
    Public WithEvents cmbFrequency As System.Windows.Forms.ComboBox
    Public WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents LblMonths As System.Windows.Forms.Label
    Public WithEvents lblYears As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents frIncomestartDate As System.Windows.Forms.GroupBox
    Public WithEvents lblMonthlyAnn As System.Windows.Forms.Label
    Public WithEvents lblSngPrem As System.Windows.Forms.Label
    Public WithEvents lblSinglePremAmt As System.Windows.Forms.Label
    Public WithEvents lblMonthlyAnnVal As System.Windows.Forms.Label
    Public WithEvents fmeRetireResult As System.Windows.Forms.GroupBox
    Public WithEvents lblCalculationBasis As System.Windows.Forms.Label
    Public WithEvents lblCalculationBasisAmount As System.Windows.Forms.Label
    Public WithEvents lblIllustration As System.Windows.Forms.Label
    Public WithEvents cmbCalculationBasis As System.Windows.Forms.ComboBox
    Public WithEvents lblContactCL As System.Windows.Forms.Label
    Public WithEvents tabRetire As System.Windows.Forms.GroupBox
    Public WithEvents txtDateofBirth As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblAgeLast As System.Windows.Forms.Label
    Public WithEvents lblDisplayAgeAtCommencement As System.Windows.Forms.Label
    Public WithEvents lblDateofBirth As System.Windows.Forms.Label
    Public WithEvents cmbGender As System.Windows.Forms.ComboBox
    Public WithEvents lblGender As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents chkRurup As System.Windows.Forms.CheckBox
    Public WithEvents txtPolicyStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblPolicyStartDate As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGIR))
        Me.frIncomestartDate = New System.Windows.Forms.GroupBox
        Me.cmdCalender = New System.Windows.Forms.Button
        Me.optPensionStartDate = New System.Windows.Forms.RadioButton
        Me.optPensionStartAge = New System.Windows.Forms.RadioButton
        Me.txtMonths = New System.Windows.Forms.TextBox
        Me.txtYears = New System.Windows.Forms.TextBox
        Me.cmbPensionStartAge = New System.Windows.Forms.ComboBox
        Me.chkSofort = New System.Windows.Forms.CheckBox
        Me.txtPensionStartDate = New System.Windows.Forms.MaskedTextBox
        Me.ctlLabel2 = New System.Windows.Forms.Label
        Me.lblRetireFreq = New System.Windows.Forms.Label
        Me.cmbFrequency = New System.Windows.Forms.ComboBox
        Me.txtDate = New System.Windows.Forms.MaskedTextBox
        Me.LblMonths = New System.Windows.Forms.Label
        Me.lblYears = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FraCalender = New System.Windows.Forms.GroupBox
        Me.MonthView1 = New System.Windows.Forms.MonthCalendar
        Me.fmeRetireResult = New System.Windows.Forms.GroupBox
        Me.lblMonthlyAnn = New System.Windows.Forms.Label
        Me.lblSngPrem = New System.Windows.Forms.Label
        Me.lblSinglePremAmt = New System.Windows.Forms.Label
        Me.lblMonthlyAnnVal = New System.Windows.Forms.Label
        Me.tabRetire = New System.Windows.Forms.GroupBox
        Me.txtCalculationBasisAmount = New System.Windows.Forms.TextBox
        Me.lblCalculationBasis = New System.Windows.Forms.Label
        Me.lblCalculationBasisAmount = New System.Windows.Forms.Label
        Me.lblIllustration = New System.Windows.Forms.Label
        Me.cmbCalculationBasis = New System.Windows.Forms.ComboBox
        Me.lblContactCL = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtDateofBirth = New System.Windows.Forms.MaskedTextBox
        Me.lblAgeLast = New System.Windows.Forms.Label
        Me.lblDisplayAgeAtCommencement = New System.Windows.Forms.Label
        Me.lblDateofBirth = New System.Windows.Forms.Label
        Me.cmbGender = New System.Windows.Forms.ComboBox
        Me.lblGender = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkRurup = New System.Windows.Forms.CheckBox
        Me.txtPolicyStartDate = New System.Windows.Forms.MaskedTextBox
        Me.lblPolicyStartDate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GrpCobe = New System.Windows.Forms.GroupBox
        Me.lblCobeName = New System.Windows.Forms.Label
        Me.lblCobe = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbFunds = New System.Windows.Forms.ComboBox
        Me.lblFunds = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optBrutto = New System.Windows.Forms.RadioButton
        Me.optNetto = New System.Windows.Forms.RadioButton
        Me.cmbGrowthGroup = New System.Windows.Forms.ComboBox
        Me.frIncomestartDate.SuspendLayout()
        Me.FraCalender.SuspendLayout()
        Me.fmeRetireResult.SuspendLayout()
        Me.tabRetire.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GrpCobe.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'frIncomestartDate
        '
        Me.frIncomestartDate.BackColor = System.Drawing.SystemColors.Control
        Me.frIncomestartDate.Controls.Add(Me.cmdCalender)
        Me.frIncomestartDate.Controls.Add(Me.optPensionStartDate)
        Me.frIncomestartDate.Controls.Add(Me.optPensionStartAge)
        Me.frIncomestartDate.Controls.Add(Me.txtMonths)
        Me.frIncomestartDate.Controls.Add(Me.txtYears)
        Me.frIncomestartDate.Controls.Add(Me.cmbPensionStartAge)
        Me.frIncomestartDate.Controls.Add(Me.chkSofort)
        Me.frIncomestartDate.Controls.Add(Me.txtPensionStartDate)
        Me.frIncomestartDate.Controls.Add(Me.ctlLabel2)
        Me.frIncomestartDate.Controls.Add(Me.lblRetireFreq)
        Me.frIncomestartDate.Controls.Add(Me.cmbFrequency)
        Me.frIncomestartDate.Controls.Add(Me.txtDate)
        Me.frIncomestartDate.Controls.Add(Me.LblMonths)
        Me.frIncomestartDate.Controls.Add(Me.lblYears)
        Me.frIncomestartDate.Controls.Add(Me.Label3)
        Me.frIncomestartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frIncomestartDate.Location = New System.Drawing.Point(8, 149)
        Me.frIncomestartDate.Name = "frIncomestartDate"
        Me.frIncomestartDate.Padding = New System.Windows.Forms.Padding(0)
        Me.frIncomestartDate.Size = New System.Drawing.Size(649, 150)
        Me.frIncomestartDate.TabIndex = 8
        Me.frIncomestartDate.TabStop = False
        Me.frIncomestartDate.Text = "Angaben zum Rentenbezug"
        '
        'cmdCalender
        '
        Me.cmdCalender.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalender.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalender.Enabled = False
        Me.cmdCalender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalender.Image = CType(resources.GetObject("cmdCalender.Image"), System.Drawing.Image)
        Me.cmdCalender.Location = New System.Drawing.Point(264, 83)
        Me.cmdCalender.Name = "cmdCalender"
        Me.cmdCalender.Size = New System.Drawing.Size(25, 25)
        Me.cmdCalender.TabIndex = 15
        Me.cmdCalender.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCalender.UseVisualStyleBackColor = False
        '
        'optPensionStartDate
        '
        Me.optPensionStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.optPensionStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPensionStartDate.Enabled = False
        Me.optPensionStartDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPensionStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPensionStartDate.Location = New System.Drawing.Point(8, 86)
        Me.optPensionStartDate.Name = "optPensionStartDate"
        Me.optPensionStartDate.Size = New System.Drawing.Size(185, 17)
        Me.optPensionStartDate.TabIndex = 12
        Me.optPensionStartDate.TabStop = True
        Me.optPensionStartDate.Text = "Rentenzahlungsbeginn:"
        Me.optPensionStartDate.UseVisualStyleBackColor = False
        '
        'optPensionStartAge
        '
        Me.optPensionStartAge.BackColor = System.Drawing.SystemColors.Control
        Me.optPensionStartAge.Checked = True
        Me.optPensionStartAge.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPensionStartAge.Enabled = False
        Me.optPensionStartAge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPensionStartAge.Location = New System.Drawing.Point(8, 54)
        Me.optPensionStartAge.Name = "optPensionStartAge"
        Me.optPensionStartAge.Size = New System.Drawing.Size(190, 21)
        Me.optPensionStartAge.TabIndex = 11
        Me.optPensionStartAge.TabStop = True
        Me.optPensionStartAge.Text = "Alter bei Rentenzahlungsbeginn:"
        Me.optPensionStartAge.UseVisualStyleBackColor = False
        '
        'txtMonths
        '
        Me.txtMonths.AcceptsReturn = True
        Me.txtMonths.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMonths.Enabled = False
        Me.txtMonths.Location = New System.Drawing.Point(304, 118)
        Me.txtMonths.MaxLength = 0
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.Size = New System.Drawing.Size(25, 20)
        Me.txtMonths.TabIndex = 43
        '
        'txtYears
        '
        Me.txtYears.AcceptsReturn = True
        Me.txtYears.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYears.Enabled = False
        Me.txtYears.Location = New System.Drawing.Point(200, 118)
        Me.txtYears.MaxLength = 0
        Me.txtYears.Name = "txtYears"
        Me.txtYears.Size = New System.Drawing.Size(33, 20)
        Me.txtYears.TabIndex = 42
        '
        'cmbPensionStartAge
        '
        Me.cmbPensionStartAge.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPensionStartAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPensionStartAge.Enabled = False
        Me.cmbPensionStartAge.Location = New System.Drawing.Point(200, 54)
        Me.cmbPensionStartAge.Name = "cmbPensionStartAge"
        Me.cmbPensionStartAge.Size = New System.Drawing.Size(63, 21)
        Me.cmbPensionStartAge.TabIndex = 13
        '
        'chkSofort
        '
        Me.chkSofort.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSofort.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSofort.Location = New System.Drawing.Point(24, 30)
        Me.chkSofort.Name = "chkSofort"
        Me.chkSofort.Size = New System.Drawing.Size(190, 17)
        Me.chkSofort.TabIndex = 9
        Me.chkSofort.Text = "sofort beginnende Rente:"
        Me.chkSofort.UseVisualStyleBackColor = False
        '
        'txtPensionStartDate
        '
        Me.txtPensionStartDate.Enabled = False
        Me.txtPensionStartDate.Location = New System.Drawing.Point(528, 86)
        Me.txtPensionStartDate.Mask = "00-00-0000"
        Me.txtPensionStartDate.Name = "txtPensionStartDate"
        Me.txtPensionStartDate.Size = New System.Drawing.Size(63, 20)
        Me.txtPensionStartDate.TabIndex = 16
        '
        'ctlLabel2
        '
        Me.ctlLabel2.Location = New System.Drawing.Point(392, 86)
        Me.ctlLabel2.Name = "ctlLabel2"
        Me.ctlLabel2.Size = New System.Drawing.Size(113, 17)
        Me.ctlLabel2.TabIndex = 38
        Me.ctlLabel2.Tag = "15679"
        Me.ctlLabel2.Text = "First Payment Date"
        Me.ctlLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRetireFreq
        '
        Me.lblRetireFreq.Location = New System.Drawing.Point(384, 30)
        Me.lblRetireFreq.Name = "lblRetireFreq"
        Me.lblRetireFreq.Size = New System.Drawing.Size(121, 17)
        Me.lblRetireFreq.TabIndex = 39
        Me.lblRetireFreq.Text = "Rentenzahlungsweise:"
        Me.lblRetireFreq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFrequency
        '
        Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrequency.Location = New System.Drawing.Point(528, 30)
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.Size = New System.Drawing.Size(97, 21)
        Me.cmbFrequency.TabIndex = 10
        Me.cmbFrequency.Tag = "138"
        '
        'txtDate
        '
        Me.txtDate.Enabled = False
        Me.txtDate.Location = New System.Drawing.Point(200, 86)
        Me.txtDate.Mask = "00-00-0000"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(63, 20)
        Me.txtDate.TabIndex = 14
        Me.txtDate.Tag = "117"
        '
        'LblMonths
        '
        Me.LblMonths.BackColor = System.Drawing.SystemColors.Control
        Me.LblMonths.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMonths.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMonths.Location = New System.Drawing.Point(336, 118)
        Me.LblMonths.Name = "LblMonths"
        Me.LblMonths.Size = New System.Drawing.Size(57, 17)
        Me.LblMonths.TabIndex = 44
        Me.LblMonths.Text = "Monat(e)"
        '
        'lblYears
        '
        Me.lblYears.BackColor = System.Drawing.SystemColors.Control
        Me.lblYears.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYears.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYears.Location = New System.Drawing.Point(240, 118)
        Me.lblYears.Name = "lblYears"
        Me.lblYears.Size = New System.Drawing.Size(65, 17)
        Me.lblYears.TabIndex = 41
        Me.lblYears.Text = "Jahr(e)"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(64, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Aufschubdauer:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FraCalender
        '
        Me.FraCalender.BackColor = System.Drawing.SystemColors.Control
        Me.FraCalender.Controls.Add(Me.MonthView1)
        Me.FraCalender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraCalender.Location = New System.Drawing.Point(300, 156)
        Me.FraCalender.Name = "FraCalender"
        Me.FraCalender.Padding = New System.Windows.Forms.Padding(0)
        Me.FraCalender.Size = New System.Drawing.Size(185, 172)
        Me.FraCalender.TabIndex = 15
        Me.FraCalender.TabStop = False
        Me.FraCalender.Visible = False
        '
        'MonthView1
        '
        Me.MonthView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthView1.Location = New System.Drawing.Point(9, 9)
        Me.MonthView1.MaxSelectionCount = 1
        Me.MonthView1.Name = "MonthView1"
        Me.MonthView1.ShowToday = False
        Me.MonthView1.TabIndex = 16
        Me.MonthView1.TitleBackColor = System.Drawing.SystemColors.Control
        Me.MonthView1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.MonthView1.TrailingForeColor = System.Drawing.SystemColors.Window
        '
        'fmeRetireResult
        '
        Me.fmeRetireResult.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRetireResult.Controls.Add(Me.lblMonthlyAnn)
        Me.fmeRetireResult.Controls.Add(Me.lblSngPrem)
        Me.fmeRetireResult.Controls.Add(Me.lblSinglePremAmt)
        Me.fmeRetireResult.Controls.Add(Me.lblMonthlyAnnVal)
        Me.fmeRetireResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRetireResult.Location = New System.Drawing.Point(8, 516)
        Me.fmeRetireResult.Name = "fmeRetireResult"
        Me.fmeRetireResult.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRetireResult.Size = New System.Drawing.Size(649, 49)
        Me.fmeRetireResult.TabIndex = 31
        Me.fmeRetireResult.TabStop = False
        Me.fmeRetireResult.Tag = "6624"
        Me.fmeRetireResult.Text = "Ergebnis"
        Me.fmeRetireResult.Visible = False
        '
        'lblMonthlyAnn
        '
        Me.lblMonthlyAnn.Location = New System.Drawing.Point(236, 22)
        Me.lblMonthlyAnn.Name = "lblMonthlyAnn"
        Me.lblMonthlyAnn.Size = New System.Drawing.Size(286, 17)
        Me.lblMonthlyAnn.TabIndex = 0
        Me.lblMonthlyAnn.Text = "Garantierte Rente gemäß Rentenzahlungsweise:"
        Me.lblMonthlyAnn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSngPrem
        '
        Me.lblSngPrem.Location = New System.Drawing.Point(8, 22)
        Me.lblSngPrem.Name = "lblSngPrem"
        Me.lblSngPrem.Size = New System.Drawing.Size(90, 17)
        Me.lblSngPrem.TabIndex = 18
        Me.lblSngPrem.Text = "Einmalbeitrag:"
        Me.lblSngPrem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSinglePremAmt
        '
        Me.lblSinglePremAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSinglePremAmt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSinglePremAmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSinglePremAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSinglePremAmt.Location = New System.Drawing.Point(104, 22)
        Me.lblSinglePremAmt.Name = "lblSinglePremAmt"
        Me.lblSinglePremAmt.Size = New System.Drawing.Size(126, 17)
        Me.lblSinglePremAmt.TabIndex = 20
        '
        'lblMonthlyAnnVal
        '
        Me.lblMonthlyAnnVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMonthlyAnnVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthlyAnnVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMonthlyAnnVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMonthlyAnnVal.Location = New System.Drawing.Point(528, 22)
        Me.lblMonthlyAnnVal.Name = "lblMonthlyAnnVal"
        Me.lblMonthlyAnnVal.Size = New System.Drawing.Size(113, 17)
        Me.lblMonthlyAnnVal.TabIndex = 19
        '
        'tabRetire
        '
        Me.tabRetire.BackColor = System.Drawing.SystemColors.Control
        Me.tabRetire.Controls.Add(Me.txtCalculationBasisAmount)
        Me.tabRetire.Controls.Add(Me.lblCalculationBasis)
        Me.tabRetire.Controls.Add(Me.lblCalculationBasisAmount)
        Me.tabRetire.Controls.Add(Me.lblIllustration)
        Me.tabRetire.Controls.Add(Me.cmbCalculationBasis)
        Me.tabRetire.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabRetire.Location = New System.Drawing.Point(8, 305)
        Me.tabRetire.Name = "tabRetire"
        Me.tabRetire.Padding = New System.Windows.Forms.Padding(0)
        Me.tabRetire.Size = New System.Drawing.Size(649, 57)
        Me.tabRetire.TabIndex = 17
        Me.tabRetire.TabStop = False
        Me.tabRetire.Tag = "462"
        Me.tabRetire.Text = "Retirement Plan"
        '
        'txtCalculationBasisAmount
        '
        Me.txtCalculationBasisAmount.Location = New System.Drawing.Point(528, 22)
        Me.txtCalculationBasisAmount.MaxLength = 9
        Me.txtCalculationBasisAmount.Name = "txtCalculationBasisAmount"
        Me.txtCalculationBasisAmount.Size = New System.Drawing.Size(113, 20)
        Me.txtCalculationBasisAmount.TabIndex = 19
        '
        'lblCalculationBasis
        '
        Me.lblCalculationBasis.Location = New System.Drawing.Point(11, 25)
        Me.lblCalculationBasis.Name = "lblCalculationBasis"
        Me.lblCalculationBasis.Size = New System.Drawing.Size(143, 17)
        Me.lblCalculationBasis.TabIndex = 33
        Me.lblCalculationBasis.Tag = "15680"
        Me.lblCalculationBasis.Text = "Calculate on basis"
        Me.lblCalculationBasis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalculationBasisAmount
        '
        Me.lblCalculationBasisAmount.Location = New System.Drawing.Point(387, 23)
        Me.lblCalculationBasisAmount.Name = "lblCalculationBasisAmount"
        Me.lblCalculationBasisAmount.Size = New System.Drawing.Size(118, 17)
        Me.lblCalculationBasisAmount.TabIndex = 29
        Me.lblCalculationBasisAmount.Tag = "6693"
        Me.lblCalculationBasisAmount.Text = "Single Premium Contract"
        Me.lblCalculationBasisAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIllustration
        '
        Me.lblIllustration.Location = New System.Drawing.Point(684, 22)
        Me.lblIllustration.Name = "lblIllustration"
        Me.lblIllustration.Size = New System.Drawing.Size(140, 17)
        Me.lblIllustration.TabIndex = 30
        Me.lblIllustration.Text = "Wertenwicklung:"
        Me.lblIllustration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculationBasis
        '
        Me.cmbCalculationBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculationBasis.Location = New System.Drawing.Point(200, 22)
        Me.cmbCalculationBasis.Name = "cmbCalculationBasis"
        Me.cmbCalculationBasis.Size = New System.Drawing.Size(182, 21)
        Me.cmbCalculationBasis.TabIndex = 18
        Me.cmbCalculationBasis.Tag = "104"
        '
        'lblContactCL
        '
        Me.lblContactCL.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactCL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactCL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactCL.Location = New System.Drawing.Point(376, 13)
        Me.lblContactCL.Name = "lblContactCL"
        Me.lblContactCL.Size = New System.Drawing.Size(265, 29)
        Me.lblContactCL.TabIndex = 35
        Me.lblContactCL.Text = "Für ein Angebot ohne Garantieoption wenden Sie sich bitte direkt an SyraNor."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtDateofBirth)
        Me.Frame3.Controls.Add(Me.lblAgeLast)
        Me.Frame3.Controls.Add(Me.lblDisplayAgeAtCommencement)
        Me.Frame3.Controls.Add(Me.lblDateofBirth)
        Me.Frame3.Controls.Add(Me.cmbGender)
        Me.Frame3.Controls.Add(Me.lblGender)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 6)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(649, 84)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "6600"
        Me.Frame3.Text = "Personal Details"
        '
        'txtDateofBirth
        '
        Me.txtDateofBirth.Location = New System.Drawing.Point(200, 22)
        Me.txtDateofBirth.Mask = "00-00-0000"
        Me.txtDateofBirth.Name = "txtDateofBirth"
        Me.txtDateofBirth.Size = New System.Drawing.Size(63, 20)
        Me.txtDateofBirth.TabIndex = 2
        Me.txtDateofBirth.Tag = "117"
        '
        'lblAgeLast
        '
        Me.lblAgeLast.Location = New System.Drawing.Point(400, 30)
        Me.lblAgeLast.Name = "lblAgeLast"
        Me.lblAgeLast.Size = New System.Drawing.Size(105, 17)
        Me.lblAgeLast.TabIndex = 23
        Me.lblAgeLast.Text = "Eintrittsalter:"
        Me.lblAgeLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDisplayAgeAtCommencement
        '
        Me.lblDisplayAgeAtCommencement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayAgeAtCommencement.Location = New System.Drawing.Point(528, 30)
        Me.lblDisplayAgeAtCommencement.Name = "lblDisplayAgeAtCommencement"
        Me.lblDisplayAgeAtCommencement.Size = New System.Drawing.Size(41, 20)
        Me.lblDisplayAgeAtCommencement.TabIndex = 3
        Me.lblDisplayAgeAtCommencement.Tag = "101"
        Me.lblDisplayAgeAtCommencement.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDateofBirth
        '
        Me.lblDateofBirth.Location = New System.Drawing.Point(8, 27)
        Me.lblDateofBirth.Name = "lblDateofBirth"
        Me.lblDateofBirth.Size = New System.Drawing.Size(145, 16)
        Me.lblDateofBirth.TabIndex = 24
        Me.lblDateofBirth.Text = "Geburtsdatum:"
        Me.lblDateofBirth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Location = New System.Drawing.Point(200, 54)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(105, 21)
        Me.cmbGender.TabIndex = 4
        Me.cmbGender.Tag = "135"
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(72, 54)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(81, 17)
        Me.lblGender.TabIndex = 25
        Me.lblGender.Text = "Geschlecht:"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkRurup)
        Me.Frame2.Controls.Add(Me.txtPolicyStartDate)
        Me.Frame2.Controls.Add(Me.lblPolicyStartDate)
        Me.Frame2.Controls.Add(Me.lblContactCL)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 94)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Size = New System.Drawing.Size(649, 49)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "6604"
        Me.Frame2.Text = "Common Data"
        '
        'chkRurup
        '
        Me.chkRurup.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRurup.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRurup.Location = New System.Drawing.Point(480, 26)
        Me.chkRurup.Name = "chkRurup"
        Me.chkRurup.Size = New System.Drawing.Size(161, 17)
        Me.chkRurup.TabIndex = 7
        Me.chkRurup.Tag = "15683"
        Me.chkRurup.Text = "Basisrente (Rürup-Rente):"
        Me.chkRurup.UseVisualStyleBackColor = False
        Me.chkRurup.Visible = False
        '
        'txtPolicyStartDate
        '
        Me.txtPolicyStartDate.Location = New System.Drawing.Point(200, 25)
        Me.txtPolicyStartDate.Mask = "00-00-0000"
        Me.txtPolicyStartDate.Name = "txtPolicyStartDate"
        Me.txtPolicyStartDate.Size = New System.Drawing.Size(63, 20)
        Me.txtPolicyStartDate.TabIndex = 6
        Me.txtPolicyStartDate.Tag = "139"
        '
        'lblPolicyStartDate
        '
        Me.lblPolicyStartDate.Location = New System.Drawing.Point(8, 25)
        Me.lblPolicyStartDate.Name = "lblPolicyStartDate"
        Me.lblPolicyStartDate.Size = New System.Drawing.Size(145, 17)
        Me.lblPolicyStartDate.TabIndex = 27
        Me.lblPolicyStartDate.Text = "Versicherungsbeginn:"
        Me.lblPolicyStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(241, 97)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "SALI FLEX RP"
        '
        'GrpCobe
        '
        Me.GrpCobe.Controls.Add(Me.lblCobeName)
        Me.GrpCobe.Controls.Add(Me.lblCobe)
        Me.GrpCobe.Location = New System.Drawing.Point(11, 571)
        Me.GrpCobe.Name = "GrpCobe"
        Me.GrpCobe.Size = New System.Drawing.Size(649, 46)
        Me.GrpCobe.TabIndex = 33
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
        Me.lblCobe.Size = New System.Drawing.Size(221, 17)
        Me.lblCobe.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbFunds)
        Me.GroupBox1.Controls.Add(Me.lblFunds)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 368)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(649, 139)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fondsanlage"
        '
        'cmbFunds
        '
        Me.cmbFunds.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFunds.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFunds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFunds.Location = New System.Drawing.Point(197, 20)
        Me.cmbFunds.Name = "cmbFunds"
        Me.cmbFunds.Size = New System.Drawing.Size(182, 21)
        Me.cmbFunds.TabIndex = 36
        '
        'lblFunds
        '
        Me.lblFunds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFunds.Location = New System.Drawing.Point(8, 21)
        Me.lblFunds.Name = "lblFunds"
        Me.lblFunds.Size = New System.Drawing.Size(139, 17)
        Me.lblFunds.TabIndex = 35
        Me.lblFunds.Tag = ""
        Me.lblFunds.Text = "Investmentbausteine"
        Me.lblFunds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optBrutto)
        Me.GroupBox2.Controls.Add(Me.optNetto)
        Me.GroupBox2.Controls.Add(Me.cmbGrowthGroup)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(629, 80)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        '
        'optBrutto
        '
        Me.optBrutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.optNetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNetto.Location = New System.Drawing.Point(10, 12)
        Me.optNetto.Name = "optNetto"
        Me.optNetto.Size = New System.Drawing.Size(164, 32)
        Me.optNetto.TabIndex = 42
        Me.optNetto.TabStop = True
        Me.optNetto.Text = "Wertentwicklung (netto) für Beispielrechnung"
        Me.optNetto.UseVisualStyleBackColor = True
        '
        'cmbGrowthGroup
        '
        Me.cmbGrowthGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrowthGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGrowthGroup.FormattingEnabled = True
        Me.cmbGrowthGroup.Location = New System.Drawing.Point(188, 19)
        Me.cmbGrowthGroup.Name = "cmbGrowthGroup"
        Me.cmbGrowthGroup.Size = New System.Drawing.Size(183, 21)
        Me.cmbGrowthGroup.TabIndex = 40
        Me.cmbGrowthGroup.Tag = "143"
        '
        'FrmGIR
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(881, 695)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GrpCobe)
        Me.Controls.Add(Me.FraCalender)
        Me.Controls.Add(Me.frIncomestartDate)
        Me.Controls.Add(Me.fmeRetireResult)
        Me.Controls.Add(Me.tabRetire)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(12, 31)
        Me.Name = "FrmGIR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "6000"
        Me.Text = "Varible Annuity"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.frIncomestartDate.ResumeLayout(False)
        Me.frIncomestartDate.PerformLayout()
        Me.FraCalender.ResumeLayout(False)
        Me.fmeRetireResult.ResumeLayout(False)
        Me.tabRetire.ResumeLayout(False)
        Me.tabRetire.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtCalculationBasisAmount As System.Windows.Forms.TextBox
    Public WithEvents optPensionStartDate As System.Windows.Forms.RadioButton
#End Region 
    Friend WithEvents GrpCobe As System.Windows.Forms.GroupBox
    Friend WithEvents lblCobeName As System.Windows.Forms.Label
    Private WithEvents lblCobe As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optBrutto As System.Windows.Forms.RadioButton
    Friend WithEvents optNetto As System.Windows.Forms.RadioButton
    Private WithEvents cmbGrowthGroup As System.Windows.Forms.ComboBox
    Public WithEvents cmbFunds As System.Windows.Forms.ComboBox
    Public WithEvents lblFunds As System.Windows.Forms.Label
End Class
End Namespace
