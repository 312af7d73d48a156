<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientDelete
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents _lvwClient_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwClient_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwClient_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents cmdFind As System.Windows.Forms.Button
	Public WithEvents lblClient As System.Windows.Forms.Label
	Public WithEvents txtClient As System.Windows.Forms.TextBox
	Public WithEvents lblResult As System.Windows.Forms.Label
	Public WithEvents _tabClient_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents tabClient As System.Windows.Forms.TabControl
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.tabClient = New System.Windows.Forms.TabControl
		Me._tabClient_TabPage0 = New System.Windows.Forms.TabPage
		Me.lvwClient = New System.Windows.Forms.ListView
		Me._lvwClient_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._lvwClient_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me._lvwClient_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me.cmdFind = New System.Windows.Forms.Button
		Me.lblClient = New System.Windows.Forms.Label
		Me.txtClient = New System.Windows.Forms.TextBox
		Me.lblResult = New System.Windows.Forms.Label
		Me.tabClient.SuspendLayout()
		Me._tabClient_TabPage0.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(280, 278)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Tag = "20"
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.Enabled = False
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(192, 278)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.Size = New System.Drawing.Size(81, 25)
		Me.cmdDelete.TabIndex = 5
		Me.cmdDelete.Tag = "30"
		Me.cmdDelete.Text = "Delete"
		Me.cmdDelete.UseVisualStyleBackColor = False
		Me.tabClient.Controls.Add(Me._tabClient_TabPage0)
		Me.tabClient.ItemSize = New System.Drawing.Size(42, 18)
		Me.tabClient.Location = New System.Drawing.Point(8, 8)
		Me.tabClient.Name = "tabClient"
		Me.tabClient.SelectedIndex = 0
		Me.tabClient.Size = New System.Drawing.Size(353, 264)
		Me.tabClient.TabIndex = 7
		Me.tabClient.Tag = "8600"
		Me._tabClient_TabPage0.Controls.Add(Me.lvwClient)
		Me._tabClient_TabPage0.Controls.Add(Me.cmdFind)
		Me._tabClient_TabPage0.Controls.Add(Me.lblClient)
		Me._tabClient_TabPage0.Controls.Add(Me.txtClient)
		Me._tabClient_TabPage0.Controls.Add(Me.lblResult)
		Me._tabClient_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._tabClient_TabPage0.Name = "_tabClient_TabPage0"
		Me._tabClient_TabPage0.Size = New System.Drawing.Size(345, 238)
		Me._tabClient_TabPage0.TabIndex = 0
		Me._tabClient_TabPage0.Tag = "8600"
		Me._tabClient_TabPage0.Text = "Client Search"
		Me.lvwClient.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwClient_ColumnHeader_1, Me._lvwClient_ColumnHeader_2, Me._lvwClient_ColumnHeader_3})
		Me.lvwClient.FullRowSelect = True
		Me.lvwClient.Location = New System.Drawing.Point(8, 80)
		Me.lvwClient.Name = "lvwClient"
		Me.lvwClient.Size = New System.Drawing.Size(329, 153)
		Me.lvwClient.TabIndex = 4
		Me.lvwClient.UseCompatibleStateImageBehavior = False
		Me.lvwClient.View = System.Windows.Forms.View.Details
		Me._lvwClient_ColumnHeader_1.Text = "Name"
		Me._lvwClient_ColumnHeader_1.Width = 170
		Me._lvwClient_ColumnHeader_2.Text = "Date Of Birth"
		Me._lvwClient_ColumnHeader_2.Width = 189
		Me._lvwClient_ColumnHeader_3.Text = "Town"
		Me._lvwClient_ColumnHeader_3.Width = 170
		Me.cmdFind.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFind.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFind.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFind.Location = New System.Drawing.Point(312, 37)
		Me.cmdFind.Name = "cmdFind"
		Me.cmdFind.Size = New System.Drawing.Size(25, 19)
		Me.cmdFind.TabIndex = 2
		Me.cmdFind.Text = "..."
		Me.cmdFind.UseVisualStyleBackColor = False
		Me.lblClient.Location = New System.Drawing.Point(10, 40)
		Me.lblClient.Name = "lblClient"
		Me.lblClient.Size = New System.Drawing.Size(52, 17)
		Me.lblClient.TabIndex = 0
		Me.lblClient.Tag = "8605"
		Me.lblClient.Text = "Client"
		Me.txtClient.Location = New System.Drawing.Point(64, 37)
		Me.txtClient.Name = "txtClient"
		Me.txtClient.Size = New System.Drawing.Size(242, 20)
		Me.txtClient.TabIndex = 1
		Me.txtClient.Tag = "14026"
		Me.lblResult.Location = New System.Drawing.Point(10, 64)
		Me.lblResult.Name = "lblResult"
		Me.lblResult.Size = New System.Drawing.Size(225, 17)
		Me.lblResult.TabIndex = 3
		Me.lblResult.Tag = "8610"
		Me.lblResult.Text = "Result"
		Me.AcceptButton = Me.cmdDelete
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(369, 310)
		Me.ControlBox = False
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.tabClient)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(160, 177)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmClientDelete"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8300"
		Me.Text = "Delete Client"
		Me.tabClient.ResumeLayout(False)
		Me._tabClient_TabPage0.ResumeLayout(False)
		Me._tabClient_TabPage0.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents lvwClient As System.Windows.Forms.ListView
#End Region
End Class
