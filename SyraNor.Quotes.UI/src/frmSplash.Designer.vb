<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplash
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.picEurope = New System.Windows.Forms.PictureBox()
        Me.picSyraNor = New System.Windows.Forms.PictureBox()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        CType(Me.picEurope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSyraNor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picEurope
        '
        Me.picEurope.BackColor = System.Drawing.Color.White
        Me.picEurope.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picEurope.Cursor = System.Windows.Forms.Cursors.Default
        Me.picEurope.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picEurope.Image = CType(resources.GetObject("picEurope.Image"), System.Drawing.Image)
        Me.picEurope.Location = New System.Drawing.Point(314, 96)
        Me.picEurope.Name = "picEurope"
        Me.picEurope.Size = New System.Drawing.Size(97, 65)
        Me.picEurope.TabIndex = 4
        Me.picEurope.TabStop = False
        '
        'picSyraNor
        '
        Me.picSyraNor.BackColor = System.Drawing.Color.White
        Me.picSyraNor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSyraNor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSyraNor.Image = CType(resources.GetObject("picSyraNor.Image"), System.Drawing.Image)
        Me.picSyraNor.Location = New System.Drawing.Point(195, 8)
        Me.picSyraNor.Name = "picSyraNor"
        Me.picSyraNor.Size = New System.Drawing.Size(354, 74)
        Me.picSyraNor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSyraNor.TabIndex = 0
        Me.picSyraNor.TabStop = False
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.BackColor = System.Drawing.Color.White
        Me.lblProductName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProductName.Location = New System.Drawing.Point(8, 120)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(110, 13)
        Me.lblProductName.TabIndex = 2
        Me.lblProductName.Text = "Berechnungssoftware"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(448, 120)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(265, 33)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Version 1.2 11/2000"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmSplash
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(744, 181)
        Me.ControlBox = False
        Me.Controls.Add(Me.picEurope)
        Me.Controls.Add(Me.picSyraNor)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblVersion)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Location = New System.Drawing.Point(166, 191)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picEurope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSyraNor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents picSyraNor As System.Windows.Forms.PictureBox
	Private WithEvents picEurope As System.Windows.Forms.PictureBox
    Private WithEvents lblProductName As System.Windows.Forms.Label
    Private WithEvents lblVersion As System.Windows.Forms.Label
#End Region
End Class
