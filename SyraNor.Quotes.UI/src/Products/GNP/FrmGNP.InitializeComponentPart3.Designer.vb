Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGNP))
        Me.rbAPM.Location = New System.Drawing.Point(6, 55)
        Me.rbAPM.Name = "rbAPM"
        Me.rbAPM.Size = New System.Drawing.Size(200, 17)
        Me.rbAPM.TabIndex = 3
        Me.rbAPM.Text = "Automatisches Portfolio Management"
        Me.rbAPM.UseVisualStyleBackColor = True
        '
        'rbFENTATIA
        '
        Me.rbFENTATIA.AutoSize = True
        Me.rbFENTATIA.Location = New System.Drawing.Point(6, 32)
        Me.rbFENTATIA.Name = "rbFENTATIA"
        Me.rbFENTATIA.Size = New System.Drawing.Size(148, 17)
        Me.rbFENTATIA.TabIndex = 1
        Me.rbFENTATIA.Text = "FENTATIA-Fonds mit Garantien"
        Me.rbFENTATIA.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(316, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Investmentbausteine einzeln (je 100%)"
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeOccupation)
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeCalculationDetails)
        Me._SSTab1_TabPage1.Controls.Add(Me.grpWOP)
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeBenefits)
        Me._SSTab1_TabPage1.Controls.Add(Me.fmeAnnuityAmount)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Zusatzoptionen"
        '
        'fmeOccupation
        '
        Me.fmeOccupation.Controls.Add(Me.lblOccupationClass)
        Me.fmeOccupation.Controls.Add(Me.Berufsklasse)
        Me.fmeOccupation.Controls.Add(Me.cmdEducationInfo)
        Me.fmeOccupation.Controls.Add(Me.cmdOccupationInfo)
        Me.fmeOccupation.Controls.Add(Me.cmbDeskWorkAllocation)
        Me.fmeOccupation.Controls.Add(Me.Label3)
        Me.fmeOccupation.Controls.Add(Me.cmbEducation)
        Me.fmeOccupation.Controls.Add(Me.Label4)
        Me.fmeOccupation.Controls.Add(Me.cmbOccupation)
        Me.fmeOccupation.Controls.Add(Me.lblOccupation)
        Me.fmeOccupation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeOccupation.Location = New System.Drawing.Point(4, 204)
        Me.fmeOccupation.Name = "fmeOccupation"
        Me.fmeOccupation.Size = New System.Drawing.Size(674, 108)
        Me.fmeOccupation.TabIndex = 88
        Me.fmeOccupation.TabStop = False
        Me.fmeOccupation.Text = "Angaben zum Beruf"
        '
        'lblOccupationClass
        '
        Me.lblOccupationClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOccupationClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOccupationClass.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOccupationClass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOccupationClass.Location = New System.Drawing.Point(602, 71)
        Me.lblOccupationClass.Name = "lblOccupationClass"
        Me.lblOccupationClass.Size = New System.Drawing.Size(33, 20)
        Me.lblOccupationClass.TabIndex = 13
        Me.lblOccupationClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOccupationClass.Visible = False
        '
        'Berufsklasse
        '
        Me.Berufsklasse.AutoSize = True
        Me.Berufsklasse.Location = New System.Drawing.Point(523, 74)
        Me.Berufsklasse.Name = "Berufsklasse"
        Me.Berufsklasse.Size = New System.Drawing.Size(73, 13)
        Me.Berufsklasse.TabIndex = 12
        Me.Berufsklasse.Text = " Berufsklasse:"
        Me.Berufsklasse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Berufsklasse.Visible = False
        '
        'cmdEducationInfo
        '
        Me.cmdEducationInfo.Image = CType(resources.GetObject("cmdEducationInfo.Image"), System.Drawing.Image)
        Me.cmdEducationInfo.Location = New System.Drawing.Point(641, 42)
        Me.cmdEducationInfo.Name = "cmdEducationInfo"
        Me.cmdEducationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdEducationInfo.TabIndex = 110
        Me.cmdEducationInfo.UseVisualStyleBackColor = True
        '
        'cmdOccupationInfo
        '
        Me.cmdOccupationInfo.Image = CType(resources.GetObject("cmdOccupationInfo.Image"), System.Drawing.Image)
        Me.cmdOccupationInfo.Location = New System.Drawing.Point(641, 15)
        Me.cmdOccupationInfo.Name = "cmdOccupationInfo"
        Me.cmdOccupationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdOccupationInfo.TabIndex = 108
        Me.cmdOccupationInfo.UseVisualStyleBackColor = True
        '
        'cmbDeskWorkAllocation
        '
        Me.cmbDeskWorkAllocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeskWorkAllocation.Enabled = False
        Me.cmbDeskWorkAllocation.FormattingEnabled = True
        Me.cmbDeskWorkAllocation.Location = New System.Drawing.Point(167, 71)
        Me.cmbDeskWorkAllocation.Name = "cmbDeskWorkAllocation"
        Me.cmbDeskWorkAllocation.Size = New System.Drawing.Size(138, 21)
        Me.cmbDeskWorkAllocation.TabIndex = 111
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Anteil der Bürotätigkeit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEducation
        '
        Me.cmbEducation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEducation.Enabled = False
        Me.cmbEducation.FormattingEnabled = True
        Me.cmbEducation.Location = New System.Drawing.Point(167, 46)
        Me.cmbEducation.Name = "cmbEducation"
        Me.cmbEducation.Size = New System.Drawing.Size(468, 21)
        Me.cmbEducation.TabIndex = 109
        '
        'Label4
        '
        Me.Label4.CausesValidation = False
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 29)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Bildungs-/Berufsabschluss (höchster Abschluss):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbOccupation
        '
        Me.cmbOccupation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbOccupation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOccupation.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOccupation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOccupation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOccupation.Location = New System.Drawing.Point(167, 19)
        Me.cmbOccupation.Name = "cmbOccupation"
        Me.cmbOccupation.Size = New System.Drawing.Size(468, 21)
        Me.cmbOccupation.Sorted = True
        Me.cmbOccupation.TabIndex = 107
        Me.cmbOccupation.Tag = ""
        Me.cmbOccupation.Text = "(Beruf eingeben)"
        '
        'lblOccupation
        '
        Me.lblOccupation.Location = New System.Drawing.Point(12, 22)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(148, 13)
        Me.lblOccupation.TabIndex = 2
        Me.lblOccupation.Tag = ""
        Me.lblOccupation.Text = "Beruf:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeCalculationDetails
        '
        Me.fmeCalculationDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCalculationDetails.Controls.Add(Me.cmdPostClaimEscalationInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.cmdPreClaimIndexationInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.cmdMaxAgeOfCoverInfo)
        Me.fmeCalculationDetails.Controls.Add(Me.Label5)
        Me.fmeCalculationDetails.Controls.Add(Me.txtCoverageEndAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriodMonths)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPreClaimIndexation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbBUDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.lblDeferredPeriod)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.lblPostClaimEscalation)
        Me.fmeCalculationDetails.Controls.Add(Me.cmbClaimEndAge)
        Me.fmeCalculationDetails.Controls.Add(Me.lblRetirementAge)
        Me.fmeCalculationDetails.Controls.Add(Me.Label7)
        Me.fmeCalculationDetails.Controls.Add(Me.txtMonatsrente)
        Me.fmeCalculationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCalculationDetails.Location = New System.Drawing.Point(3, 318)
        Me.fmeCalculationDetails.Name = "fmeCalculationDetails"
        Me.fmeCalculationDetails.Size = New System.Drawing.Size(674, 98)
        Me.fmeCalculationDetails.TabIndex = 89
        Me.fmeCalculationDetails.TabStop = False
        Me.fmeCalculationDetails.Text = "Berufsunfähigkeitsrente"
        '
        'cmdPostClaimEscalationInfo
        '
        Me.cmdPostClaimEscalationInfo.Image = CType(resources.GetObject("cmdPostClaimEscalationInfo.Image"), System.Drawing.Image)
        Me.cmdPostClaimEscalationInfo.Location = New System.Drawing.Point(594, 68)
        Me.cmdPostClaimEscalationInfo.Name = "cmdPostClaimEscalationInfo"
        Me.cmdPostClaimEscalationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdPostClaimEscalationInfo.TabIndex = 119
        Me.cmdPostClaimEscalationInfo.UseVisualStyleBackColor = True
        '
        'cmdPreClaimIndexationInfo
        '
        Me.cmdPreClaimIndexationInfo.Image = CType(resources.GetObject("cmdPreClaimIndexationInfo.Image"), System.Drawing.Image)
        Me.cmdPreClaimIndexationInfo.Location = New System.Drawing.Point(251, 68)
        Me.cmdPreClaimIndexationInfo.Name = "cmdPreClaimIndexationInfo"
        Me.cmdPreClaimIndexationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdPreClaimIndexationInfo.TabIndex = 118
        Me.cmdPreClaimIndexationInfo.UseVisualStyleBackColor = True
        '
        'cmdMaxAgeOfCoverInfo
        '
        Me.cmdMaxAgeOfCoverInfo.Image = CType(resources.GetObject("cmdMaxAgeOfCoverInfo.Image"), System.Drawing.Image)
        Me.cmdMaxAgeOfCoverInfo.Location = New System.Drawing.Point(594, 39)
        Me.cmdMaxAgeOfCoverInfo.Name = "cmdMaxAgeOfCoverInfo"
        Me.cmdMaxAgeOfCoverInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdMaxAgeOfCoverInfo.TabIndex = 115
        Me.cmdMaxAgeOfCoverInfo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.CausesValidation = False
        Me.Label5.Location = New System.Drawing.Point(319, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Versicherungsdauer bis Lebensjahr:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCoverageEndAge
        '
        Me.txtCoverageEndAge.BackColor = System.Drawing.SystemColors.Control
        Me.txtCoverageEndAge.Enabled = False
        Me.txtCoverageEndAge.Location = New System.Drawing.Point(514, 42)
        Me.txtCoverageEndAge.Name = "txtCoverageEndAge"
        Me.txtCoverageEndAge.Size = New System.Drawing.Size(74, 20)
        Me.txtCoverageEndAge.TabIndex = 15
        '
        'lblDeferredPeriodMonths
        '
        Me.lblDeferredPeriodMonths.AutoSize = True
        Me.lblDeferredPeriodMonths.Location = New System.Drawing.Point(248, 45)
        Me.lblDeferredPeriodMonths.Name = "lblDeferredPeriodMonths"
        Me.lblDeferredPeriodMonths.Size = New System.Drawing.Size(43, 13)
        Me.lblDeferredPeriodMonths.TabIndex = 10
        Me.lblDeferredPeriodMonths.Text = "Monate"
        '
        'cmbPreClaimIndexation
        '
        Me.cmbPreClaimIndexation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreClaimIndexation.Enabled = False
        Me.cmbPreClaimIndexation.FormattingEnabled = True
        Me.cmbPreClaimIndexation.Location = New System.Drawing.Point(167, 68)
        Me.cmbPreClaimIndexation.Name = "cmbPreClaimIndexation"
        Me.cmbPreClaimIndexation.Size = New System.Drawing.Size(76, 21)
        Me.cmbPreClaimIndexation.TabIndex = 116
        '
        'lblPreClaimIndexation
        '
        Me.lblPreClaimIndexation.AutoSize = True
        Me.lblPreClaimIndexation.Location = New System.Drawing.Point(25, 72)
        Me.lblPreClaimIndexation.Name = "lblPreClaimIndexation"
        Me.lblPreClaimIndexation.Size = New System.Drawing.Size(135, 13)
        Me.lblPreClaimIndexation.TabIndex = 11
        Me.lblPreClaimIndexation.Text = "Erhöhung vor Leistungsfall:"
        Me.lblPreClaimIndexation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBUDeferredPeriod
        '
        Me.cmbBUDeferredPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBUDeferredPeriod.FormattingEnabled = True
        Me.cmbBUDeferredPeriod.Location = New System.Drawing.Point(167, 41)
        Me.cmbBUDeferredPeriod.Name = "cmbBUDeferredPeriod"
        Me.cmbBUDeferredPeriod.Size = New System.Drawing.Size(76, 21)
        Me.cmbBUDeferredPeriod.TabIndex = 114
        '
        'lblDeferredPeriod
        '
        Me.lblDeferredPeriod.Location = New System.Drawing.Point(25, 45)
        Me.lblDeferredPeriod.Name = "lblDeferredPeriod"
        Me.lblDeferredPeriod.Size = New System.Drawing.Size(135, 13)
        Me.lblDeferredPeriod.TabIndex = 8
        Me.lblDeferredPeriod.Text = "Karenzzeit:"
        Me.lblDeferredPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPostClaimEscalation
        '
        Me.cmbPostClaimEscalation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPostClaimEscalation.FormattingEnabled = True
        Me.cmbPostClaimEscalation.Location = New System.Drawing.Point(514, 68)
        Me.cmbPostClaimEscalation.Name = "cmbPostClaimEscalation"
        Me.cmbPostClaimEscalation.Size = New System.Drawing.Size(75, 21)
        Me.cmbPostClaimEscalation.TabIndex = 117
        '
        'lblPostClaimEscalation
        '
        Me.lblPostClaimEscalation.Location = New System.Drawing.Point(341, 71)
        Me.lblPostClaimEscalation.Name = "lblPostClaimEscalation"
        Me.lblPostClaimEscalation.Size = New System.Drawing.Size(167, 13)
        Me.lblPostClaimEscalation.TabIndex = 13
        Me.lblPostClaimEscalation.Text = "Erhöhung im Leistungsfall:"
        Me.lblPostClaimEscalation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbClaimEndAge
        '
        Me.cmbClaimEndAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClaimEndAge.FormattingEnabled = True
        Me.cmbClaimEndAge.Location = New System.Drawing.Point(513, 15)
        Me.cmbClaimEndAge.Name = "cmbClaimEndAge"
        Me.cmbClaimEndAge.Size = New System.Drawing.Size(75, 21)
        Me.cmbClaimEndAge.TabIndex = 113
        '
        'lblRetirementAge
        '
        Me.lblRetirementAge.CausesValidation = False
        Me.lblRetirementAge.Location = New System.Drawing.Point(336, 16)
        Me.lblRetirementAge.Name = "lblRetirementAge"
        Me.lblRetirementAge.Size = New System.Drawing.Size(172, 13)
        Me.lblRetirementAge.TabIndex = 6
        Me.lblRetirementAge.Text = "Leistungsdauer bis Lebensjahr:"
        Me.lblRetirementAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(25, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Monatsrente:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMonatsrente
        '
        Me.txtMonatsrente.Location = New System.Drawing.Point(167, 13)
        Me.txtMonatsrente.MaxLength = 5
        Me.txtMonatsrente.Name = "txtMonatsrente"
        Me.txtMonatsrente.Size = New System.Drawing.Size(108, 20)
        Me.txtMonatsrente.TabIndex = 112
        '
        'grpWOP
        '
        Me.grpWOP.Controls.Add(Me.CmbWopIndexationRate)
        Me.grpWOP.Controls.Add(Me.cmdWopIndexationInfo)
        Me.grpWOP.Controls.Add(Me.Label8)
        Me.grpWOP.Location = New System.Drawing.Point(4, 422)
        Me.grpWOP.Name = "grpWOP"
        Me.grpWOP.Size = New System.Drawing.Size(674, 62)
        Me.grpWOP.TabIndex = 91
        Me.grpWOP.TabStop = False
        Me.grpWOP.Text = "Beitragsbefreiung bei Berufsunfähigkeit"
        '
        'CmbWopIndexationRate
        '
        Me.CmbWopIndexationRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWopIndexationRate.FormattingEnabled = True
        Me.CmbWopIndexationRate.Location = New System.Drawing.Point(283, 19)
        Me.CmbWopIndexationRate.Name = "CmbWopIndexationRate"
        Me.CmbWopIndexationRate.Size = New System.Drawing.Size(75, 21)
        Me.CmbWopIndexationRate.TabIndex = 119
        '
        'cmdWopIndexationInfo
        '
        Me.cmdWopIndexationInfo.Image = CType(resources.GetObject("cmdWopIndexationInfo.Image"), System.Drawing.Image)
        Me.cmdWopIndexationInfo.Location = New System.Drawing.Point(364, 19)
        Me.cmdWopIndexationInfo.Name = "cmdWopIndexationInfo"
        Me.cmdWopIndexationInfo.Size = New System.Drawing.Size(27, 27)
        Me.cmdWopIndexationInfo.TabIndex = 120
        Me.cmdWopIndexationInfo.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(226, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Erhöhung des Hauptvertrages im Leistungsfall:"
        '
        'fmeBenefits
        '
        Me.fmeBenefits.BackColor = System.Drawing.SystemColors.Control
        Me.fmeBenefits.Controls.Add(Me.lblOverwriteCI)
        Me.fmeBenefits.Controls.Add(Me.chkOverwriteCI)
        Me.fmeBenefits.Controls.Add(Me.txtOverwriteCI)
        Me.fmeBenefits.Controls.Add(Me.cmdWOPBenefitInfo)
        Me.fmeBenefits.Controls.Add(Me.cmdCIInfo)
        Me.fmeBenefits.Controls.Add(Me.Label6)
        Me.fmeBenefits.Controls.Add(Me.Label2)
        Me.fmeBenefits.Controls.Add(Me.cmbCI)
        Me.fmeBenefits.Controls.Add(Me.Label1)
        Me.fmeBenefits.Controls.Add(Me.cmbBU)
        Me.fmeBenefits.Controls.Add(Me.txtDisabilityTerm)
        Me.fmeBenefits.Controls.Add(Me.txtDisabilityBenefit)
        Me.fmeBenefits.Controls.Add(Me.txtLifeCoverBenefit)
        Me.fmeBenefits.Controls.Add(Me.lblDeathBenefit)
        Me.fmeBenefits.Controls.Add(Me.cmbWaiverOfPremium)
        Me.fmeBenefits.Controls.Add(Me.lblDisabilityBenefit)
        Me.fmeBenefits.Controls.Add(Me.lblWaiverOfPremium)
        Me.fmeBenefits.Controls.Add(Me.lblDisabilityTerm)
        Me.fmeBenefits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeBenefits.Location = New System.Drawing.Point(4, 3)
        Me.fmeBenefits.Name = "fmeBenefits"
        Me.fmeBenefits.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeBenefits.Size = New System.Drawing.Size(392, 195)
        Me.fmeBenefits.TabIndex = 25
        Me.fmeBenefits.TabStop = False
        Me.fmeBenefits.Text = "Auswahl von Zusatzoptionen"
        '
        'lblOverwriteCI
        '
        Me.lblOverwriteCI.Location = New System.Drawing.Point(3, 95)
        Me.lblOverwriteCI.Name = "lblOverwriteCI"
        Me.lblOverwriteCI.Size = New System.Drawing.Size(251, 20)
        Me.lblOverwriteCI.TabIndex = 159
        Me.lblOverwriteCI.Tag = ""
        Me.lblOverwriteCI.Text = "Alternative SK Leistung:"
        Me.lblOverwriteCI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkOverwriteCI
        '
        Me.chkOverwriteCI.AutoSize = True
        Me.chkOverwriteCI.Location = New System.Drawing.Point(263, 98)
        Me.chkOverwriteCI.Name = "chkOverwriteCI"
        Me.chkOverwriteCI.Size = New System.Drawing.Size(15, 14)
        Me.chkOverwriteCI.TabIndex = 158
        Me.chkOverwriteCI.UseVisualStyleBackColor = True
        '
        'txtOverwriteCI
        '
        Me.txtOverwriteCI.AcceptsReturn = True
        Me.txtOverwriteCI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOverwriteCI.Enabled = False
        Me.txtOverwriteCI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOverwriteCI.Location = New System.Drawing.Point(284, 95)
        Me.txtOverwriteCI.MaxLength = 9
        Me.txtOverwriteCI.Name = "txtOverwriteCI"
        Me.txtOverwriteCI.Size = New System.Drawing.Size(98, 20)
        Me.txtOverwriteCI.TabIndex = 157
        Me.txtOverwriteCI.Tag = "167"
        '
        'cmdWOPBenefitInfo
        '
        Me.cmdWOPBenefitInfo.Image = CType(resources.GetObject("cmdWOPBenefitInfo.Image"), System.Drawing.Image)
        Me.cmdWOPBenefitInfo.Location = New System.Drawing.Point(359, 45)
        Me.cmdWOPBenefitInfo.Name = "cmdWOPBenefitInfo"
        Me.cmdWOPBenefitInfo.Size = New System.Drawing.Size(23, 23)
        Me.cmdWOPBenefitInfo.TabIndex = 155
        Me.cmdWOPBenefitInfo.UseVisualStyleBackColor = True
        '
        'cmdCIInfo
        '
        Me.cmdCIInfo.Image = CType(resources.GetObject("cmdCIInfo.Image"), System.Drawing.Image)
        Me.cmdCIInfo.Location = New System.Drawing.Point(359, 70)
        Me.cmdCIInfo.Name = "cmdCIInfo"
        Me.cmdCIInfo.Size = New System.Drawing.Size(23, 23)
        Me.cmdCIInfo.TabIndex = 104
        Me.cmdCIInfo.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(305, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 154
        Me.Label6.Text = "Jahre"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 23)
        Me.Label2.TabIndex = 153
        Me.Label2.Tag = ""
        Me.Label2.Text = "Leistung bei bestimmten schweren Krankheiten:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCI
        '
        Me.cmbCI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCI.FormattingEnabled = True
        Me.cmbCI.Location = New System.Drawing.Point(261, 71)
        Me.cmbCI.Name = "cmbCI"
        Me.cmbCI.Size = New System.Drawing.Size(94, 21)
        Me.cmbCI.TabIndex = 103
        Me.cmbCI.Tag = "103"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(251, 21)
        Me.Label1.TabIndex = 151
        Me.Label1.Tag = ""
        Me.Label1.Text = "Berufsunfähigkeitsrente:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBU
        '
        Me.cmbBU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBU.FormattingEnabled = True
        Me.cmbBU.Location = New System.Drawing.Point(261, 20)
        Me.cmbBU.Name = "cmbBU"
        Me.cmbBU.Size = New System.Drawing.Size(121, 21)
        Me.cmbBU.TabIndex = 101
        Me.cmbBU.Tag = "104"
        '
        'txtDisabilityTerm
        '
        Me.txtDisabilityTerm.AcceptsReturn = True
        Me.txtDisabilityTerm.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtDisabilityTerm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisabilityTerm.Enabled = False
        Me.txtDisabilityTerm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisabilityTerm.Location = New System.Drawing.Point(261, 170)
        Me.txtDisabilityTerm.MaxLength = 2
        Me.txtDisabilityTerm.Name = "txtDisabilityTerm"
        Me.txtDisabilityTerm.Size = New System.Drawing.Size(41, 20)
        Me.txtDisabilityTerm.TabIndex = 106
        Me.txtDisabilityTerm.Tag = "168"
        '
        'txtDisabilityBenefit
        '
        Me.txtDisabilityBenefit.AcceptsReturn = True
        Me.txtDisabilityBenefit.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtDisabilityBenefit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisabilityBenefit.Enabled = False
        Me.txtDisabilityBenefit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisabilityBenefit.Location = New System.Drawing.Point(261, 145)
        Me.txtDisabilityBenefit.MaxLength = 9
        Me.txtDisabilityBenefit.Name = "txtDisabilityBenefit"
        Me.txtDisabilityBenefit.Size = New System.Drawing.Size(121, 20)
        Me.txtDisabilityBenefit.TabIndex = 105
        Me.txtDisabilityBenefit.Tag = "167"
        '
        'txtLifeCoverBenefit
        '
        Me.txtLifeCoverBenefit.AcceptsReturn = True
        Me.txtLifeCoverBenefit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLifeCoverBenefit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLifeCoverBenefit.Location = New System.Drawing.Point(261, 120)
        Me.txtLifeCoverBenefit.MaxLength = 9
        Me.txtLifeCoverBenefit.Name = "txtLifeCoverBenefit"
        Me.txtLifeCoverBenefit.Size = New System.Drawing.Size(121, 20)
        Me.txtLifeCoverBenefit.TabIndex = 104
        Me.txtLifeCoverBenefit.Tag = "167"
        '
        'lblDeathBenefit
        '
        Me.lblDeathBenefit.Location = New System.Drawing.Point(4, 120)
        Me.lblDeathBenefit.Name = "lblDeathBenefit"
        Me.lblDeathBenefit.Size = New System.Drawing.Size(251, 20)
        Me.lblDeathBenefit.TabIndex = 37
        Me.lblDeathBenefit.Tag = ""
        Me.lblDeathBenefit.Text = "Leistung Besonderer Todesfallschutz:"
        Me.lblDeathBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbWaiverOfPremium
        '
        Me.cmbWaiverOfPremium.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaiverOfPremium.Location = New System.Drawing.Point(261, 46)
        Me.cmbWaiverOfPremium.Name = "cmbWaiverOfPremium"
        Me.cmbWaiverOfPremium.Size = New System.Drawing.Size(94, 21)
        Me.cmbWaiverOfPremium.TabIndex = 102
        Me.cmbWaiverOfPremium.Tag = "102"
        '
        'lblDisabilityBenefit
        '
        Me.lblDisabilityBenefit.Location = New System.Drawing.Point(4, 145)
        Me.lblDisabilityBenefit.Name = "lblDisabilityBenefit"
        Me.lblDisabilityBenefit.Size = New System.Drawing.Size(251, 20)
        Me.lblDisabilityBenefit.TabIndex = 41
        Me.lblDisabilityBenefit.Tag = ""
        Me.lblDisabilityBenefit.Text = "Erwerbsunfähigkeitsabsicherung:"
        Me.lblDisabilityBenefit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWaiverOfPremium
        '
        Me.lblWaiverOfPremium.Location = New System.Drawing.Point(4, 45)
        Me.lblWaiverOfPremium.Name = "lblWaiverOfPremium"
        Me.lblWaiverOfPremium.Size = New System.Drawing.Size(251, 23)
        Me.lblWaiverOfPremium.TabIndex = 39
        Me.lblWaiverOfPremium.Tag = ""
        Me.lblWaiverOfPremium.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lblWaiverOfPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDisabilityTerm
        '
        Me.lblDisabilityTerm.Location = New System.Drawing.Point(4, 170)
        Me.lblDisabilityTerm.Name = "lblDisabilityTerm"
        Me.lblDisabilityTerm.Size = New System.Drawing.Size(251, 20)
        Me.lblDisabilityTerm.TabIndex = 43
        Me.lblDisabilityTerm.Tag = ""
        Me.lblDisabilityTerm.Text = "Laufzeit der EU-Absicherung:"
        Me.lblDisabilityTerm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeAnnuityAmount
        '
        Me.fmeAnnuityAmount.BackColor = System.Drawing.SystemColors.Control
        Me.fmeAnnuityAmount.Controls.Add(Me.ctlVersicherungMsgLabel)
        Me.fmeAnnuityAmount.Controls.Add(Me.lblMin101Amount)
        Me.fmeAnnuityAmount.Controls.Add(Me.lblDisplayMinAmount)
        Me.fmeAnnuityAmount.Controls.Add(Me.lblMaxAmount)
        Me.fmeAnnuityAmount.Controls.Add(Me.lblDisplayMaxAmount)
        Me.fmeAnnuityAmount.Controls.Add(Me.lblTitle)
        Me.fmeAnnuityAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeAnnuityAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeAnnuityAmount.Location = New System.Drawing.Point(402, 3)
        Me.fmeAnnuityAmount.Name = "fmeAnnuityAmount"
        Me.fmeAnnuityAmount.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeAnnuityAmount.Size = New System.Drawing.Size(276, 195)
        Me.fmeAnnuityAmount.TabIndex = 87
        Me.fmeAnnuityAmount.TabStop = False
        Me.fmeAnnuityAmount.Text = "Hinweis zu Versicherungssummen"
        '
        'ctlVersicherungMsgLabel
        '
        Me.ctlVersicherungMsgLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ctlVersicherungMsgLabel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ctlVersicherungMsgLabel.Location = New System.Drawing.Point(8, 98)
        Me.ctlVersicherungMsgLabel.Name = "ctlVersicherungMsgLabel"
        Me.ctlVersicherungMsgLabel.Size = New System.Drawing.Size(262, 77)
        Me.ctlVersicherungMsgLabel.TabIndex = 88
        Me.ctlVersicherungMsgLabel.Tag = ""
        Me.ctlVersicherungMsgLabel.Text = "Erwerbsunfähigkeitsabsicherung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Min.:     3.000 €" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Max.:" & _
            "    100 % des Besonderen Todesfallschutzes, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "              jedoch maximal 1.000.000 €"
        '
        'lblMin101Amount
        '
        Me.lblMin101Amount.BackColor = System.Drawing.SystemColors.Control
        Me.lblMin101Amount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMin101Amount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin101Amount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMin101Amount.Location = New System.Drawing.Point(8, 50)
        Me.lblMin101Amount.Name = "lblMin101Amount"
        Me.lblMin101Amount.Size = New System.Drawing.Size(79, 17)
        Me.lblMin101Amount.TabIndex = 146
        Me.lblMin101Amount.Text = "Min. 101%:"
        '
        'lblDisplayMinAmount
        '
        Me.lblDisplayMinAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDisplayMinAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayMinAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayMinAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayMinAmount.Location = New System.Drawing.Point(93, 49)
        Me.lblDisplayMinAmount.Name = "lblDisplayMinAmount"
        Me.lblDisplayMinAmount.Size = New System.Drawing.Size(97, 17)
        Me.lblDisplayMinAmount.TabIndex = 92
        '
        'lblMaxAmount
        '
        Me.lblMaxAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxAmount.Location = New System.Drawing.Point(8, 73)
        Me.lblMaxAmount.Name = "lblMaxAmount"
        Me.lblMaxAmount.Size = New System.Drawing.Size(79, 18)
        Me.lblMaxAmount.TabIndex = 91
        Me.lblMaxAmount.Tag = ""
        Me.lblMaxAmount.Text = "Max. (300 %):"
        '
        'lblDisplayMaxAmount
        '
        Me.lblDisplayMaxAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDisplayMaxAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplayMaxAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayMaxAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayMaxAmount.Location = New System.Drawing.Point(93, 72)
        Me.lblDisplayMaxAmount.Name = "lblDisplayMaxAmount"
        Me.lblDisplayMaxAmount.Size = New System.Drawing.Size(97, 17)
        Me.lblDisplayMaxAmount.TabIndex = 90
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(262, 19)
        Me.lblTitle.TabIndex = 89
        Me.lblTitle.Text = "Leistung Besonderer Todesfallschutz:"
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.fmeRatings)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = " ÄA – Zuschläge"
        '
        'fmeRatings
        '
        Me.fmeRatings.BackColor = System.Drawing.SystemColors.Control
        Me.fmeRatings.Controls.Add(Me.lblCI_Rating)
        Me.fmeRatings.Controls.Add(Me.txtCI_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtCI_PerMilleDuration)
        Me.fmeRatings.Controls.Add(Me.txtCI_PerMilleAddition)
        Me.fmeRatings.Controls.Add(Me.lblBURating)
        Me.fmeRatings.Controls.Add(Me.txtBU_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtBU_PerMilleDuration)
        Me.fmeRatings.Controls.Add(Me.txtBU_PerMilleAddition)
        Me.fmeRatings.Controls.Add(Me.lblWOP_Rating)
        Me.fmeRatings.Controls.Add(Me.txtWOP_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtWOP_PerMilleDuration)
        Me.fmeRatings.Controls.Add(Me.txtWOP_PerMilleAddition)
        Me.fmeRatings.Controls.Add(Me.txtDB_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtDB_PerMilleDur)
        Me.fmeRatings.Controls.Add(Me.txtDB_PerMilleAdd)
        Me.fmeRatings.Controls.Add(Me.txtLC_PercentAdd)
        Me.fmeRatings.Controls.Add(Me.txtLC_PerMilleDur)
        Me.fmeRatings.Controls.Add(Me.txtLC_PerMilleAdd)
        Me.fmeRatings.Controls.Add(Me.lblPerMilleAddition)
        Me.fmeRatings.Controls.Add(Me.lblPerMilleDuration)
        Me.fmeRatings.Controls.Add(Me.lblPercentAddition)
        Me.fmeRatings.Controls.Add(Me.lblLC_Rating)
        Me.fmeRatings.Controls.Add(Me.lblDB_Rating)
        Me.fmeRatings.Controls.Add(Me.lblLoadingsInstructions)
        Me.fmeRatings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeRatings.Location = New System.Drawing.Point(14, 15)
        Me.fmeRatings.Name = "fmeRatings"
        Me.fmeRatings.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeRatings.Size = New System.Drawing.Size(720, 452)
        Me.fmeRatings.TabIndex = 94
        Me.fmeRatings.TabStop = False
        Me.fmeRatings.Tag = "15615"
        Me.fmeRatings.Text = "Ratings"
        '
        'lblCI_Rating
        '
        Me.lblCI_Rating.Location = New System.Drawing.Point(3, 145)
        Me.lblCI_Rating.Name = "lblCI_Rating"
        Me.lblCI_Rating.Size = New System.Drawing.Size(265, 19)
        Me.lblCI_Rating.TabIndex = 156
        Me.lblCI_Rating.Tag = ""
        Me.lblCI_Rating.Text = "Leistung bei bestimmten schweren Krankheiten:"
        Me.lblCI_Rating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCI_Rating.Visible = False
        '
        'txtCI_PercentAdd
        '
        Me.txtCI_PercentAdd.AcceptsReturn = True
        Me.txtCI_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCI_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCI_PercentAdd.Location = New System.Drawing.Point(557, 145)
        Me.txtCI_PercentAdd.MaxLength = 3
        Me.txtCI_PercentAdd.Name = "txtCI_PercentAdd"
        Me.txtCI_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtCI_PercentAdd.TabIndex = 209
        Me.txtCI_PercentAdd.Tag = "15658"
        Me.txtCI_PercentAdd.Visible = False
        '
        'txtCI_PerMilleDuration
        '
        Me.txtCI_PerMilleDuration.AcceptsReturn = True
        Me.txtCI_PerMilleDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCI_PerMilleDuration.Enabled = False
        Me.txtCI_PerMilleDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCI_PerMilleDuration.Location = New System.Drawing.Point(421, 142)
        Me.txtCI_PerMilleDuration.MaxLength = 2
        Me.txtCI_PerMilleDuration.Name = "txtCI_PerMilleDuration"
        Me.txtCI_PerMilleDuration.Size = New System.Drawing.Size(57, 20)
        Me.txtCI_PerMilleDuration.TabIndex = 208
        Me.txtCI_PerMilleDuration.Tag = "15658"
        Me.txtCI_PerMilleDuration.Visible = False
        '
        'txtCI_PerMilleAddition
        '
        Me.txtCI_PerMilleAddition.AcceptsReturn = True
        Me.txtCI_PerMilleAddition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCI_PerMilleAddition.Enabled = False
        Me.txtCI_PerMilleAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCI_PerMilleAddition.Location = New System.Drawing.Point(273, 142)
        Me.txtCI_PerMilleAddition.MaxLength = 3
        Me.txtCI_PerMilleAddition.Name = "txtCI_PerMilleAddition"
        Me.txtCI_PerMilleAddition.Size = New System.Drawing.Size(57, 20)
        Me.txtCI_PerMilleAddition.TabIndex = 207
        Me.txtCI_PerMilleAddition.Tag = "15658"
        Me.txtCI_PerMilleAddition.Visible = False
        '
        'lblBURating
        '
        Me.lblBURating.Location = New System.Drawing.Point(3, 50)
        Me.lblBURating.Name = "lblBURating"
        Me.lblBURating.Size = New System.Drawing.Size(265, 19)
        Me.lblBURating.TabIndex = 152
        Me.lblBURating.Tag = ""
        Me.lblBURating.Text = "Berufsunfähigkeitsrente:"
        Me.lblBURating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBURating.Visible = False
        '
        'txtBU_PercentAdd
        '
        Me.txtBU_PercentAdd.AcceptsReturn = True
        Me.txtBU_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBU_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBU_PercentAdd.Location = New System.Drawing.Point(557, 50)
        Me.txtBU_PercentAdd.MaxLength = 3
        Me.txtBU_PercentAdd.Name = "txtBU_PercentAdd"
        Me.txtBU_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtBU_PercentAdd.TabIndex = 203
        Me.txtBU_PercentAdd.Tag = "15658"
        Me.txtBU_PercentAdd.Visible = False
        '
        'txtBU_PerMilleDuration
        '
        Me.txtBU_PerMilleDuration.AcceptsReturn = True
        Me.txtBU_PerMilleDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBU_PerMilleDuration.Enabled = False
        Me.txtBU_PerMilleDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBU_PerMilleDuration.Location = New System.Drawing.Point(421, 50)
        Me.txtBU_PerMilleDuration.MaxLength = 2
        Me.txtBU_PerMilleDuration.Name = "txtBU_PerMilleDuration"
        Me.txtBU_PerMilleDuration.Size = New System.Drawing.Size(57, 20)
        Me.txtBU_PerMilleDuration.TabIndex = 202
        Me.txtBU_PerMilleDuration.Tag = "15658"
        Me.txtBU_PerMilleDuration.Visible = False
        '
        'txtBU_PerMilleAddition
        '
        Me.txtBU_PerMilleAddition.AcceptsReturn = True
        Me.txtBU_PerMilleAddition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBU_PerMilleAddition.Enabled = False
        Me.txtBU_PerMilleAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBU_PerMilleAddition.Location = New System.Drawing.Point(274, 50)
        Me.txtBU_PerMilleAddition.MaxLength = 3
        Me.txtBU_PerMilleAddition.Name = "txtBU_PerMilleAddition"
        Me.txtBU_PerMilleAddition.Size = New System.Drawing.Size(57, 20)
        Me.txtBU_PerMilleAddition.TabIndex = 201
        Me.txtBU_PerMilleAddition.Tag = "15658"
        Me.txtBU_PerMilleAddition.Visible = False
        '
        'lblWOP_Rating
        '
        Me.lblWOP_Rating.Location = New System.Drawing.Point(3, 117)
        Me.lblWOP_Rating.Name = "lblWOP_Rating"
        Me.lblWOP_Rating.Size = New System.Drawing.Size(264, 19)
        Me.lblWOP_Rating.TabIndex = 148
        Me.lblWOP_Rating.Tag = ""
        Me.lblWOP_Rating.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
        Me.lblWOP_Rating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWOP_Rating.Visible = False
        '
        'txtWOP_PercentAdd
        '
        Me.txtWOP_PercentAdd.AcceptsReturn = True
        Me.txtWOP_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOP_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOP_PercentAdd.Location = New System.Drawing.Point(557, 117)
        Me.txtWOP_PercentAdd.MaxLength = 3
        Me.txtWOP_PercentAdd.Name = "txtWOP_PercentAdd"
        Me.txtWOP_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtWOP_PercentAdd.TabIndex = 206
        Me.txtWOP_PercentAdd.Tag = "15658"
        Me.txtWOP_PercentAdd.Visible = False
        '
        'txtWOP_PerMilleDuration
        '
        Me.txtWOP_PerMilleDuration.AcceptsReturn = True
        Me.txtWOP_PerMilleDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOP_PerMilleDuration.Enabled = False
        Me.txtWOP_PerMilleDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOP_PerMilleDuration.Location = New System.Drawing.Point(421, 114)
        Me.txtWOP_PerMilleDuration.MaxLength = 2
        Me.txtWOP_PerMilleDuration.Name = "txtWOP_PerMilleDuration"
        Me.txtWOP_PerMilleDuration.Size = New System.Drawing.Size(57, 20)
        Me.txtWOP_PerMilleDuration.TabIndex = 205
        Me.txtWOP_PerMilleDuration.Tag = "15658"
        Me.txtWOP_PerMilleDuration.Visible = False
        '
        'txtWOP_PerMilleAddition
        '
        Me.txtWOP_PerMilleAddition.AcceptsReturn = True
        Me.txtWOP_PerMilleAddition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOP_PerMilleAddition.Enabled = False
        Me.txtWOP_PerMilleAddition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOP_PerMilleAddition.Location = New System.Drawing.Point(273, 114)
        Me.txtWOP_PerMilleAddition.MaxLength = 3
        Me.txtWOP_PerMilleAddition.Name = "txtWOP_PerMilleAddition"
        Me.txtWOP_PerMilleAddition.Size = New System.Drawing.Size(57, 20)
        Me.txtWOP_PerMilleAddition.TabIndex = 204
        Me.txtWOP_PerMilleAddition.Tag = "15658"
        Me.txtWOP_PerMilleAddition.Visible = False
        '
        'txtDB_PercentAdd
        '
        Me.txtDB_PercentAdd.AcceptsReturn = True
        Me.txtDB_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDB_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDB_PercentAdd.Location = New System.Drawing.Point(557, 195)
        Me.txtDB_PercentAdd.MaxLength = 3
        Me.txtDB_PercentAdd.Name = "txtDB_PercentAdd"
        Me.txtDB_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtDB_PercentAdd.TabIndex = 215
        Me.txtDB_PercentAdd.Tag = "15658"
        Me.txtDB_PercentAdd.Visible = False
        '
        'txtDB_PerMilleDur
        '
        Me.txtDB_PerMilleDur.AcceptsReturn = True
        Me.txtDB_PerMilleDur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDB_PerMilleDur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDB_PerMilleDur.Location = New System.Drawing.Point(421, 196)
        Me.txtDB_PerMilleDur.MaxLength = 2
        Me.txtDB_PerMilleDur.Name = "txtDB_PerMilleDur"
        Me.txtDB_PerMilleDur.Size = New System.Drawing.Size(57, 20)
        Me.txtDB_PerMilleDur.TabIndex = 214
        Me.txtDB_PerMilleDur.Tag = "15658"
        Me.txtDB_PerMilleDur.Visible = False
        '
        'txtDB_PerMilleAdd
        '
        Me.txtDB_PerMilleAdd.AcceptsReturn = True
        Me.txtDB_PerMilleAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDB_PerMilleAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDB_PerMilleAdd.Location = New System.Drawing.Point(274, 196)
        Me.txtDB_PerMilleAdd.MaxLength = 3
        Me.txtDB_PerMilleAdd.Name = "txtDB_PerMilleAdd"
        Me.txtDB_PerMilleAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtDB_PerMilleAdd.TabIndex = 213
        Me.txtDB_PerMilleAdd.Tag = "15658"
        Me.txtDB_PerMilleAdd.Visible = False
        '
        'txtLC_PercentAdd
        '
        Me.txtLC_PercentAdd.AcceptsReturn = True
        Me.txtLC_PercentAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLC_PercentAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLC_PercentAdd.Location = New System.Drawing.Point(557, 169)
        Me.txtLC_PercentAdd.MaxLength = 3
        Me.txtLC_PercentAdd.Name = "txtLC_PercentAdd"
        Me.txtLC_PercentAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtLC_PercentAdd.TabIndex = 212
        Me.txtLC_PercentAdd.Tag = "15658"
        Me.txtLC_PercentAdd.Visible = False
        '
        'txtLC_PerMilleDur
        '
        Me.txtLC_PerMilleDur.AcceptsReturn = True
        Me.txtLC_PerMilleDur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLC_PerMilleDur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLC_PerMilleDur.Location = New System.Drawing.Point(421, 170)
        Me.txtLC_PerMilleDur.MaxLength = 2
        Me.txtLC_PerMilleDur.Name = "txtLC_PerMilleDur"
        Me.txtLC_PerMilleDur.Size = New System.Drawing.Size(57, 20)
        Me.txtLC_PerMilleDur.TabIndex = 211
        Me.txtLC_PerMilleDur.Tag = "15658"
        Me.txtLC_PerMilleDur.Visible = False
        '
        'txtLC_PerMilleAdd
        '
        Me.txtLC_PerMilleAdd.AcceptsReturn = True
        Me.txtLC_PerMilleAdd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLC_PerMilleAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLC_PerMilleAdd.Location = New System.Drawing.Point(273, 170)
        Me.txtLC_PerMilleAdd.MaxLength = 2
        Me.txtLC_PerMilleAdd.Name = "txtLC_PerMilleAdd"
        Me.txtLC_PerMilleAdd.Size = New System.Drawing.Size(57, 20)
        Me.txtLC_PerMilleAdd.TabIndex = 210
        Me.txtLC_PerMilleAdd.Tag = "15658"
        Me.txtLC_PerMilleAdd.Visible = False
        '
        'lblPerMilleAddition
        '
        Me.lblPerMilleAddition.Location = New System.Drawing.Point(243, 16)
        Me.lblPerMilleAddition.Name = "lblPerMilleAddition"
        Me.lblPerMilleAddition.Size = New System.Drawing.Size(119, 27)
        Me.lblPerMilleAddition.TabIndex = 45
        Me.lblPerMilleAddition.Tag = ""
        Me.lblPerMilleAddition.Text = "Promille"
        Me.lblPerMilleAddition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPerMilleDuration
        '
        Me.lblPerMilleDuration.Location = New System.Drawing.Point(360, 16)
        Me.lblPerMilleDuration.Name = "lblPerMilleDuration"
        Me.lblPerMilleDuration.Size = New System.Drawing.Size(178, 27)
        Me.lblPerMilleDuration.TabIndex = 47
        Me.lblPerMilleDuration.Tag = ""
        Me.lblPerMilleDuration.Text = "Jahre"
        Me.lblPerMilleDuration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPercentAddition
        '
        Me.lblPercentAddition.Location = New System.Drawing.Point(510, 16)
        Me.lblPercentAddition.Name = "lblPercentAddition"
        Me.lblPercentAddition.Size = New System.Drawing.Size(151, 27)
        Me.lblPercentAddition.TabIndex = 49
        Me.lblPercentAddition.Tag = ""
        Me.lblPercentAddition.Text = "Prozent"
        Me.lblPercentAddition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLC_Rating
        '
        Me.lblLC_Rating.Location = New System.Drawing.Point(3, 171)
        Me.lblLC_Rating.Name = "lblLC_Rating"
        Me.lblLC_Rating.Size = New System.Drawing.Size(264, 19)
        Me.lblLC_Rating.TabIndex = 51
        Me.lblLC_Rating.Tag = ""
        Me.lblLC_Rating.Text = "Besonderer Todesfallschutz:"
        Me.lblLC_Rating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLC_Rating.Visible = False
        '
        'lblDB_Rating
        '
        Me.lblDB_Rating.Location = New System.Drawing.Point(3, 197)
        Me.lblDB_Rating.Name = "lblDB_Rating"
        Me.lblDB_Rating.Size = New System.Drawing.Size(264, 19)
        Me.lblDB_Rating.TabIndex = 53
        Me.lblDB_Rating.Tag = ""
        Me.lblDB_Rating.Text = "Erwerbsunfähigkeitsabsicherung:"
        Me.lblDB_Rating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDB_Rating.Visible = False
        '
        'lblLoadingsInstructions
        '
        Me.lblLoadingsInstructions.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadingsInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadingsInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadingsInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadingsInstructions.Location = New System.Drawing.Point(125, 308)
        Me.lblLoadingsInstructions.Name = "lblLoadingsInstructions"
        Me.lblLoadingsInstructions.Size = New System.Drawing.Size(489, 48)
        Me.lblLoadingsInstructions.TabIndex = 113
        Me.lblLoadingsInstructions.Text = "Bitte Maus benutzen, um ein Feld zu aktivieren."
        Me.lblLoadingsInstructions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.lblRecalcMessage2)
        Me._SSTab1_TabPage3.Controls.Add(Me.lblRecalcMessage)
        Me._SSTab1_TabPage3.Controls.Add(Me.LbldecreasedBenefit)
        Me._SSTab1_TabPage3.Controls.Add(Me.LblIncreasedPremium)
        Me._SSTab1_TabPage3.Controls.Add(Me.OptIncreaedPremium)
        Me._SSTab1_TabPage3.Controls.Add(Me.OptDecreasedBenefit)
        Me._SSTab1_TabPage3.Controls.Add(Me.GrpDecreasedBenefit)
        Me._SSTab1_TabPage3.Controls.Add(Me.GrpCobe)
        Me._SSTab1_TabPage3.Controls.Add(Me.fmeResultFundGrowth)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(765, 696)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "Ergebnis"
        '
        'lblRecalcMessage2
        '
        Me.lblRecalcMessage2.AutoSize = True
        Me.lblRecalcMessage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecalcMessage2.Location = New System.Drawing.Point(19, 23)
        Me.lblRecalcMessage2.Name = "lblRecalcMessage2"
        Me.lblRecalcMessage2.Size = New System.Drawing.Size(355, 13)
        Me.lblRecalcMessage2.TabIndex = 109
        Me.lblRecalcMessage2.Text = "Wählen Sie entsprechend aus oder ändern Sie Ihre Angaben."
        '
        'lblRecalcMessage
        '
        Me.lblRecalcMessage.AutoSize = True
        Me.lblRecalcMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecalcMessage.Location = New System.Drawing.Point(19, 8)
        Me.lblRecalcMessage.Name = "lblRecalcMessage"
        Me.lblRecalcMessage.Size = New System.Drawing.Size(576, 13)
        Me.lblRecalcMessage.TabIndex = 79
        Me.lblRecalcMessage.Text = "Der angegebene Beitrag ist zu gering. Die Berechnung wurde mit angepassten Werten" & _
            " durchgeführt."
        '
        'LbldecreasedBenefit
        '
        Me.LbldecreasedBenefit.AutoSize = True
        Me.LbldecreasedBenefit.Location = New System.Drawing.Point(19, 301)
        Me.LbldecreasedBenefit.Name = "LbldecreasedBenefit"
        Me.LbldecreasedBenefit.Size = New System.Drawing.Size(248, 13)
        Me.LbldecreasedBenefit.TabIndex = 78
        Me.LbldecreasedBenefit.Text = "Berechnung mit angepasstem Versicherungsschutz"
        '
        'LblIncreasedPremium
        '
        Me.LblIncreasedPremium.AutoSize = True
        Me.LblIncreasedPremium.Location = New System.Drawing.Point(19, 38)
        Me.LblIncreasedPremium.Name = "LblIncreasedPremium"
        Me.LblIncreasedPremium.Size = New System.Drawing.Size(183, 13)
        Me.LblIncreasedPremium.TabIndex = 77
        Me.LblIncreasedPremium.Text = "Berechnung mit angepasstem Beitrag"
        '
        'OptIncreaedPremium
        '
        Me.OptIncreaedPremium.AutoSize = True
        Me.OptIncreaedPremium.Checked = True
        Me.OptIncreaedPremium.Location = New System.Drawing.Point(307, 38)
        Me.OptIncreaedPremium.Name = "OptIncreaedPremium"
        Me.OptIncreaedPremium.Size = New System.Drawing.Size(14, 13)
        Me.OptIncreaedPremium.TabIndex = 76
        Me.OptIncreaedPremium.TabStop = True
        Me.OptIncreaedPremium.UseVisualStyleBackColor = True
        '
        'OptDecreasedBenefit
        '
        Me.OptDecreasedBenefit.AutoSize = True
        Me.OptDecreasedBenefit.Location = New System.Drawing.Point(307, 301)
        Me.OptDecreasedBenefit.Name = "OptDecreasedBenefit"
        Me.OptDecreasedBenefit.Size = New System.Drawing.Size(14, 13)
        Me.OptDecreasedBenefit.TabIndex = 75
        Me.OptDecreasedBenefit.UseVisualStyleBackColor = True
        '
        'GrpDecreasedBenefit
        '
        Me.GrpDecreasedBenefit.BackColor = System.Drawing.SystemColors.Control
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMaturityDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblPremiumDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.fmeResultZusatzoptionenDecr)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMonthlyAnnDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblSngPremDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblGuarMaturityDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblDynamicGesamtrenteDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblResult_GuarAnnuityIndexedDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.LblResult_GuarFENTATIAFundDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMatValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblMonthlyAnnValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblPremValDecBen)
        Me.GrpDecreasedBenefit.Controls.Add(Me.lblSinglePremAmtDecBen)
        Me.GrpDecreasedBenefit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GrpDecreasedBenefit.Location = New System.Drawing.Point(11, 319)
        Me.GrpDecreasedBenefit.Name = "GrpDecreasedBenefit"
        Me.GrpDecreasedBenefit.Padding = New System.Windows.Forms.Padding(0)
        Me.GrpDecreasedBenefit.Size = New System.Drawing.Size(609, 231)
        Me.GrpDecreasedBenefit.TabIndex = 74
        Me.GrpDecreasedBenefit.TabStop = False
        Me.GrpDecreasedBenefit.Tag = ""
        Me.GrpDecreasedBenefit.Text = "Ergebnis"
        Me.GrpDecreasedBenefit.Visible = False
        '
        'lblMaturityDecBen
        '
        Me.lblMaturityDecBen.Location = New System.Drawing.Point(312, 18)
        Me.lblMaturityDecBen.Name = "lblMaturityDecBen"
        Me.lblMaturityDecBen.Size = New System.Drawing.Size(161, 31)
        Me.lblMaturityDecBen.TabIndex = 73
        Me.lblMaturityDecBen.Tag = "6628"
        Me.lblMaturityDecBen.Text = "Maturity Value at 0%"
        Me.lblMaturityDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPremiumDecBen
        '
        Me.lblPremiumDecBen.Location = New System.Drawing.Point(9, 63)
        Me.lblPremiumDecBen.Name = "lblPremiumDecBen"
        Me.lblPremiumDecBen.Size = New System.Drawing.Size(161, 17)
        Me.lblPremiumDecBen.TabIndex = 74
        Me.lblPremiumDecBen.Text = "??? Premium"
        Me.lblPremiumDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fmeResultZusatzoptionenDecr
        '
        Me.fmeResultZusatzoptionenDecr.BackColor = System.Drawing.SystemColors.Control
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.LblBUDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_BUDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResultCIDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.LblCI_SumAssuredDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_LCDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResultWOPDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_DBDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResultLCollateralDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_WOPDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_DB_TermDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_DB_SumAssuredDecBen)
        Me.fmeResultZusatzoptionenDecr.Controls.Add(Me.lblResult_LC_SumAssuredDecBen)
        Me.fmeResultZusatzoptionenDecr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeResultZusatzoptionenDecr.Location = New System.Drawing.Point(0, 118)
        Me.fmeResultZusatzoptionenDecr.Name = "fmeResultZusatzoptionenDecr"
        Me.fmeResultZusatzoptionenDecr.Padding = New System.Windows.Forms.Padding(0)
        Me.fmeResultZusatzoptionenDecr.Size = New System.Drawing.Size(609, 114)
        Me.fmeResultZusatzoptionenDecr.TabIndex = 63
    End Sub

End Class
End Namespace
