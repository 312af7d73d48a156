Namespace Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOptions
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	Public WithEvents grpPIBOptions As System.Windows.Forms.GroupBox
	Friend WithEvents ChkPIB As System.Windows.Forms.CheckBox
	Friend WithEvents ChkPIBandBI As System.Windows.Forms.CheckBox
	Friend WithEvents chkCoverPage As System.Windows.Forms.CheckBox
	Public WithEvents FraPrintType As System.Windows.Forms.GroupBox
	Public WithEvents optPrintType_0 As System.Windows.Forms.RadioButton
	Public WithEvents optPrintType_1 As System.Windows.Forms.RadioButton
	Public WithEvents optPrintType_2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents OptPrinterChoice As System.Windows.Forms.RadioButton
	Public WithEvents OptPreview As System.Windows.Forms.RadioButton
	Public WithEvents fraPrinter As System.Windows.Forms.GroupBox
	Public WithEvents cboPrinters As System.Windows.Forms.ComboBox
	Public WithEvents numCopies As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblCopies As System.Windows.Forms.Label
	Public WithEvents ctlLabel1 As System.Windows.Forms.Label
	Public WithEvents chkBrokerData As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdPrintAll As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents FrameOptions As System.Windows.Forms.GroupBox
	Public WithEvents chkOffer3 As System.Windows.Forms.RadioButton
	Public WithEvents chkOffer2 As System.Windows.Forms.RadioButton
	Public WithEvents chkOffer1 As System.Windows.Forms.RadioButton
	Public WithEvents framePrintOptions As System.Windows.Forms.GroupBox
	Public WithEvents OptPrintNonRatedQuote As System.Windows.Forms.RadioButton
	Public WithEvents OptPrintRatedQuote As System.Windows.Forms.RadioButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpPIBOptions = New System.Windows.Forms.GroupBox()
        Me.ChkPIB = New System.Windows.Forms.CheckBox()
        Me.ChkPIBandBI = New System.Windows.Forms.CheckBox()
        Me.chkCoverPage = New System.Windows.Forms.CheckBox()
        Me.FraPrintType = New System.Windows.Forms.GroupBox()
        Me.optPrintType_0 = New System.Windows.Forms.RadioButton()
        Me.optPrintType_1 = New System.Windows.Forms.RadioButton()
        Me.optPrintType_2 = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.OptPrinterChoice = New System.Windows.Forms.RadioButton()
        Me.OptPreview = New System.Windows.Forms.RadioButton()
        Me.fraPrinter = New System.Windows.Forms.GroupBox()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.numCopies = New System.Windows.Forms.MaskedTextBox()
        Me.lblCopies = New System.Windows.Forms.Label()
        Me.ctlLabel1 = New System.Windows.Forms.Label()
        Me.chkBrokerData = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdPrintAll = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FrameOptions = New System.Windows.Forms.GroupBox()
        Me.chkOffer3 = New System.Windows.Forms.RadioButton()
        Me.chkOffer2 = New System.Windows.Forms.RadioButton()
        Me.chkOffer1 = New System.Windows.Forms.RadioButton()
        Me.framePrintOptions = New System.Windows.Forms.GroupBox()
        Me.OptPrintNonRatedQuote = New System.Windows.Forms.RadioButton()
        Me.OptPrintRatedQuote = New System.Windows.Forms.RadioButton()
        Me.grpPIBOptions.SuspendLayout()
        Me.FraPrintType.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.fraPrinter.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FrameOptions.SuspendLayout()
        Me.framePrintOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPIBOptions
        '
        Me.grpPIBOptions.BackColor = System.Drawing.SystemColors.Control
        Me.grpPIBOptions.Controls.Add(Me.ChkPIB)
        Me.grpPIBOptions.Controls.Add(Me.ChkPIBandBI)
        Me.grpPIBOptions.Controls.Add(Me.chkCoverPage)
        Me.grpPIBOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpPIBOptions.Location = New System.Drawing.Point(323, 86)
        Me.grpPIBOptions.Name = "grpPIBOptions"
        Me.grpPIBOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.grpPIBOptions.Size = New System.Drawing.Size(194, 85)
        Me.grpPIBOptions.TabIndex = 36
        Me.grpPIBOptions.TabStop = False
        '
        'ChkPIB
        '
        Me.ChkPIB.AutoSize = True
        Me.ChkPIB.Location = New System.Drawing.Point(13, 61)
        Me.ChkPIB.Name = "ChkPIB"
        Me.ChkPIB.Size = New System.Drawing.Size(79, 17)
        Me.ChkPIB.TabIndex = 2
        Me.ChkPIB.Text = "PIB einzeln"
        Me.ChkPIB.UseVisualStyleBackColor = True
        Me.ChkPIB.Visible = False
        '
        'ChkPIBandBI
        '
        Me.ChkPIBandBI.AutoSize = True
        Me.ChkPIBandBI.Checked = True
        Me.ChkPIBandBI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPIBandBI.Location = New System.Drawing.Point(13, 38)
        Me.ChkPIBandBI.Name = "ChkPIBandBI"
        Me.ChkPIBandBI.Size = New System.Drawing.Size(164, 17)
        Me.ChkPIBandBI.TabIndex = 1
        Me.ChkPIBandBI.Text = "Vorvertragliche Informationen"
        Me.ChkPIBandBI.UseVisualStyleBackColor = True
        '
        'chkCoverPage
        '
        Me.chkCoverPage.AutoSize = True
        Me.chkCoverPage.Checked = True
        Me.chkCoverPage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCoverPage.Location = New System.Drawing.Point(13, 17)
        Me.chkCoverPage.Name = "chkCoverPage"
        Me.chkCoverPage.Size = New System.Drawing.Size(134, 17)
        Me.chkCoverPage.TabIndex = 0
        Me.chkCoverPage.Text = "Persönlicher Vorschlag"
        Me.chkCoverPage.UseVisualStyleBackColor = True
        '
        'FraPrintType
        '
        Me.FraPrintType.BackColor = System.Drawing.SystemColors.Control
        Me.FraPrintType.Controls.Add(Me.optPrintType_0)
        Me.FraPrintType.Controls.Add(Me.optPrintType_1)
        Me.FraPrintType.Controls.Add(Me.optPrintType_2)
        Me.FraPrintType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraPrintType.Location = New System.Drawing.Point(164, 86)
        Me.FraPrintType.Name = "FraPrintType"
        Me.FraPrintType.Padding = New System.Windows.Forms.Padding(0)
        Me.FraPrintType.Size = New System.Drawing.Size(153, 85)
        Me.FraPrintType.TabIndex = 35
        Me.FraPrintType.TabStop = False
        '
        'optPrintType_0
        '
        Me.optPrintType_0.BackColor = System.Drawing.SystemColors.Control
        Me.optPrintType_0.Checked = True
        Me.optPrintType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPrintType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPrintType_0.Location = New System.Drawing.Point(7, 16)
        Me.optPrintType_0.Name = "optPrintType_0"
        Me.optPrintType_0.Size = New System.Drawing.Size(131, 17)
        Me.optPrintType_0.TabIndex = 24
        Me.optPrintType_0.TabStop = True
        Me.optPrintType_0.Text = "Gesamtausdruck"
        Me.optPrintType_0.UseVisualStyleBackColor = False
        '
        'optPrintType_1
        '
        Me.optPrintType_1.BackColor = System.Drawing.SystemColors.Control
        Me.optPrintType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPrintType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPrintType_1.Location = New System.Drawing.Point(7, 38)
        Me.optPrintType_1.Name = "optPrintType_1"
        Me.optPrintType_1.Size = New System.Drawing.Size(128, 17)
        Me.optPrintType_1.TabIndex = 23
        Me.optPrintType_1.TabStop = True
        Me.optPrintType_1.Text = "Kurzausdruck"
        Me.optPrintType_1.UseVisualStyleBackColor = False
        '
        'optPrintType_2
        '
        Me.optPrintType_2.BackColor = System.Drawing.SystemColors.Control
        Me.optPrintType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPrintType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPrintType_2.Location = New System.Drawing.Point(7, 61)
        Me.optPrintType_2.Name = "optPrintType_2"
        Me.optPrintType_2.Size = New System.Drawing.Size(57, 17)
        Me.optPrintType_2.TabIndex = 22
        Me.optPrintType_2.TabStop = True
        Me.optPrintType_2.Text = "Beide"
        Me.optPrintType_2.UseVisualStyleBackColor = False
        Me.optPrintType_2.Visible = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.OptPrinterChoice)
        Me.Frame3.Controls.Add(Me.OptPreview)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 86)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Size = New System.Drawing.Size(145, 85)
        Me.Frame3.TabIndex = 34
        Me.Frame3.TabStop = False
        '
        'OptPrinterChoice
        '
        Me.OptPrinterChoice.BackColor = System.Drawing.SystemColors.Control
        Me.OptPrinterChoice.Checked = True
        Me.OptPrinterChoice.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPrinterChoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPrinterChoice.Location = New System.Drawing.Point(8, 38)
        Me.OptPrinterChoice.Name = "OptPrinterChoice"
        Me.OptPrinterChoice.Size = New System.Drawing.Size(89, 17)
        Me.OptPrinterChoice.TabIndex = 9
        Me.OptPrinterChoice.TabStop = True
        Me.OptPrinterChoice.Tag = "9613"
        Me.OptPrinterChoice.Text = "Drucken"
        Me.OptPrinterChoice.UseVisualStyleBackColor = False
        '
        'OptPreview
        '
        Me.OptPreview.BackColor = System.Drawing.SystemColors.Control
        Me.OptPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPreview.Location = New System.Drawing.Point(8, 16)
        Me.OptPreview.Name = "OptPreview"
        Me.OptPreview.Size = New System.Drawing.Size(81, 17)
        Me.OptPreview.TabIndex = 8
        Me.OptPreview.TabStop = True
        Me.OptPreview.Tag = "9612"
        Me.OptPreview.Text = "Voransicht"
        Me.OptPreview.UseVisualStyleBackColor = False
        '
        'fraPrinter
        '
        Me.fraPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.fraPrinter.Controls.Add(Me.cboPrinters)
        Me.fraPrinter.Controls.Add(Me.numCopies)
        Me.fraPrinter.Controls.Add(Me.lblCopies)
        Me.fraPrinter.Controls.Add(Me.ctlLabel1)
        Me.fraPrinter.Controls.Add(Me.chkBrokerData)
        Me.fraPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPrinter.Location = New System.Drawing.Point(12, 12)
        Me.fraPrinter.Name = "fraPrinter"
        Me.fraPrinter.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPrinter.Size = New System.Drawing.Size(505, 68)
        Me.fraPrinter.TabIndex = 33
        Me.fraPrinter.TabStop = False
        Me.fraPrinter.Text = "Printer"
        '
        'cboPrinters
        '
        Me.cboPrinters.BackColor = System.Drawing.SystemColors.Window
        Me.cboPrinters.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPrinters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPrinters.Location = New System.Drawing.Point(8, 16)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(491, 21)
        Me.cboPrinters.TabIndex = 20
        Me.cboPrinters.Text = "cboPrinters"
        '
        'numCopies
        '
        Me.numCopies.Location = New System.Drawing.Point(159, 40)
        Me.numCopies.Mask = "99"
        Me.numCopies.Name = "numCopies"
        Me.numCopies.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.numCopies.Size = New System.Drawing.Size(25, 20)
        Me.numCopies.TabIndex = 4
        Me.numCopies.Text = "1"
        Me.numCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCopies.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblCopies
        '
        Me.lblCopies.Location = New System.Drawing.Point(103, 43)
        Me.lblCopies.Name = "lblCopies"
        Me.lblCopies.Size = New System.Drawing.Size(50, 17)
        Me.lblCopies.TabIndex = 3
        Me.lblCopies.Text = "Kopien:"
        Me.lblCopies.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ctlLabel1
        '
        Me.ctlLabel1.Location = New System.Drawing.Point(196, 43)
        Me.ctlLabel1.Name = "ctlLabel1"
        Me.ctlLabel1.Size = New System.Drawing.Size(171, 17)
        Me.ctlLabel1.TabIndex = 1
        Me.ctlLabel1.Text = "&Vermittlerangaben auf Ausdruck:"
        Me.ctlLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkBrokerData
        '
        Me.chkBrokerData.BackColor = System.Drawing.SystemColors.Control
        Me.chkBrokerData.Checked = True
        Me.chkBrokerData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBrokerData.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBrokerData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBrokerData.Location = New System.Drawing.Point(373, 43)
        Me.chkBrokerData.Name = "chkBrokerData"
        Me.chkBrokerData.Size = New System.Drawing.Size(17, 17)
        Me.chkBrokerData.TabIndex = 2
        Me.chkBrokerData.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdPrintAll)
        Me.GroupBox2.Controls.Add(Me.cmdOK)
        Me.GroupBox2.Controls.Add(Me.cmdCancel)
        Me.GroupBox2.Location = New System.Drawing.Point(323, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(194, 89)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        '
        'cmdPrintAll
        '
        Me.cmdPrintAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintAll.Location = New System.Drawing.Point(6, 56)
        Me.cmdPrintAll.Name = "cmdPrintAll"
        Me.cmdPrintAll.Size = New System.Drawing.Size(182, 25)
        Me.cmdPrintAll.TabIndex = 27
        Me.cmdPrintAll.Text = "Alle Ergebnisse mit Zuschlag"
        Me.cmdPrintAll.UseVisualStyleBackColor = False
        Me.cmdPrintAll.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(6, 12)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(82, 25)
        Me.cmdOK.TabIndex = 26
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(101, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(87, 25)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Tag = "20"
        Me.cmdCancel.Text = "Abbruch"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'FrameOptions
        '
        Me.FrameOptions.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptions.Controls.Add(Me.chkOffer3)
        Me.FrameOptions.Controls.Add(Me.chkOffer2)
        Me.FrameOptions.Controls.Add(Me.chkOffer1)
        Me.FrameOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptions.Location = New System.Drawing.Point(164, 177)
        Me.FrameOptions.Name = "FrameOptions"
        Me.FrameOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptions.Size = New System.Drawing.Size(153, 89)
        Me.FrameOptions.TabIndex = 31
        Me.FrameOptions.TabStop = False
        '
        'chkOffer3
        '
        Me.chkOffer3.BackColor = System.Drawing.SystemColors.Control
        Me.chkOffer3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOffer3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOffer3.Location = New System.Drawing.Point(16, 64)
        Me.chkOffer3.Name = "chkOffer3"
        Me.chkOffer3.Size = New System.Drawing.Size(89, 17)
        Me.chkOffer3.TabIndex = 15
        Me.chkOffer3.TabStop = True
        Me.chkOffer3.Text = "Ergebnis 3"
        Me.chkOffer3.UseVisualStyleBackColor = False
        '
        'chkOffer2
        '
        Me.chkOffer2.BackColor = System.Drawing.SystemColors.Control
        Me.chkOffer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOffer2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOffer2.Location = New System.Drawing.Point(16, 40)
        Me.chkOffer2.Name = "chkOffer2"
        Me.chkOffer2.Size = New System.Drawing.Size(81, 17)
        Me.chkOffer2.TabIndex = 16
        Me.chkOffer2.TabStop = True
        Me.chkOffer2.Text = "Ergebnis 2"
        Me.chkOffer2.UseVisualStyleBackColor = False
        '
        'chkOffer1
        '
        Me.chkOffer1.BackColor = System.Drawing.SystemColors.Control
        Me.chkOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOffer1.Location = New System.Drawing.Point(16, 16)
        Me.chkOffer1.Name = "chkOffer1"
        Me.chkOffer1.Size = New System.Drawing.Size(89, 17)
        Me.chkOffer1.TabIndex = 17
        Me.chkOffer1.TabStop = True
        Me.chkOffer1.Text = "Ergebnis 1"
        Me.chkOffer1.UseVisualStyleBackColor = False
        '
        'framePrintOptions
        '
        Me.framePrintOptions.BackColor = System.Drawing.SystemColors.Control
        Me.framePrintOptions.Controls.Add(Me.OptPrintNonRatedQuote)
        Me.framePrintOptions.Controls.Add(Me.OptPrintRatedQuote)
        Me.framePrintOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePrintOptions.Location = New System.Drawing.Point(12, 177)
        Me.framePrintOptions.Name = "framePrintOptions"
        Me.framePrintOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.framePrintOptions.Size = New System.Drawing.Size(145, 89)
        Me.framePrintOptions.TabIndex = 30
        Me.framePrintOptions.TabStop = False
        Me.framePrintOptions.Text = "Druckoptionen"
        '
        'OptPrintNonRatedQuote
        '
        Me.OptPrintNonRatedQuote.BackColor = System.Drawing.SystemColors.Control
        Me.OptPrintNonRatedQuote.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPrintNonRatedQuote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPrintNonRatedQuote.Location = New System.Drawing.Point(8, 24)
        Me.OptPrintNonRatedQuote.Name = "OptPrintNonRatedQuote"
        Me.OptPrintNonRatedQuote.Size = New System.Drawing.Size(101, 17)
        Me.OptPrintNonRatedQuote.TabIndex = 11
        Me.OptPrintNonRatedQuote.TabStop = True
        Me.OptPrintNonRatedQuote.Text = "ohne Zuschlag"
        Me.OptPrintNonRatedQuote.UseVisualStyleBackColor = False
        '
        'OptPrintRatedQuote
        '
        Me.OptPrintRatedQuote.BackColor = System.Drawing.SystemColors.Control
        Me.OptPrintRatedQuote.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPrintRatedQuote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPrintRatedQuote.Location = New System.Drawing.Point(8, 48)
        Me.OptPrintRatedQuote.Name = "OptPrintRatedQuote"
        Me.OptPrintRatedQuote.Size = New System.Drawing.Size(101, 17)
        Me.OptPrintRatedQuote.TabIndex = 12
        Me.OptPrintRatedQuote.TabStop = True
        Me.OptPrintRatedQuote.Text = "mit Zuschlag"
        Me.OptPrintRatedQuote.UseVisualStyleBackColor = False
        '
        'frmPrintOptions
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(528, 273)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpPIBOptions)
        Me.Controls.Add(Me.FraPrintType)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.fraPrinter)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.FrameOptions)
        Me.Controls.Add(Me.framePrintOptions)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(-53, 181)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "9301"
        Me.Text = "Print Options"
        Me.grpPIBOptions.ResumeLayout(False)
        Me.grpPIBOptions.PerformLayout()
        Me.FraPrintType.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.fraPrinter.ResumeLayout(False)
        Me.fraPrinter.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.FrameOptions.ResumeLayout(False)
        Me.framePrintOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
End Namespace
