<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmVersion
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
    Public WithEvents CLPicture As System.Windows.Forms.PictureBox
    Public WithEvents _Frame_1 As System.Windows.Forms.GroupBox
    Public WithEvents LblBuildInfo As System.Windows.Forms.Label
    Public WithEvents LblVersionNo As System.Windows.Forms.Label
    Public WithEvents lblRelease As System.Windows.Forms.Label
    Public WithEvents FrApplication As System.Windows.Forms.GroupBox
    Public WithEvents LblResourceInfo As System.Windows.Forms.Label
    Public WithEvents lblRatesInfo As System.Windows.Forms.Label
    Public WithEvents lblQuotesInfo As System.Windows.Forms.Label
    Public WithEvents _Frame_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVersion))
        Me._Frame_1 = New System.Windows.Forms.GroupBox()
        Me.CLPicture = New System.Windows.Forms.PictureBox()
        Me.FrApplication = New System.Windows.Forms.GroupBox()
        Me.LblBuildInfo = New System.Windows.Forms.Label()
        Me.LblVersionNo = New System.Windows.Forms.Label()
        Me.lblRelease = New System.Windows.Forms.Label()
        Me._Frame_0 = New System.Windows.Forms.GroupBox()
        Me.LblResourceInfo = New System.Windows.Forms.Label()
        Me.lblRatesInfo = New System.Windows.Forms.Label()
        Me.lblQuotesInfo = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblDocDate = New System.Windows.Forms.Label()
        Me._Frame_1.SuspendLayout()
        CType(Me.CLPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrApplication.SuspendLayout()
        Me._Frame_0.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Frame_1
        '
        Me._Frame_1.BackColor = System.Drawing.Color.White
        Me._Frame_1.Controls.Add(Me.CLPicture)
        Me._Frame_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_1.Location = New System.Drawing.Point(4, 0)
        Me._Frame_1.Name = "_Frame_1"
        Me._Frame_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_1.Size = New System.Drawing.Size(526, 113)
        Me._Frame_1.TabIndex = 9
        Me._Frame_1.TabStop = False
        '
        'CLPicture
        '
        Me.CLPicture.BackColor = System.Drawing.SystemColors.Control
        Me.CLPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.CLPicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CLPicture.Image = CType(resources.GetObject("CLPicture.Image"), System.Drawing.Image)
        Me.CLPicture.Location = New System.Drawing.Point(89, 16)
        Me.CLPicture.Name = "CLPicture"
        Me.CLPicture.Size = New System.Drawing.Size(354, 74)
        Me.CLPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CLPicture.TabIndex = 10
        Me.CLPicture.TabStop = False
        '
        'FrApplication
        '
        Me.FrApplication.BackColor = System.Drawing.SystemColors.Control
        Me.FrApplication.Controls.Add(Me.lblDocDate)
        Me.FrApplication.Controls.Add(Me.LblBuildInfo)
        Me.FrApplication.Controls.Add(Me.LblVersionNo)
        Me.FrApplication.Controls.Add(Me.lblRelease)
        Me.FrApplication.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrApplication.Location = New System.Drawing.Point(4, 120)
        Me.FrApplication.Name = "FrApplication"
        Me.FrApplication.Padding = New System.Windows.Forms.Padding(0)
        Me.FrApplication.Size = New System.Drawing.Size(260, 133)
        Me.FrApplication.TabIndex = 5
        Me.FrApplication.TabStop = False
        Me.FrApplication.Text = "Anwendungsinformation"
        '
        'LblBuildInfo
        '
        Me.LblBuildInfo.BackColor = System.Drawing.SystemColors.Control
        Me.LblBuildInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblBuildInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblBuildInfo.Location = New System.Drawing.Point(8, 72)
        Me.LblBuildInfo.Name = "LblBuildInfo"
        Me.LblBuildInfo.Size = New System.Drawing.Size(249, 17)
        Me.LblBuildInfo.TabIndex = 8
        Me.LblBuildInfo.Text = "Berechnungssoftware Build Info"
        '
        'LblVersionNo
        '
        Me.LblVersionNo.BackColor = System.Drawing.SystemColors.Control
        Me.LblVersionNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblVersionNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblVersionNo.Location = New System.Drawing.Point(8, 24)
        Me.LblVersionNo.Name = "LblVersionNo"
        Me.LblVersionNo.Size = New System.Drawing.Size(249, 17)
        Me.LblVersionNo.TabIndex = 7
        Me.LblVersionNo.Text = "Berechnungssoftware Version Number"
        '
        'lblRelease
        '
        Me.lblRelease.BackColor = System.Drawing.SystemColors.Control
        Me.lblRelease.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRelease.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRelease.Location = New System.Drawing.Point(8, 48)
        Me.lblRelease.Name = "lblRelease"
        Me.lblRelease.Size = New System.Drawing.Size(249, 17)
        Me.lblRelease.TabIndex = 6
        Me.lblRelease.Text = "Berechnungssoftware Release Info"
        '
        '_Frame_0
        '
        Me._Frame_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_0.Controls.Add(Me.LblResourceInfo)
        Me._Frame_0.Controls.Add(Me.lblRatesInfo)
        Me._Frame_0.Controls.Add(Me.lblQuotesInfo)
        Me._Frame_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_0.Location = New System.Drawing.Point(270, 119)
        Me._Frame_0.Name = "_Frame_0"
        Me._Frame_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_0.Size = New System.Drawing.Size(260, 134)
        Me._Frame_0.TabIndex = 1
        Me._Frame_0.TabStop = False
        Me._Frame_0.Text = "Datenbank Info"
        '
        'LblResourceInfo
        '
        Me.LblResourceInfo.BackColor = System.Drawing.SystemColors.Control
        Me.LblResourceInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblResourceInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblResourceInfo.Location = New System.Drawing.Point(8, 72)
        Me.LblResourceInfo.Name = "LblResourceInfo"
        Me.LblResourceInfo.Size = New System.Drawing.Size(249, 17)
        Me.LblResourceInfo.TabIndex = 4
        Me.LblResourceInfo.Text = "Resources Info"
        '
        'lblRatesInfo
        '
        Me.lblRatesInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblRatesInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRatesInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRatesInfo.Location = New System.Drawing.Point(8, 48)
        Me.lblRatesInfo.Name = "lblRatesInfo"
        Me.lblRatesInfo.Size = New System.Drawing.Size(249, 17)
        Me.lblRatesInfo.TabIndex = 3
        Me.lblRatesInfo.Text = "Rates Info"
        '
        'lblQuotesInfo
        '
        Me.lblQuotesInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblQuotesInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQuotesInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQuotesInfo.Location = New System.Drawing.Point(8, 24)
        Me.lblQuotesInfo.Name = "lblQuotesInfo"
        Me.lblQuotesInfo.Size = New System.Drawing.Size(249, 17)
        Me.lblQuotesInfo.TabIndex = 2
        Me.lblQuotesInfo.Text = "QuoteSys Info"
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(239, 270)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(57, 33)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Tag = "10"
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'lblDocDate
        '
        Me.lblDocDate.AutoSize = True
        Me.lblDocDate.Location = New System.Drawing.Point(8, 98)
        Me.lblDocDate.Name = "lblDocDate"
        Me.lblDocDate.Size = New System.Drawing.Size(90, 13)
        Me.lblDocDate.TabIndex = 9
        Me.lblDocDate.Text = "Documents Date:"
        '
        'frmVersion
        '
        Me.AcceptButton = Me.cmdOk
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(534, 315)
        Me.Controls.Add(Me._Frame_1)
        Me.Controls.Add(Me.FrApplication)
        Me.Controls.Add(Me._Frame_0)
        Me.Controls.Add(Me.cmdOk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(336, 221)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVersion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "15300"
        Me.Text = "Version Details"
        Me._Frame_1.ResumeLayout(False)
        Me._Frame_1.PerformLayout()
        CType(Me.CLPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrApplication.ResumeLayout(False)
        Me.FrApplication.PerformLayout()
        Me._Frame_0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDocDate As System.Windows.Forms.Label
#End Region
End Class
