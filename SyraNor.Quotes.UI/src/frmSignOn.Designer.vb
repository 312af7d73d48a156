<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSignOn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSignOn))
        Me.pnlBackground = New System.Windows.Forms.Panel()
        Me.picSyraNor = New System.Windows.Forms.PictureBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtBrokerName = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.ctlLblBroker = New System.Windows.Forms.Label()
        Me.lvwBroker = New System.Windows.Forms.ListView()
        Me._lvwBroker_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvwBroker_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvwBroker_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlBackground.SuspendLayout()
        CType(Me.picSyraNor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBackground
        '
        Me.pnlBackground.BackColor = System.Drawing.Color.White
        Me.pnlBackground.Controls.Add(Me.picSyraNor)
        Me.pnlBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlBackground.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlBackground.Location = New System.Drawing.Point(8, 8)
        Me.pnlBackground.Name = "pnlBackground"
        Me.pnlBackground.Size = New System.Drawing.Size(633, 81)
        Me.pnlBackground.TabIndex = 7
        '
        'picSyraNor
        '
        Me.picSyraNor.BackColor = System.Drawing.SystemColors.Control
        Me.picSyraNor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSyraNor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSyraNor.Image = CType(resources.GetObject("picSyraNor.Image"), System.Drawing.Image)
        Me.picSyraNor.Location = New System.Drawing.Point(139, 0)
        Me.picSyraNor.Name = "picSyraNor"
        Me.picSyraNor.Size = New System.Drawing.Size(354, 74)
        Me.picSyraNor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSyraNor.TabIndex = 8
        Me.picSyraNor.TabStop = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtBrokerName)
        Me.Frame1.Controls.Add(Me.cmdCancel)
        Me.Frame1.Controls.Add(Me.cmdOK)
        Me.Frame1.Controls.Add(Me.cmdAdd)
        Me.Frame1.Controls.Add(Me.ctlLblBroker)
        Me.Frame1.Controls.Add(Me.lvwBroker)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(24, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Size = New System.Drawing.Size(593, 161)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'txtBrokerName
        '
        Me.txtBrokerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBrokerName.Location = New System.Drawing.Point(128, 16)
        Me.txtBrokerName.MaxLength = 35
        Me.txtBrokerName.Name = "txtBrokerName"
        Me.txtBrokerName.Size = New System.Drawing.Size(441, 20)
        Me.txtBrokerName.TabIndex = 5
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(472, 128)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 25)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Tag = "20"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(360, 128)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(97, 25)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Tag = "10"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(32, 128)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(113, 25)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Tag = "3603"
        Me.cmdAdd.Text = "Add..."
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'ctlLblBroker
        '
        Me.ctlLblBroker.Location = New System.Drawing.Point(32, 19)
        Me.ctlLblBroker.Name = "ctlLblBroker"
        Me.ctlLblBroker.Size = New System.Drawing.Size(41, 17)
        Me.ctlLblBroker.TabIndex = 1
        Me.ctlLblBroker.Tag = "3601"
        Me.ctlLblBroker.Text = "Broker"
        '
        'lvwBroker
        '
        Me.lvwBroker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwBroker_ColumnHeader_1, Me._lvwBroker_ColumnHeader_2, Me._lvwBroker_ColumnHeader_3})
        Me.lvwBroker.FullRowSelect = True
        Me.lvwBroker.HideSelection = False
        Me.lvwBroker.Location = New System.Drawing.Point(32, 40)
        Me.lvwBroker.MultiSelect = False
        Me.lvwBroker.Name = "lvwBroker"
        Me.lvwBroker.Size = New System.Drawing.Size(537, 81)
        Me.lvwBroker.TabIndex = 6
        Me.lvwBroker.UseCompatibleStateImageBehavior = False
        Me.lvwBroker.View = System.Windows.Forms.View.Details
        '
        '_lvwBroker_ColumnHeader_1
        '
        Me._lvwBroker_ColumnHeader_1.Text = "Name"
        Me._lvwBroker_ColumnHeader_1.Width = 220
        '
        '_lvwBroker_ColumnHeader_2
        '
        Me._lvwBroker_ColumnHeader_2.Text = "Broker Agency No"
        Me._lvwBroker_ColumnHeader_2.Width = 172
        '
        '_lvwBroker_ColumnHeader_3
        '
        Me._lvwBroker_ColumnHeader_3.Text = "Town"
        Me._lvwBroker_ColumnHeader_3.Width = 140
        '
        'frmSignOn
        '
        Me.AcceptButton = Me.cmdOK
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(645, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBackground)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(233, 228)
        Me.MaximizeBox = False
        Me.Name = "frmSignOn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "3300"
        Me.Text = "SyraNor Quotation System Sign On"
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackground.PerformLayout()
        CType(Me.picSyraNor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lvwBroker As System.Windows.Forms.ListView
    Private WithEvents picSyraNor As System.Windows.Forms.PictureBox
    Private WithEvents pnlBackground As System.Windows.Forms.Panel
    Private WithEvents txtBrokerName As System.Windows.Forms.TextBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdAdd As System.Windows.Forms.Button
    Private WithEvents ctlLblBroker As System.Windows.Forms.Label
    Private WithEvents _lvwBroker_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Private WithEvents _lvwBroker_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Private WithEvents _lvwBroker_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
End Class
