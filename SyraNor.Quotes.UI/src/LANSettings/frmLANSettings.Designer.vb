Namespace LANSettings
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANSettings
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLANSettings))
        Me.fmeSettings = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.pbNetwork = New System.Windows.Forms.PictureBox()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.txtProxyIP = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.chkProxyServer = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.fmeSettings.SuspendLayout()
        CType(Me.pbNetwork, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fmeSettings
        '
        Me.fmeSettings.Controls.Add(Me.txtPassword)
        Me.fmeSettings.Controls.Add(Me.txtUsername)
        Me.fmeSettings.Controls.Add(Me.lblPassword)
        Me.fmeSettings.Controls.Add(Me.lblUsername)
        Me.fmeSettings.Controls.Add(Me.pbNetwork)
        Me.fmeSettings.Controls.Add(Me.txtProxyPort)
        Me.fmeSettings.Controls.Add(Me.txtProxyIP)
        Me.fmeSettings.Controls.Add(Me.lblPort)
        Me.fmeSettings.Controls.Add(Me.lblAddress)
        Me.fmeSettings.Controls.Add(Me.chkProxyServer)
        Me.fmeSettings.Location = New System.Drawing.Point(21, 25)
        Me.fmeSettings.Name = "fmeSettings"
        Me.fmeSettings.Size = New System.Drawing.Size(640, 150)
        Me.fmeSettings.TabIndex = 0
        Me.fmeSettings.TabStop = False
        Me.fmeSettings.Text = "Proxyserver Einstellungen"
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Location = New System.Drawing.Point(483, 99)
        Me.txtPassword.MaxLength = 100
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(132, 20)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.Visible = False
        '
        'txtUsername
        '
        Me.txtUsername.Enabled = False
        Me.txtUsername.Location = New System.Drawing.Point(167, 99)
        Me.txtUsername.MaxLength = 250
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(140, 20)
        Me.txtUsername.TabIndex = 5
        Me.txtUsername.Visible = False
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(410, 102)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 7
        Me.lblPassword.Text = "Passwort:"
        Me.lblPassword.Visible = False
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(102, 102)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(32, 13)
        Me.lblUsername.TabIndex = 6
        Me.lblUsername.Text = "User:"
        Me.lblUsername.Visible = False
        '
        'pbNetwork
        '
        Me.pbNetwork.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbNetwork.Image = CType(resources.GetObject("pbNetwork.Image"), System.Drawing.Image)
        Me.pbNetwork.Location = New System.Drawing.Point(22, 30)
        Me.pbNetwork.Name = "pbNetwork"
        Me.pbNetwork.Size = New System.Drawing.Size(56, 93)
        Me.pbNetwork.TabIndex = 5
        Me.pbNetwork.TabStop = False
        '
        'txtProxyPort
        '
        Me.txtProxyPort.Enabled = False
        Me.txtProxyPort.Location = New System.Drawing.Point(564, 63)
        Me.txtProxyPort.MaxLength = 10
        Me.txtProxyPort.Name = "txtProxyPort"
        Me.txtProxyPort.Size = New System.Drawing.Size(50, 20)
        Me.txtProxyPort.TabIndex = 4
        '
        'txtProxyIP
        '
        Me.txtProxyIP.Enabled = False
        Me.txtProxyIP.Location = New System.Drawing.Point(167, 63)
        Me.txtProxyIP.MaxLength = 250
        Me.txtProxyIP.Name = "txtProxyIP"
        Me.txtProxyIP.Size = New System.Drawing.Size(296, 20)
        Me.txtProxyIP.TabIndex = 3
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(480, 66)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(67, 13)
        Me.lblPort.TabIndex = 2
        Me.lblPort.Text = "Port (HTTP):"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(102, 67)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(48, 13)
        Me.lblAddress.TabIndex = 1
        Me.lblAddress.Text = "Adresse:"
        '
        'chkProxyServer
        '
        Me.chkProxyServer.AutoSize = True
        Me.chkProxyServer.Location = New System.Drawing.Point(102, 34)
        Me.chkProxyServer.Name = "chkProxyServer"
        Me.chkProxyServer.Size = New System.Drawing.Size(222, 17)
        Me.chkProxyServer.TabIndex = 0
        Me.chkProxyServer.Text = "Verbindung ins Internet über Proxy-Server"
        Me.chkProxyServer.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(222, 198)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(381, 198)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmLANSettings
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 245)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.fmeSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLANSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen für lokales Netzwerk"
        Me.fmeSettings.ResumeLayout(False)
        Me.fmeSettings.PerformLayout()
        CType(Me.pbNetwork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents fmeSettings As System.Windows.Forms.GroupBox
    Private WithEvents chkProxyServer As System.Windows.Forms.CheckBox
    Private WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Private WithEvents txtProxyIP As System.Windows.Forms.TextBox
    Private WithEvents lblPort As System.Windows.Forms.Label
    Private WithEvents lblAddress As System.Windows.Forms.Label
    Private WithEvents cmdOk As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents pbNetwork As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUsername As System.Windows.Forms.Label
End Class
End Namespace
