<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrokerDelete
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
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.lblResult = New System.Windows.Forms.Label
		Me.lvwBroker = New System.Windows.Forms.ListView
		Me._lvwBroker_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._lvwBroker_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me._lvwBroker_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me.cmdFind = New System.Windows.Forms.Button
		Me.lblBroker = New System.Windows.Forms.Label
		Me.txtBroker = New System.Windows.Forms.TextBox
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Tag = "7300"
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.AcceptButton = Me.cmdDelete
		Me.Text = "Delete Broker"
		Me.ControlBox = False
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(363, 287)
		Me.Location = New System.Drawing.Point(111, 140)
		Me.Name = "frmBrokerDelete"
		cmdDelete.BackColor = System.Drawing.SystemColors.Control
		cmdDelete.Enabled = False
		cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdDelete.TabIndex = 5
		cmdDelete.Tag = "30"
		cmdDelete.Text = "Delete"
		cmdDelete.Size = New System.Drawing.Size(81, 25)
		cmdDelete.Location = New System.Drawing.Point(185, 252)
		cmdDelete.UseVisualStyleBackColor = False
		cmdDelete.Name = "cmdDelete"
		cmdClose.BackColor = System.Drawing.SystemColors.Control
		cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdClose.TabIndex = 6
		cmdClose.Tag = "20"
		cmdClose.Text = "Close"
		cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		cmdClose.Size = New System.Drawing.Size(81, 25)
		cmdClose.Location = New System.Drawing.Point(272, 252)
		cmdClose.UseVisualStyleBackColor = False
		cmdClose.Name = "cmdClose"
		GroupBox1.Controls.Add(lblResult)
		GroupBox1.Controls.Add(lvwBroker)
		GroupBox1.Controls.Add(cmdFind)
		GroupBox1.Controls.Add(lblBroker)
		GroupBox1.Controls.Add(txtBroker)
		GroupBox1.Tag = "7600"
		GroupBox1.Text = "Broker Search"
		GroupBox1.Size = New System.Drawing.Size(341, 234)
		GroupBox1.Location = New System.Drawing.Point(10, 12)
		GroupBox1.TabIndex = 8
		GroupBox1.TabStop = False
		GroupBox1.Name = "GroupBox1"
		lblResult.Text = "Result:"
		lblResult.Tag = "7610"
		lblResult.Size = New System.Drawing.Size(160, 17)
		lblResult.Location = New System.Drawing.Point(6, 44)
		lblResult.TabIndex = 8
		lblResult.Name = "lblResult"
		Me.lvwBroker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwBroker_ColumnHeader_1, Me._lvwBroker_ColumnHeader_2, Me._lvwBroker_ColumnHeader_3})
		lvwBroker.Location = New System.Drawing.Point(6, 67)
		lvwBroker.Size = New System.Drawing.Size(329, 153)
		lvwBroker.TabIndex = 9
		lvwBroker.UseCompatibleStateImageBehavior = False
		lvwBroker.View = System.Windows.Forms.View.Details
		lvwBroker.FullRowSelect = True
		lvwBroker.Name = "lvwBroker"

		_lvwBroker_ColumnHeader_1.Text = "Name"
		_lvwBroker_ColumnHeader_1.Width = 170

		_lvwBroker_ColumnHeader_2.Text = "Broker Agency No"
		_lvwBroker_ColumnHeader_2.Width = 189

		_lvwBroker_ColumnHeader_3.Text = "Town"
		_lvwBroker_ColumnHeader_3.Width = 170
		cmdFind.BackColor = System.Drawing.SystemColors.Control
		cmdFind.ForeColor = System.Drawing.SystemColors.ControlText
		cmdFind.Cursor = System.Windows.Forms.Cursors.Default
		cmdFind.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdFind.Text = "..."
		cmdFind.Size = New System.Drawing.Size(25, 19)
		cmdFind.Location = New System.Drawing.Point(310, 20)
		cmdFind.TabIndex = 7
		cmdFind.UseVisualStyleBackColor = False
		cmdFind.Name = "cmdFind"
		lblBroker.Text = "Broker:"
		lblBroker.Tag = "7605"
		lblBroker.Size = New System.Drawing.Size(57, 17)
		lblBroker.Location = New System.Drawing.Point(6, 20)
		lblBroker.TabIndex = 5
		lblBroker.Name = "lblBroker"
		txtBroker.Size = New System.Drawing.Size(241, 20)
		txtBroker.Location = New System.Drawing.Point(63, 19)
		txtBroker.TabIndex = 6
		txtBroker.Tag = "146"
		txtBroker.Name = "txtBroker"
		Me.Controls.Add(GroupBox1)
		Me.Controls.Add(cmdDelete)
		Me.Controls.Add(cmdClose)
		GroupBox1.ResumeLayout(False)
		GroupBox1.PerformLayout()
		Me.ResumeLayout(False)
	End Sub
Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
Public WithEvents lblResult As System.Windows.Forms.Label
Public WithEvents _lvwBroker_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
Public WithEvents _lvwBroker_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
Public WithEvents _lvwBroker_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
Public WithEvents cmdFind As System.Windows.Forms.Button
Public WithEvents lblBroker As System.Windows.Forms.Label
Public WithEvents txtBroker As System.Windows.Forms.TextBox
Private WithEvents lvwBroker As System.Windows.Forms.ListView
#End Region 
End Class
