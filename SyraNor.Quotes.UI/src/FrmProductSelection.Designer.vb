<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProductSelection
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdGFV As System.Windows.Forms.Button
	Public WithEvents cmdSKV As System.Windows.Forms.Button
	Public WithEvents fmeRiskCover As System.Windows.Forms.GroupBox
	Public WithEvents cmdGIR As System.Windows.Forms.Button
	Public WithEvents fmeAnnuityProducts As System.Windows.Forms.GroupBox
	Public WithEvents cmdGRP_Privat As System.Windows.Forms.Button
	Public WithEvents cmdFKP As System.Windows.Forms.Button
	Public WithEvents cmdGNP As System.Windows.Forms.Button
	Public WithEvents fmePrivatePensionCover As System.Windows.Forms.GroupBox
	Public WithEvents cmdGRPbAV As System.Windows.Forms.Button
	Public WithEvents cmdGNB_Ukasse As System.Windows.Forms.Button
	Public WithEvents cmdGNB_DV As System.Windows.Forms.Button
	Public WithEvents cmdGNB_PZ As System.Windows.Forms.Button
	Public WithEvents fmeCompanyPensionCover As System.Windows.Forms.GroupBox
	Public WithEvents cmdGRPBasis As System.Windows.Forms.Button
	Public WithEvents cmdGNR As System.Windows.Forms.Button
	Public WithEvents fmeRurup As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProductSelection))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdGFV = New System.Windows.Forms.Button()
        Me.cmdSKV = New System.Windows.Forms.Button()
        Me.cmdGIR = New System.Windows.Forms.Button()
        Me.cmdGRP_Privat = New System.Windows.Forms.Button()
        Me.cmdFKP = New System.Windows.Forms.Button()
        Me.cmdGNP = New System.Windows.Forms.Button()
        Me.cmdGRPbAV = New System.Windows.Forms.Button()
        Me.cmdGNB_Ukasse = New System.Windows.Forms.Button()
        Me.cmdGNB_DV = New System.Windows.Forms.Button()
        Me.cmdGNB_PZ = New System.Windows.Forms.Button()
        Me.cmdGRPBasis = New System.Windows.Forms.Button()
        Me.cmdGNR = New System.Windows.Forms.Button()
        Me.cmdBUS = New System.Windows.Forms.Button()
        Me.cmdRLO = New System.Windows.Forms.Button()
        Me.cmdRLK = New System.Windows.Forms.Button()
        Me.cmdSKS = New System.Windows.Forms.Button()
        Me.cmdGFP = New System.Windows.Forms.Button()
        Me.fmeRiskCover = New System.Windows.Forms.GroupBox()
        Me.cmdInfoRLS = New System.Windows.Forms.Button()
        Me.fmeAnnuityProducts = New System.Windows.Forms.GroupBox()
        Me.fmePrivatePensionCover = New System.Windows.Forms.GroupBox()
        Me.fmeCompanyPensionCover = New System.Windows.Forms.GroupBox()
        Me.fmeRurup = New System.Windows.Forms.GroupBox()
        Me.fmeRiskCover.SuspendLayout()
        Me.fmeAnnuityProducts.SuspendLayout()
        Me.fmePrivatePensionCover.SuspendLayout()
        Me.fmeCompanyPensionCover.SuspendLayout()
        Me.fmeRurup.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdGFV
        '
        Me.cmdGFV.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGFV.CausesValidation = False
        Me.cmdGFV.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGFV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGFV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGFV.Location = New System.Drawing.Point(203, 82)
        Me.cmdGFV.Name = "cmdGFV"
        Me.cmdGFV.Size = New System.Drawing.Size(182, 60)
        Me.cmdGFV.TabIndex = 17
        Me.cmdGFV.Text = "GFV"
        Me.ToolTip1.SetToolTip(Me.cmdGFV, "Angaben zur Grundfähigkeitsversicherung")
        Me.cmdGFV.UseVisualStyleBackColor = False
        '
        'cmdSKV
        '
        Me.cmdSKV.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSKV.CausesValidation = False
        Me.cmdSKV.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSKV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSKV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSKV.Location = New System.Drawing.Point(19, 16)
        Me.cmdSKV.Name = "cmdSKV"
        Me.cmdSKV.Size = New System.Drawing.Size(182, 60)
        Me.cmdSKV.TabIndex = 12
        Me.cmdSKV.Text = "SKV"
        Me.ToolTip1.SetToolTip(Me.cmdSKV, "Angaben zur Schwere Krankheiten Vorsorge")
        Me.cmdSKV.UseVisualStyleBackColor = False
        '
        'cmdGIR
        '
        Me.cmdGIR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGIR.CausesValidation = False
        Me.cmdGIR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGIR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGIR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGIR.Location = New System.Drawing.Point(19, 16)
        Me.cmdGIR.Name = "cmdGIR"
        Me.cmdGIR.Size = New System.Drawing.Size(182, 60)
        Me.cmdGIR.TabIndex = 11
        Me.cmdGIR.Tag = "462"
        Me.cmdGIR.Text = "GARANTIE INVESTMENT  RENTE"
        Me.ToolTip1.SetToolTip(Me.cmdGIR, "Angaben zur GARANTIE INVESTMENT RENTE")
        Me.cmdGIR.UseVisualStyleBackColor = False
        '
        'cmdGRP_Privat
        '
        Me.cmdGRP_Privat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGRP_Privat.CausesValidation = False
        Me.cmdGRP_Privat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGRP_Privat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGRP_Privat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGRP_Privat.Location = New System.Drawing.Point(571, 16)
        Me.cmdGRP_Privat.Name = "cmdGRP_Privat"
        Me.cmdGRP_Privat.Size = New System.Drawing.Size(182, 60)
        Me.cmdGRP_Privat.TabIndex = 7
        Me.cmdGRP_Privat.Text = "Garantierter Rentenplan privat"
        Me.ToolTip1.SetToolTip(Me.cmdGRP_Privat, "Angaben zum Garantierten Rentenplan privat")
        Me.cmdGRP_Privat.UseVisualStyleBackColor = False
        Me.cmdGRP_Privat.Visible = False
        '
        'cmdFKP
        '
        Me.cmdFKP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFKP.CausesValidation = False
        Me.cmdFKP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFKP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFKP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFKP.Location = New System.Drawing.Point(203, 16)
        Me.cmdFKP.Name = "cmdFKP"
        Me.cmdFKP.Size = New System.Drawing.Size(182, 60)
        Me.cmdFKP.TabIndex = 10
        Me.cmdFKP.Text = "Flexibler Kapitalplan"
        Me.ToolTip1.SetToolTip(Me.cmdFKP, "Angaben zum Flexiblen Kapitalplan")
        Me.cmdFKP.UseVisualStyleBackColor = False
        '
        'cmdGNP
        '
        Me.cmdGNP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGNP.CausesValidation = False
        Me.cmdGNP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGNP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGNP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGNP.Location = New System.Drawing.Point(19, 16)
        Me.cmdGNP.Name = "cmdGNP"
        Me.cmdGNP.Size = New System.Drawing.Size(182, 60)
        Me.cmdGNP.TabIndex = 8
        Me.cmdGNP.Text = "GENERATION private plus"
        Me.cmdGNP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTip1.SetToolTip(Me.cmdGNP, "Angaben zum GENERATION private plus")
        Me.cmdGNP.UseVisualStyleBackColor = False
        '
        'cmdGRPbAV
        '
        Me.cmdGRPbAV.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGRPbAV.CausesValidation = False
        Me.cmdGRPbAV.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGRPbAV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGRPbAV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGRPbAV.Location = New System.Drawing.Point(571, 16)
        Me.cmdGRPbAV.Name = "cmdGRPbAV"
        Me.cmdGRPbAV.Size = New System.Drawing.Size(182, 60)
        Me.cmdGRPbAV.TabIndex = 3
        Me.cmdGRPbAV.Text = "Garantierter Rentenplan bAV"
        Me.ToolTip1.SetToolTip(Me.cmdGRPbAV, "Angaben zum Garantierten Rentenplan bAV")
        Me.cmdGRPbAV.UseVisualStyleBackColor = False
        Me.cmdGRPbAV.Visible = False
        '
        'cmdGNB_Ukasse
        '
        Me.cmdGNB_Ukasse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGNB_Ukasse.CausesValidation = False
        Me.cmdGNB_Ukasse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGNB_Ukasse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGNB_Ukasse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGNB_Ukasse.Location = New System.Drawing.Point(203, 16)
        Me.cmdGNB_Ukasse.Name = "cmdGNB_Ukasse"
        Me.cmdGNB_Ukasse.Size = New System.Drawing.Size(182, 60)
        Me.cmdGNB_Ukasse.TabIndex = 5
        Me.cmdGNB_Ukasse.Text = "GENERATION Business Rueckdeckungsversicherung U-Kasse"
        Me.ToolTip1.SetToolTip(Me.cmdGNB_Ukasse, "Angaben zur GENERATION business Unterstützungskasse")
        Me.cmdGNB_Ukasse.UseVisualStyleBackColor = False
        '
        'cmdGNB_DV
        '
        Me.cmdGNB_DV.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGNB_DV.CausesValidation = False
        Me.cmdGNB_DV.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGNB_DV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGNB_DV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGNB_DV.Location = New System.Drawing.Point(19, 16)
        Me.cmdGNB_DV.Name = "cmdGNB_DV"
        Me.cmdGNB_DV.Size = New System.Drawing.Size(182, 60)
        Me.cmdGNB_DV.TabIndex = 4
        Me.cmdGNB_DV.Text = "GENERATION Business Direktversicherung"
        Me.ToolTip1.SetToolTip(Me.cmdGNB_DV, "Angaben zur GENERATION business Direktversicherung")
        Me.cmdGNB_DV.UseVisualStyleBackColor = False
        '
        'cmdGNB_PZ
        '
        Me.cmdGNB_PZ.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGNB_PZ.CausesValidation = False
        Me.cmdGNB_PZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGNB_PZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGNB_PZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGNB_PZ.Location = New System.Drawing.Point(387, 16)
        Me.cmdGNB_PZ.Name = "cmdGNB_PZ"
        Me.cmdGNB_PZ.Size = New System.Drawing.Size(182, 60)
        Me.cmdGNB_PZ.TabIndex = 6
        Me.cmdGNB_PZ.Text = "GENERATION Business Rueckdeckungsversicherung Direktzusage"
        Me.ToolTip1.SetToolTip(Me.cmdGNB_PZ, "Angaben zur GENERATION business Pensionszusage")
        Me.cmdGNB_PZ.UseVisualStyleBackColor = False
        '
        'cmdGRPBasis
        '
        Me.cmdGRPBasis.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGRPBasis.CausesValidation = False
        Me.cmdGRPBasis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGRPBasis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGRPBasis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGRPBasis.Location = New System.Drawing.Point(571, 16)
        Me.cmdGRPBasis.Name = "cmdGRPBasis"
        Me.cmdGRPBasis.Size = New System.Drawing.Size(182, 60)
        Me.cmdGRPBasis.TabIndex = 1
        Me.cmdGRPBasis.Text = "Garantierter Rentenplan basis"
        Me.ToolTip1.SetToolTip(Me.cmdGRPBasis, "Angaben zum Garantierten Rentenplan basis")
        Me.cmdGRPBasis.UseVisualStyleBackColor = False
        Me.cmdGRPBasis.Visible = False
        '
        'cmdGNR
        '
        Me.cmdGNR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGNR.CausesValidation = False
        Me.cmdGNR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGNR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGNR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGNR.Location = New System.Drawing.Point(19, 16)
        Me.cmdGNR.Name = "cmdGNR"
        Me.cmdGNR.Size = New System.Drawing.Size(182, 60)
        Me.cmdGNR.TabIndex = 2
        Me.cmdGNR.Text = "GENERATION basic plus"
        Me.ToolTip1.SetToolTip(Me.cmdGNR, "Angaben zum GENERATION basic plus")
        Me.cmdGNR.UseVisualStyleBackColor = False
        '
        'cmdBUS
        '
        Me.cmdBUS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBUS.CausesValidation = False
        Me.cmdBUS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBUS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBUS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBUS.Location = New System.Drawing.Point(19, 82)
        Me.cmdBUS.Name = "cmdBUS"
        Me.cmdBUS.Size = New System.Drawing.Size(182, 60)
        Me.cmdBUS.TabIndex = 16
        Me.cmdBUS.Text = "BUS"
        Me.ToolTip1.SetToolTip(Me.cmdBUS, "Angaben zur Berufsunfähigkeitsschutz")
        Me.cmdBUS.UseVisualStyleBackColor = False
        '
        'cmdRLO
        '
        Me.cmdRLO.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRLO.CausesValidation = False
        Me.cmdRLO.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRLO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRLO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRLO.Location = New System.Drawing.Point(387, 16)
        Me.cmdRLO.Name = "cmdRLO"
        Me.cmdRLO.Size = New System.Drawing.Size(182, 60)
        Me.cmdRLO.TabIndex = 14
        Me.cmdRLO.Text = "RLO"
        Me.ToolTip1.SetToolTip(Me.cmdRLO, "Angaben zur RISIKOLEBEN optimal")
        Me.cmdRLO.UseVisualStyleBackColor = False
        '
        'cmdRLK
        '
        Me.cmdRLK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRLK.CausesValidation = False
        Me.cmdRLK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRLK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRLK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRLK.Location = New System.Drawing.Point(203, 16)
        Me.cmdRLK.Name = "cmdRLK"
        Me.cmdRLK.Size = New System.Drawing.Size(182, 60)
        Me.cmdRLK.TabIndex = 13
        Me.cmdRLK.Text = "RLK"
        Me.ToolTip1.SetToolTip(Me.cmdRLK, "Angaben zur RISIKOLEBEN komfort")
        Me.cmdRLK.UseVisualStyleBackColor = False
        '
        'cmdSKS
        '
        Me.cmdSKS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSKS.CausesValidation = False
        Me.cmdSKS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSKS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSKS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSKS.Location = New System.Drawing.Point(571, 82)
        Me.cmdSKS.Name = "cmdSKS"
        Me.cmdSKS.Size = New System.Drawing.Size(182, 60)
        Me.cmdSKS.TabIndex = 18
        Me.cmdSKS.Text = "SKS"
        Me.ToolTip1.SetToolTip(Me.cmdSKS, "Angaben zur Schwere Krankheiten Schutz")
        Me.cmdSKS.UseVisualStyleBackColor = False
        Me.cmdSKS.Visible = False
        '
        'cmdGFP
        '
        Me.cmdGFP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGFP.CausesValidation = False
        Me.cmdGFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGFP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGFP.Location = New System.Drawing.Point(387, 82)
        Me.cmdGFP.Name = "cmdGFP"
        Me.cmdGFP.Size = New System.Drawing.Size(182, 60)
        Me.cmdGFP.TabIndex = 19
        Me.cmdGFP.Text = "GFP"
        Me.ToolTip1.SetToolTip(Me.cmdGFP, "Angaben zum Premium Grundfähigkeitsschutz")
        Me.cmdGFP.UseVisualStyleBackColor = False
        '
        'fmeRiskCover
        '
        Me.fmeRiskCover.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRiskCover.Controls.Add(Me.cmdGFP)
        Me.fmeRiskCover.Controls.Add(Me.cmdSKS)
        Me.fmeRiskCover.Controls.Add(Me.cmdInfoRLS)
        Me.fmeRiskCover.Controls.Add(Me.cmdBUS)
        Me.fmeRiskCover.Controls.Add(Me.cmdGFV)
        Me.fmeRiskCover.Controls.Add(Me.cmdRLK)
        Me.fmeRiskCover.Controls.Add(Me.cmdRLO)
        Me.fmeRiskCover.Controls.Add(Me.cmdSKV)
        Me.fmeRiskCover.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeRiskCover.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRiskCover.Location = New System.Drawing.Point(11, 365)
        Me.fmeRiskCover.Name = "fmeRiskCover"
        Me.fmeRiskCover.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRiskCover.Size = New System.Drawing.Size(777, 150)
        Me.fmeRiskCover.TabIndex = 20
        Me.fmeRiskCover.TabStop = False
        Me.fmeRiskCover.Text = "Risikovorsorge"
        '
        'cmdInfoRLS
        '
        Me.cmdInfoRLS.Image = CType(resources.GetObject("cmdInfoRLS.Image"), System.Drawing.Image)
        Me.cmdInfoRLS.Location = New System.Drawing.Point(571, 36)
        Me.cmdInfoRLS.Name = "cmdInfoRLS"
        Me.cmdInfoRLS.Size = New System.Drawing.Size(40, 40)
        Me.cmdInfoRLS.TabIndex = 15
        Me.cmdInfoRLS.UseVisualStyleBackColor = True
        '
        'fmeAnnuityProducts
        '
        Me.fmeAnnuityProducts.BackColor = System.Drawing.SystemColors.Control
        Me.fmeAnnuityProducts.Controls.Add(Me.cmdGIR)
        Me.fmeAnnuityProducts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeAnnuityProducts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeAnnuityProducts.Location = New System.Drawing.Point(11, 274)
        Me.fmeAnnuityProducts.Name = "fmeAnnuityProducts"
        Me.fmeAnnuityProducts.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeAnnuityProducts.Size = New System.Drawing.Size(777, 85)
        Me.fmeAnnuityProducts.TabIndex = 19
        Me.fmeAnnuityProducts.TabStop = False
        Me.fmeAnnuityProducts.Text = "Sofort beginnende Rente"
        '
        'fmePrivatePensionCover
        '
        Me.fmePrivatePensionCover.BackColor = System.Drawing.SystemColors.Control
        Me.fmePrivatePensionCover.Controls.Add(Me.cmdGRP_Privat)
        Me.fmePrivatePensionCover.Controls.Add(Me.cmdFKP)
        Me.fmePrivatePensionCover.Controls.Add(Me.cmdGNP)
        Me.fmePrivatePensionCover.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmePrivatePensionCover.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmePrivatePensionCover.Location = New System.Drawing.Point(11, 184)
        Me.fmePrivatePensionCover.Name = "fmePrivatePensionCover"
        Me.fmePrivatePensionCover.Padding = New System.Windows.Forms.Padding(0)
        Me.fmePrivatePensionCover.Size = New System.Drawing.Size(777, 85)
        Me.fmePrivatePensionCover.TabIndex = 18
        Me.fmePrivatePensionCover.TabStop = False
        Me.fmePrivatePensionCover.Text = "Private Altersvorsorge"
        '
        'fmeCompanyPensionCover
        '
        Me.fmeCompanyPensionCover.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCompanyPensionCover.Controls.Add(Me.cmdGRPbAV)
        Me.fmeCompanyPensionCover.Controls.Add(Me.cmdGNB_Ukasse)
        Me.fmeCompanyPensionCover.Controls.Add(Me.cmdGNB_DV)
        Me.fmeCompanyPensionCover.Controls.Add(Me.cmdGNB_PZ)
        Me.fmeCompanyPensionCover.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeCompanyPensionCover.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCompanyPensionCover.Location = New System.Drawing.Point(11, 94)
        Me.fmeCompanyPensionCover.Name = "fmeCompanyPensionCover"
        Me.fmeCompanyPensionCover.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeCompanyPensionCover.Size = New System.Drawing.Size(777, 85)
        Me.fmeCompanyPensionCover.TabIndex = 17
        Me.fmeCompanyPensionCover.TabStop = False
        Me.fmeCompanyPensionCover.Text = "Betriebliche Altersversorgung"
        '
        'fmeRurup
        '
        Me.fmeRurup.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRurup.Controls.Add(Me.cmdGRPBasis)
        Me.fmeRurup.Controls.Add(Me.cmdGNR)
        Me.fmeRurup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeRurup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRurup.Location = New System.Drawing.Point(11, 5)
        Me.fmeRurup.Name = "fmeRurup"
        Me.fmeRurup.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRurup.Size = New System.Drawing.Size(777, 85)
        Me.fmeRurup.TabIndex = 16
        Me.fmeRurup.TabStop = False
        Me.fmeRurup.Text = "Basisaltersvorsorge (Rürup)"
        '
        'FrmProductSelection
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(800, 555)
        Me.ControlBox = False
        Me.Controls.Add(Me.fmeRiskCover)
        Me.Controls.Add(Me.fmeAnnuityProducts)
        Me.Controls.Add(Me.fmePrivatePensionCover)
        Me.Controls.Add(Me.fmeCompanyPensionCover)
        Me.Controls.Add(Me.fmeRurup)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 4)
        Me.Name = "FrmProductSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "164"
        Me.Text = "Produkt Auswahl"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.fmeRiskCover.ResumeLayout(False)
        Me.fmeAnnuityProducts.ResumeLayout(False)
        Me.fmePrivatePensionCover.ResumeLayout(False)
        Me.fmeCompanyPensionCover.ResumeLayout(False)
        Me.fmeRurup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdRLK As System.Windows.Forms.Button
    Public WithEvents cmdRLO As System.Windows.Forms.Button
    Public WithEvents cmdBUS As System.Windows.Forms.Button
    Friend WithEvents cmdInfoRLS As System.Windows.Forms.Button
    Public WithEvents cmdSKS As System.Windows.Forms.Button
    Public WithEvents cmdGFP As System.Windows.Forms.Button
#End Region
End Class
