<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOpen
	Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtExtra As System.Windows.Forms.TextBox
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents lblExtra As System.Windows.Forms.Label
	Public WithEvents frmQuote As System.Windows.Forms.GroupBox
	Public WithEvents tvwQuotes As System.Windows.Forms.TreeView
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _tabOpen_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents tabOpen As System.Windows.Forms.TabControl
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.tabOpen = New System.Windows.Forms.TabControl
        Me._tabOpen_TabPage0 = New System.Windows.Forms.TabPage
        Me.frmQuote = New System.Windows.Forms.GroupBox
        Me.txtExtra = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblExtra = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.tvwQuotes = New System.Windows.Forms.TreeView
        Me.tabOpen.SuspendLayout()
        Me._tabOpen_TabPage0.SuspendLayout()
        Me.frmQuote.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(288, 304)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Tag = "20"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.CausesValidation = False
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(200, 304)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Tag = "10"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'tabOpen
        '
        Me.tabOpen.Controls.Add(Me._tabOpen_TabPage0)
        Me.tabOpen.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabOpen.Location = New System.Drawing.Point(8, 8)
        Me.tabOpen.Name = "tabOpen"
        Me.tabOpen.SelectedIndex = 0
        Me.tabOpen.Size = New System.Drawing.Size(363, 289)
        Me.tabOpen.TabIndex = 0
        Me.tabOpen.TabStop = False
        Me.tabOpen.Tag = "10600"
        '
        '_tabOpen_TabPage0
        '
        Me._tabOpen_TabPage0.Controls.Add(Me.frmQuote)
        Me._tabOpen_TabPage0.Controls.Add(Me.Frame2)
        Me._tabOpen_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabOpen_TabPage0.Name = "_tabOpen_TabPage0"
        Me._tabOpen_TabPage0.Size = New System.Drawing.Size(355, 263)
        Me._tabOpen_TabPage0.TabIndex = 0
        Me._tabOpen_TabPage0.Tag = "10600"
        Me._tabOpen_TabPage0.Text = "Quote "
        '
        'frmQuote
        '
        Me.frmQuote.BackColor = System.Drawing.SystemColors.Control
        Me.frmQuote.Controls.Add(Me.txtExtra)
        Me.frmQuote.Controls.Add(Me.txtName)
        Me.frmQuote.Controls.Add(Me.lblName)
        Me.frmQuote.Controls.Add(Me.lblExtra)
        Me.frmQuote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmQuote.Location = New System.Drawing.Point(8, 6)
        Me.frmQuote.Name = "frmQuote"
        Me.frmQuote.Padding = New System.Windows.Forms.Padding(0)
        Me.frmQuote.Size = New System.Drawing.Size(345, 73)
        Me.frmQuote.TabIndex = 1
        Me.frmQuote.TabStop = False
        Me.frmQuote.Tag = "10601"
        Me.frmQuote.Text = "Quote Description"
        '
        'txtExtra
        '
        Me.txtExtra.CausesValidation = False
        Me.txtExtra.Location = New System.Drawing.Point(96, 48)
        Me.txtExtra.Name = "txtExtra"
        Me.txtExtra.Size = New System.Drawing.Size(241, 20)
        Me.txtExtra.TabIndex = 3
        Me.txtExtra.Tag = "145"
        '
        'txtName
        '
        Me.txtName.CausesValidation = False
        Me.txtName.Location = New System.Drawing.Point(96, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(241, 20)
        Me.txtName.TabIndex = 2
        Me.txtName.Tag = "144"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(8, 21)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(81, 17)
        Me.lblName.TabIndex = 1
        Me.lblName.Tag = "10602"
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExtra
        '
        Me.lblExtra.Location = New System.Drawing.Point(8, 52)
        Me.lblExtra.Name = "lblExtra"
        Me.lblExtra.Size = New System.Drawing.Size(81, 17)
        Me.lblExtra.TabIndex = 3
        Me.lblExtra.Tag = "10605"
        Me.lblExtra.Text = "Extra"
        Me.lblExtra.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.tvwQuotes)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 85)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Size = New System.Drawing.Size(345, 169)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "10604"
        Me.Frame2.Text = "Result"
        '
        'tvwQuotes
        '
        Me.tvwQuotes.CausesValidation = False
        Me.tvwQuotes.FullRowSelect = True
        Me.tvwQuotes.HideSelection = False
        Me.tvwQuotes.Location = New System.Drawing.Point(8, 17)
        Me.tvwQuotes.Name = "tvwQuotes"
        Me.tvwQuotes.Size = New System.Drawing.Size(329, 150)
        Me.tvwQuotes.Sorted = True
        Me.tvwQuotes.TabIndex = 4
        '
        'frmOpen
        '
        Me.AcceptButton = Me.cmdOK
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(375, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tabOpen)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(267, 164)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "10300"
        Me.Text = "Open Quote"
        Me.tabOpen.ResumeLayout(False)
        Me._tabOpen_TabPage0.ResumeLayout(False)
        Me.frmQuote.ResumeLayout(False)
        Me.frmQuote.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
