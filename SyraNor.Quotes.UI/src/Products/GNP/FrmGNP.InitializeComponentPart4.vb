Option Strict Off
Option Explicit On

Imports SyraNor.Quotes.TalriLia
Imports SyraNor.Quotes.UI.BaseClasses
Imports SyraNor.Quotes.UI.Components

Namespace Products.GNP
    Partial Friend Class FrmGNP
        Inherits QuoteForm

#Region "Windows Form Designer generated code "
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
            '
            'fmeResultZusatzoptionenDecr
            '
            Me.fmeResultZusatzoptionenDecr.TabStop = False
            Me.fmeResultZusatzoptionenDecr.Tag = "175"
            Me.fmeResultZusatzoptionenDecr.Text = "Ergebnis - Zusatzoptionen"
            '
            'LblBUDecBen
            '
            Me.LblBUDecBen.Location = New System.Drawing.Point(11, 20)
            Me.LblBUDecBen.Name = "LblBUDecBen"
            Me.LblBUDecBen.Size = New System.Drawing.Size(159, 23)
            Me.LblBUDecBen.TabIndex = 74
            Me.LblBUDecBen.Tag = ""
            Me.LblBUDecBen.Text = "Monatsrente Berufsunfähigkeit:"
            Me.LblBUDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_BUDecBen
            '
            Me.lblResult_BUDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_BUDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_BUDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_BUDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_BUDecBen.Location = New System.Drawing.Point(176, 24)
            Me.lblResult_BUDecBen.Name = "lblResult_BUDecBen"
            Me.lblResult_BUDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_BUDecBen.TabIndex = 75
            '
            'lblResultCIDecBen
            '
            Me.lblResultCIDecBen.Location = New System.Drawing.Point(8, 75)
            Me.lblResultCIDecBen.Name = "lblResultCIDecBen"
            Me.lblResultCIDecBen.Size = New System.Drawing.Size(159, 29)
            Me.lblResultCIDecBen.TabIndex = 72
            Me.lblResultCIDecBen.Tag = ""
            Me.lblResultCIDecBen.Text = "Leistung bei bestimmten schweren Krankheiten:"
            Me.lblResultCIDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'LblCI_SumAssuredDecBen
            '
            Me.LblCI_SumAssuredDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.LblCI_SumAssuredDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.LblCI_SumAssuredDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.LblCI_SumAssuredDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.LblCI_SumAssuredDecBen.Location = New System.Drawing.Point(176, 79)
            Me.LblCI_SumAssuredDecBen.Name = "LblCI_SumAssuredDecBen"
            Me.LblCI_SumAssuredDecBen.Size = New System.Drawing.Size(118, 17)
            Me.LblCI_SumAssuredDecBen.TabIndex = 73
            '
            'lblResult_LCDecBen
            '
            Me.lblResult_LCDecBen.Location = New System.Drawing.Point(311, 18)
            Me.lblResult_LCDecBen.Name = "lblResult_LCDecBen"
            Me.lblResult_LCDecBen.Size = New System.Drawing.Size(162, 23)
            Me.lblResult_LCDecBen.TabIndex = 64
            Me.lblResult_LCDecBen.Tag = "6667"
            Me.lblResult_LCDecBen.Text = "Life Cover"
            Me.lblResult_LCDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultWOPDecBen
            '
            Me.lblResultWOPDecBen.Location = New System.Drawing.Point(11, 47)
            Me.lblResultWOPDecBen.Name = "lblResultWOPDecBen"
            Me.lblResultWOPDecBen.Size = New System.Drawing.Size(159, 23)
            Me.lblResultWOPDecBen.TabIndex = 65
            Me.lblResultWOPDecBen.Tag = ""
            Me.lblResultWOPDecBen.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
            Me.lblResultWOPDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_DBDecBen
            '
            Me.lblResult_DBDecBen.AutoEllipsis = True
            Me.lblResult_DBDecBen.Location = New System.Drawing.Point(311, 49)
            Me.lblResult_DBDecBen.Name = "lblResult_DBDecBen"
            Me.lblResult_DBDecBen.Size = New System.Drawing.Size(162, 26)
            Me.lblResult_DBDecBen.TabIndex = 66
            Me.lblResult_DBDecBen.Tag = ""
            Me.lblResult_DBDecBen.Text = "Leistung Erwerbsunfähigkeitsabsicherung:"
            Me.lblResult_DBDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultLCollateralDecBen
            '
            Me.lblResultLCollateralDecBen.Location = New System.Drawing.Point(311, 75)
            Me.lblResultLCollateralDecBen.Name = "lblResultLCollateralDecBen"
            Me.lblResultLCollateralDecBen.Size = New System.Drawing.Size(162, 23)
            Me.lblResultLCollateralDecBen.TabIndex = 67
            Me.lblResultLCollateralDecBen.Tag = "6669"
            Me.lblResultLCollateralDecBen.Text = "DB Term"
            Me.lblResultLCollateralDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_WOPDecBen
            '
            Me.lblResult_WOPDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_WOPDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_WOPDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_WOPDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_WOPDecBen.Location = New System.Drawing.Point(176, 51)
            Me.lblResult_WOPDecBen.Name = "lblResult_WOPDecBen"
            Me.lblResult_WOPDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_WOPDecBen.TabIndex = 71
            '
            'lblResult_DB_TermDecBen
            '
            Me.lblResult_DB_TermDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_DB_TermDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_DB_TermDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_DB_TermDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_DB_TermDecBen.Location = New System.Drawing.Point(480, 79)
            Me.lblResult_DB_TermDecBen.Name = "lblResult_DB_TermDecBen"
            Me.lblResult_DB_TermDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_DB_TermDecBen.TabIndex = 70
            '
            'lblResult_DB_SumAssuredDecBen
            '
            Me.lblResult_DB_SumAssuredDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_DB_SumAssuredDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_DB_SumAssuredDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_DB_SumAssuredDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_DB_SumAssuredDecBen.Location = New System.Drawing.Point(480, 53)
            Me.lblResult_DB_SumAssuredDecBen.Name = "lblResult_DB_SumAssuredDecBen"
            Me.lblResult_DB_SumAssuredDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_DB_SumAssuredDecBen.TabIndex = 69
            '
            'lblResult_LC_SumAssuredDecBen
            '
            Me.lblResult_LC_SumAssuredDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_LC_SumAssuredDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_LC_SumAssuredDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_LC_SumAssuredDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_LC_SumAssuredDecBen.Location = New System.Drawing.Point(480, 24)
            Me.lblResult_LC_SumAssuredDecBen.Name = "lblResult_LC_SumAssuredDecBen"
            Me.lblResult_LC_SumAssuredDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_LC_SumAssuredDecBen.TabIndex = 68
            '
            'lblMonthlyAnnDecBen
            '
            Me.lblMonthlyAnnDecBen.Location = New System.Drawing.Point(296, 63)
            Me.lblMonthlyAnnDecBen.Name = "lblMonthlyAnnDecBen"
            Me.lblMonthlyAnnDecBen.Size = New System.Drawing.Size(177, 17)
            Me.lblMonthlyAnnDecBen.TabIndex = 75
            Me.lblMonthlyAnnDecBen.Tag = "14013"
            Me.lblMonthlyAnnDecBen.Text = "Monthly Annuity"
            Me.lblMonthlyAnnDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblSngPremDecBen
            '
            Me.lblSngPremDecBen.Location = New System.Drawing.Point(9, 98)
            Me.lblSngPremDecBen.Name = "lblSngPremDecBen"
            Me.lblSngPremDecBen.Size = New System.Drawing.Size(161, 17)
            Me.lblSngPremDecBen.TabIndex = 76
            Me.lblSngPremDecBen.Tag = "6645"
            Me.lblSngPremDecBen.Text = "Single Premium"
            Me.lblSngPremDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblGuarMaturityDecBen
            '
            Me.lblGuarMaturityDecBen.Location = New System.Drawing.Point(8, 18)
            Me.lblGuarMaturityDecBen.Name = "lblGuarMaturityDecBen"
            Me.lblGuarMaturityDecBen.Size = New System.Drawing.Size(159, 33)
            Me.lblGuarMaturityDecBen.TabIndex = 123
            Me.lblGuarMaturityDecBen.Tag = "6630"
            Me.lblGuarMaturityDecBen.Text = "Guaranteed Maturity Value"
            Me.lblGuarMaturityDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblDynamicGesamtrenteDecBen
            '
            Me.lblDynamicGesamtrenteDecBen.Location = New System.Drawing.Point(296, 88)
            Me.lblDynamicGesamtrenteDecBen.Name = "lblDynamicGesamtrenteDecBen"
            Me.lblDynamicGesamtrenteDecBen.Size = New System.Drawing.Size(177, 17)
            Me.lblDynamicGesamtrenteDecBen.TabIndex = 149
            Me.lblDynamicGesamtrenteDecBen.Text = "Dynamische Rente:"
            Me.lblDynamicGesamtrenteDecBen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_GuarAnnuityIndexedDecBen
            '
            Me.lblResult_GuarAnnuityIndexedDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_GuarAnnuityIndexedDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_GuarAnnuityIndexedDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_GuarAnnuityIndexedDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_GuarAnnuityIndexedDecBen.Location = New System.Drawing.Point(480, 88)
            Me.lblResult_GuarAnnuityIndexedDecBen.Name = "lblResult_GuarAnnuityIndexedDecBen"
            Me.lblResult_GuarAnnuityIndexedDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_GuarAnnuityIndexedDecBen.TabIndex = 150
            '
            'LblResult_GuarFENTATIAFundDecBen
            '
            Me.LblResult_GuarFENTATIAFundDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.LblResult_GuarFENTATIAFundDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.LblResult_GuarFENTATIAFundDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.LblResult_GuarFENTATIAFundDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.LblResult_GuarFENTATIAFundDecBen.Location = New System.Drawing.Point(173, 26)
            Me.LblResult_GuarFENTATIAFundDecBen.Name = "LblResult_GuarFENTATIAFundDecBen"
            Me.LblResult_GuarFENTATIAFundDecBen.Size = New System.Drawing.Size(118, 17)
            Me.LblResult_GuarFENTATIAFundDecBen.TabIndex = 124
            '
            'lblMatValDecBen
            '
            Me.lblMatValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblMatValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblMatValDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblMatValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblMatValDecBen.Location = New System.Drawing.Point(480, 26)
            Me.lblMatValDecBen.Name = "lblMatValDecBen"
            Me.lblMatValDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblMatValDecBen.TabIndex = 80
            '
            'lblMonthlyAnnValDecBen
            '
            Me.lblMonthlyAnnValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblMonthlyAnnValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblMonthlyAnnValDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblMonthlyAnnValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblMonthlyAnnValDecBen.Location = New System.Drawing.Point(480, 61)
            Me.lblMonthlyAnnValDecBen.Name = "lblMonthlyAnnValDecBen"
            Me.lblMonthlyAnnValDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblMonthlyAnnValDecBen.TabIndex = 79
            '
            'lblPremValDecBen
            '
            Me.lblPremValDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblPremValDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblPremValDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblPremValDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblPremValDecBen.Location = New System.Drawing.Point(176, 61)
            Me.lblPremValDecBen.Name = "lblPremValDecBen"
            Me.lblPremValDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblPremValDecBen.TabIndex = 78
            '
            'lblSinglePremAmtDecBen
            '
            Me.lblSinglePremAmtDecBen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblSinglePremAmtDecBen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblSinglePremAmtDecBen.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblSinglePremAmtDecBen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblSinglePremAmtDecBen.Location = New System.Drawing.Point(176, 96)
            Me.lblSinglePremAmtDecBen.Name = "lblSinglePremAmtDecBen"
            Me.lblSinglePremAmtDecBen.Size = New System.Drawing.Size(118, 17)
            Me.lblSinglePremAmtDecBen.TabIndex = 77
            '
            'GrpCobe
            '
            Me.GrpCobe.Controls.Add(Me.lblCobeName)
            Me.GrpCobe.Controls.Add(Me.lblCobe)
            Me.GrpCobe.Location = New System.Drawing.Point(8, 548)
            Me.GrpCobe.Name = "GrpCobe"
            Me.GrpCobe.Size = New System.Drawing.Size(606, 46)
            Me.GrpCobe.TabIndex = 73
            Me.GrpCobe.TabStop = False
            Me.GrpCobe.Visible = False
            '
            'lblCobeName
            '
            Me.lblCobeName.AutoSize = True
            Me.lblCobeName.Location = New System.Drawing.Point(15, 19)
            Me.lblCobeName.Name = "lblCobeName"
            Me.lblCobeName.Size = New System.Drawing.Size(35, 13)
            Me.lblCobeName.TabIndex = 5
            Me.lblCobeName.Text = "Cobe:"
            '
            'lblCobe
            '
            Me.lblCobe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblCobe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblCobe.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblCobe.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblCobe.Location = New System.Drawing.Point(68, 18)
            Me.lblCobe.Name = "lblCobe"
            Me.lblCobe.Size = New System.Drawing.Size(226, 17)
            Me.lblCobe.TabIndex = 4
            '
            'fmeResultFundGrowth
            '
            Me.fmeResultFundGrowth.BackColor = System.Drawing.SystemColors.Control
            Me.fmeResultFundGrowth.Controls.Add(Me.lblMaturity)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblPremium)
            Me.fmeResultFundGrowth.Controls.Add(Me.fmeResultZusatzoptionen)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblMonthlyAnn)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblSngPrem)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblGuarMaturity)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblDynamicGesamtrente)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblResult_GuarAnnuityIndexed)
            Me.fmeResultFundGrowth.Controls.Add(Me.LblResult_GuarFENTATIAFund)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblMatVal)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblMonthlyAnnVal)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblPremVal)
            Me.fmeResultFundGrowth.Controls.Add(Me.lblSinglePremAmt)
            Me.fmeResultFundGrowth.ForeColor = System.Drawing.SystemColors.ControlText
            Me.fmeResultFundGrowth.Location = New System.Drawing.Point(8, 54)
            Me.fmeResultFundGrowth.Name = "fmeResultFundGrowth"
            Me.fmeResultFundGrowth.Padding = New System.Windows.Forms.Padding(0)
            Me.fmeResultFundGrowth.Size = New System.Drawing.Size(617, 242)
            Me.fmeResultFundGrowth.TabIndex = 72
            Me.fmeResultFundGrowth.TabStop = False
            Me.fmeResultFundGrowth.Tag = ""
            Me.fmeResultFundGrowth.Text = "Ergebnis"
            Me.fmeResultFundGrowth.Visible = False
            '
            'lblMaturity
            '
            Me.lblMaturity.Location = New System.Drawing.Point(312, 17)
            Me.lblMaturity.Name = "lblMaturity"
            Me.lblMaturity.Size = New System.Drawing.Size(161, 31)
            Me.lblMaturity.TabIndex = 73
            Me.lblMaturity.Tag = "6628"
            Me.lblMaturity.Text = "Maturity Value at 0%"
            Me.lblMaturity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblPremium
            '
            Me.lblPremium.Location = New System.Drawing.Point(8, 58)
            Me.lblPremium.Name = "lblPremium"
            Me.lblPremium.Size = New System.Drawing.Size(161, 17)
            Me.lblPremium.TabIndex = 74
            Me.lblPremium.Text = "??? Premium"
            Me.lblPremium.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'fmeResultZusatzoptionen
            '
            Me.fmeResultZusatzoptionen.BackColor = System.Drawing.SystemColors.Control
            Me.fmeResultZusatzoptionen.Controls.Add(Me.LblBU)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_BU)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResultCI)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.LblCI_SumAssured)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_LC)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResultWOP)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_DB)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResultLCollateral)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_WOP)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_DB_Term)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_DB_SumAssured)
            Me.fmeResultZusatzoptionen.Controls.Add(Me.lblResult_LC_SumAssured)
            Me.fmeResultZusatzoptionen.ForeColor = System.Drawing.SystemColors.ControlText
            Me.fmeResultZusatzoptionen.Location = New System.Drawing.Point(11, 122)
            Me.fmeResultZusatzoptionen.Name = "fmeResultZusatzoptionen"
            Me.fmeResultZusatzoptionen.Padding = New System.Windows.Forms.Padding(0)
            Me.fmeResultZusatzoptionen.Size = New System.Drawing.Size(598, 114)
            Me.fmeResultZusatzoptionen.TabIndex = 63
            Me.fmeResultZusatzoptionen.TabStop = False
            Me.fmeResultZusatzoptionen.Tag = "175"
            Me.fmeResultZusatzoptionen.Text = "Ergebnis - Zusatzoptionen"
            Me.fmeResultZusatzoptionen.Visible = False
            '
            'LblBU
            '
            Me.LblBU.Location = New System.Drawing.Point(9, 17)
            Me.LblBU.Name = "LblBU"
            Me.LblBU.Size = New System.Drawing.Size(149, 29)
            Me.LblBU.TabIndex = 74
            Me.LblBU.Tag = ""
            Me.LblBU.Text = "Monatsrente Berufsunfähigkeit:"
            Me.LblBU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_BU
            '
            Me.lblResult_BU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_BU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_BU.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_BU.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_BU.Location = New System.Drawing.Point(165, 23)
            Me.lblResult_BU.Name = "lblResult_BU"
            Me.lblResult_BU.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_BU.TabIndex = 75
            '
            'lblResultCI
            '
            Me.lblResultCI.Location = New System.Drawing.Point(9, 75)
            Me.lblResultCI.Name = "lblResultCI"
            Me.lblResultCI.Size = New System.Drawing.Size(149, 29)
            Me.lblResultCI.TabIndex = 72
            Me.lblResultCI.Tag = ""
            Me.lblResultCI.Text = "Leistung bei bestimmten schweren Krankheiten:"
            Me.lblResultCI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'LblCI_SumAssured
            '
            Me.LblCI_SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.LblCI_SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.LblCI_SumAssured.Cursor = System.Windows.Forms.Cursors.Default
            Me.LblCI_SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
            Me.LblCI_SumAssured.Location = New System.Drawing.Point(165, 81)
            Me.LblCI_SumAssured.Name = "LblCI_SumAssured"
            Me.LblCI_SumAssured.Size = New System.Drawing.Size(118, 17)
            Me.LblCI_SumAssured.TabIndex = 73
            '
            'lblResult_LC
            '
            Me.lblResult_LC.Location = New System.Drawing.Point(289, 20)
            Me.lblResult_LC.Name = "lblResult_LC"
            Me.lblResult_LC.Size = New System.Drawing.Size(173, 23)
            Me.lblResult_LC.TabIndex = 64
            Me.lblResult_LC.Tag = "6667"
            Me.lblResult_LC.Text = "Life Cover"
            Me.lblResult_LC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultWOP
            '
            Me.lblResultWOP.Location = New System.Drawing.Point(9, 47)
            Me.lblResultWOP.Name = "lblResultWOP"
            Me.lblResultWOP.Size = New System.Drawing.Size(149, 28)
            Me.lblResultWOP.TabIndex = 65
            Me.lblResultWOP.Tag = ""
            Me.lblResultWOP.Text = "Beitragsbefreiung bei Berufsunfähigkeit:"
            Me.lblResultWOP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_DB
            '
            Me.lblResult_DB.Location = New System.Drawing.Point(289, 48)
            Me.lblResult_DB.Name = "lblResult_DB"
            Me.lblResult_DB.Size = New System.Drawing.Size(173, 29)
            Me.lblResult_DB.TabIndex = 66
            Me.lblResult_DB.Tag = ""
            Me.lblResult_DB.Text = "Leistung Erwerbsunfähigkeitsabsicherung:"
            Me.lblResult_DB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultLCollateral
            '
            Me.lblResultLCollateral.Location = New System.Drawing.Point(289, 78)
            Me.lblResultLCollateral.Name = "lblResultLCollateral"
            Me.lblResultLCollateral.Size = New System.Drawing.Size(173, 23)
            Me.lblResultLCollateral.TabIndex = 67
            Me.lblResultLCollateral.Tag = "6669"
            Me.lblResultLCollateral.Text = "DB Term"
            Me.lblResultLCollateral.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_WOP
            '
            Me.lblResult_WOP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_WOP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_WOP.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_WOP.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_WOP.Location = New System.Drawing.Point(165, 52)
            Me.lblResult_WOP.Name = "lblResult_WOP"
            Me.lblResult_WOP.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_WOP.TabIndex = 71
            '
            'lblResult_DB_Term
            '
            Me.lblResult_DB_Term.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_DB_Term.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_DB_Term.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_DB_Term.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_DB_Term.Location = New System.Drawing.Point(469, 81)
            Me.lblResult_DB_Term.Name = "lblResult_DB_Term"
            Me.lblResult_DB_Term.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_DB_Term.TabIndex = 70
            '
            'lblResult_DB_SumAssured
            '
            Me.lblResult_DB_SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_DB_SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_DB_SumAssured.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_DB_SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_DB_SumAssured.Location = New System.Drawing.Point(469, 52)
            Me.lblResult_DB_SumAssured.Name = "lblResult_DB_SumAssured"
            Me.lblResult_DB_SumAssured.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_DB_SumAssured.TabIndex = 69
            '
            'lblResult_LC_SumAssured
            '
            Me.lblResult_LC_SumAssured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_LC_SumAssured.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_LC_SumAssured.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_LC_SumAssured.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_LC_SumAssured.Location = New System.Drawing.Point(469, 23)
            Me.lblResult_LC_SumAssured.Name = "lblResult_LC_SumAssured"
            Me.lblResult_LC_SumAssured.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_LC_SumAssured.TabIndex = 68
            '
            'lblMonthlyAnn
            '
            Me.lblMonthlyAnn.Location = New System.Drawing.Point(320, 58)
            Me.lblMonthlyAnn.Name = "lblMonthlyAnn"
            Me.lblMonthlyAnn.Size = New System.Drawing.Size(153, 17)
            Me.lblMonthlyAnn.TabIndex = 75
            Me.lblMonthlyAnn.Tag = "14013"
            Me.lblMonthlyAnn.Text = "Monthly Annuity"
            Me.lblMonthlyAnn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblSngPrem
            '
            Me.lblSngPrem.Location = New System.Drawing.Point(8, 88)
            Me.lblSngPrem.Name = "lblSngPrem"
            Me.lblSngPrem.Size = New System.Drawing.Size(161, 17)
            Me.lblSngPrem.TabIndex = 76
            Me.lblSngPrem.Tag = "6645"
            Me.lblSngPrem.Text = "Single Premium"
            Me.lblSngPrem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblGuarMaturity
            '
            Me.lblGuarMaturity.Location = New System.Drawing.Point(3, 14)
            Me.lblGuarMaturity.Name = "lblGuarMaturity"
            Me.lblGuarMaturity.Size = New System.Drawing.Size(163, 33)
            Me.lblGuarMaturity.TabIndex = 123
            Me.lblGuarMaturity.Tag = "6630"
            Me.lblGuarMaturity.Text = "Guaranteed Maturity Value"
            Me.lblGuarMaturity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblDynamicGesamtrente
            '
            Me.lblDynamicGesamtrente.Location = New System.Drawing.Point(312, 89)
            Me.lblDynamicGesamtrente.Name = "lblDynamicGesamtrente"
            Me.lblDynamicGesamtrente.Size = New System.Drawing.Size(161, 17)
            Me.lblDynamicGesamtrente.TabIndex = 149
            Me.lblDynamicGesamtrente.Text = "Dynamische Rente:"
            Me.lblDynamicGesamtrente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_GuarAnnuityIndexed
            '
            Me.lblResult_GuarAnnuityIndexed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_GuarAnnuityIndexed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_GuarAnnuityIndexed.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_GuarAnnuityIndexed.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_GuarAnnuityIndexed.Location = New System.Drawing.Point(480, 89)
            Me.lblResult_GuarAnnuityIndexed.Name = "lblResult_GuarAnnuityIndexed"
            Me.lblResult_GuarAnnuityIndexed.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_GuarAnnuityIndexed.TabIndex = 150
            '
            'LblResult_GuarFENTATIAFund
            '
            Me.LblResult_GuarFENTATIAFund.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.LblResult_GuarFENTATIAFund.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.LblResult_GuarFENTATIAFund.Cursor = System.Windows.Forms.Cursors.Default
            Me.LblResult_GuarFENTATIAFund.ForeColor = System.Drawing.SystemColors.ControlText
            Me.LblResult_GuarFENTATIAFund.Location = New System.Drawing.Point(176, 23)
            Me.LblResult_GuarFENTATIAFund.Name = "LblResult_GuarFENTATIAFund"
            Me.LblResult_GuarFENTATIAFund.Size = New System.Drawing.Size(118, 17)
            Me.LblResult_GuarFENTATIAFund.TabIndex = 124
            '
            'lblMatVal
            '
            Me.lblMatVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblMatVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblMatVal.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblMatVal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblMatVal.Location = New System.Drawing.Point(480, 23)
            Me.lblMatVal.Name = "lblMatVal"
            Me.lblMatVal.Size = New System.Drawing.Size(118, 17)
            Me.lblMatVal.TabIndex = 80
            '
            'lblMonthlyAnnVal
            '
            Me.lblMonthlyAnnVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblMonthlyAnnVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblMonthlyAnnVal.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblMonthlyAnnVal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblMonthlyAnnVal.Location = New System.Drawing.Point(480, 58)
            Me.lblMonthlyAnnVal.Name = "lblMonthlyAnnVal"
            Me.lblMonthlyAnnVal.Size = New System.Drawing.Size(118, 17)
            Me.lblMonthlyAnnVal.TabIndex = 79
            '
            'lblPremVal
            '
            Me.lblPremVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblPremVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblPremVal.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblPremVal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblPremVal.Location = New System.Drawing.Point(176, 58)
            Me.lblPremVal.Name = "lblPremVal"
            Me.lblPremVal.Size = New System.Drawing.Size(118, 17)
            Me.lblPremVal.TabIndex = 78
            '
            'lblSinglePremAmt
            '
            Me.lblSinglePremAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblSinglePremAmt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblSinglePremAmt.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblSinglePremAmt.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblSinglePremAmt.Location = New System.Drawing.Point(176, 89)
            Me.lblSinglePremAmt.Name = "lblSinglePremAmt"
            Me.lblSinglePremAmt.Size = New System.Drawing.Size(118, 17)
            Me.lblSinglePremAmt.TabIndex = 77
            '
            '_SSTab1_TabPage4
            '
            Me._SSTab1_TabPage4.Controls.Add(Me._fmeLoading_ResultFundGrowth_1)
            Me._SSTab1_TabPage4.Controls.Add(Me._fmeLoading_ResultFundGrowth_0)
            Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 22)
            Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
            Me._SSTab1_TabPage4.Size = New System.Drawing.Size(765, 696)
            Me._SSTab1_TabPage4.TabIndex = 4
            Me._SSTab1_TabPage4.Text = "AÄ - Optionen"
            '
            '_fmeLoading_ResultFundGrowth_1
            '
            Me._fmeLoading_ResultFundGrowth_1.BackColor = System.Drawing.SystemColors.Control
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblBU_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResult_BU_SA_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_4)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_4)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblCI_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResult_CI_SA_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_6)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_5)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._ctlLoadingLabel_7)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResultPaymentOnDeathOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResultBUOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResultDisabilityOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblResultDisabilityTermOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblGuarMaturityOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblDynamicGesamtrenteOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblDynamicGesamtrenteValOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblGaurMatValOffer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lbResult_DB_Term_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lbResult_DB_SA_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lblValue_WOP_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me.lbResult_LC_SA_Offer2)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_5)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_6)
            Me._fmeLoading_ResultFundGrowth_1.Controls.Add(Me._lblLoadingResult_7)
            Me._fmeLoading_ResultFundGrowth_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._fmeLoading_ResultFundGrowth_1.ForeColor = System.Drawing.SystemColors.ControlText
            Me._fmeLoading_ResultFundGrowth_1.Location = New System.Drawing.Point(8, 272)
            Me._fmeLoading_ResultFundGrowth_1.Name = "_fmeLoading_ResultFundGrowth_1"
            Me._fmeLoading_ResultFundGrowth_1.Padding = New System.Windows.Forms.Padding(0)
            Me._fmeLoading_ResultFundGrowth_1.Size = New System.Drawing.Size(609, 218)
            Me._fmeLoading_ResultFundGrowth_1.TabIndex = 114
            Me._fmeLoading_ResultFundGrowth_1.TabStop = False
            Me._fmeLoading_ResultFundGrowth_1.Text = "Option 2: Gleicher Beitrag, reduzierte Leistung"
            Me._fmeLoading_ResultFundGrowth_1.Visible = False
            '
            'lblBU_Offer2
            '
            Me.lblBU_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblBU_Offer2.Location = New System.Drawing.Point(22, 133)
            Me.lblBU_Offer2.Name = "lblBU_Offer2"
            Me.lblBU_Offer2.Size = New System.Drawing.Size(149, 29)
            Me.lblBU_Offer2.TabIndex = 159
            Me.lblBU_Offer2.Tag = ""
            Me.lblBU_Offer2.Text = "Monatsrente Berufsunfähigkeit:"
            Me.lblBU_Offer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_BU_SA_Offer2
            '
            Me.lblResult_BU_SA_Offer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_BU_SA_Offer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_BU_SA_Offer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_BU_SA_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResult_BU_SA_Offer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_BU_SA_Offer2.Location = New System.Drawing.Point(177, 137)
            Me.lblResult_BU_SA_Offer2.Name = "lblResult_BU_SA_Offer2"
            Me.lblResult_BU_SA_Offer2.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_BU_SA_Offer2.TabIndex = 160
            '
            '_lblLoadingResult_4
            '
            Me._lblLoadingResult_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me._lblLoadingResult_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me._lblLoadingResult_4.Cursor = System.Windows.Forms.Cursors.Default
            Me._lblLoadingResult_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._lblLoadingResult_4.ForeColor = System.Drawing.SystemColors.ControlText
            Me._lblLoadingResult_4.Location = New System.Drawing.Point(480, 28)
            Me._lblLoadingResult_4.Name = "_lblLoadingResult_4"
            Me._lblLoadingResult_4.Size = New System.Drawing.Size(118, 17)
            Me._lblLoadingResult_4.TabIndex = 122
            '
            '_ctlLoadingLabel_4
            '
            Me._ctlLoadingLabel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_4.Location = New System.Drawing.Point(328, 20)
            Me._ctlLoadingLabel_4.Name = "_ctlLoadingLabel_4"
            Me._ctlLoadingLabel_4.Size = New System.Drawing.Size(145, 27)
            Me._ctlLoadingLabel_4.TabIndex = 115
            Me._ctlLoadingLabel_4.Tag = "6628"
            Me._ctlLoadingLabel_4.Text = "Maturity Value at 0%"
            Me._ctlLoadingLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblCI_Offer2
            '
            Me.lblCI_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblCI_Offer2.Location = New System.Drawing.Point(25, 183)
            Me.lblCI_Offer2.Name = "lblCI_Offer2"
            Me.lblCI_Offer2.Size = New System.Drawing.Size(145, 29)
            Me.lblCI_Offer2.TabIndex = 157
            Me.lblCI_Offer2.Tag = ""
            Me.lblCI_Offer2.Text = "Leistung bei bestimmten schweren Krankheiten:"
            Me.lblCI_Offer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_CI_SA_Offer2
            '
            Me.lblResult_CI_SA_Offer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_CI_SA_Offer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_CI_SA_Offer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_CI_SA_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResult_CI_SA_Offer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_CI_SA_Offer2.Location = New System.Drawing.Point(177, 189)
            Me.lblResult_CI_SA_Offer2.Name = "lblResult_CI_SA_Offer2"
            Me.lblResult_CI_SA_Offer2.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_CI_SA_Offer2.TabIndex = 158
            '
            '_ctlLoadingLabel_6
            '
            Me._ctlLoadingLabel_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_6.Location = New System.Drawing.Point(8, 63)
            Me._ctlLoadingLabel_6.Name = "_ctlLoadingLabel_6"
            Me._ctlLoadingLabel_6.Size = New System.Drawing.Size(161, 17)
            Me._ctlLoadingLabel_6.TabIndex = 116
            Me._ctlLoadingLabel_6.Text = "??? Premium"
            Me._ctlLoadingLabel_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            '_ctlLoadingLabel_5
            '
            Me._ctlLoadingLabel_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_5.Location = New System.Drawing.Point(320, 64)
            Me._ctlLoadingLabel_5.Name = "_ctlLoadingLabel_5"
            Me._ctlLoadingLabel_5.Size = New System.Drawing.Size(153, 17)
            Me._ctlLoadingLabel_5.TabIndex = 117
            Me._ctlLoadingLabel_5.Tag = "14013"
            Me._ctlLoadingLabel_5.Text = "Monthly Annuity"
            Me._ctlLoadingLabel_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            '_ctlLoadingLabel_7
            '
            Me._ctlLoadingLabel_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_7.Location = New System.Drawing.Point(8, 98)
            Me._ctlLoadingLabel_7.Name = "_ctlLoadingLabel_7"
            Me._ctlLoadingLabel_7.Size = New System.Drawing.Size(161, 17)
            Me._ctlLoadingLabel_7.TabIndex = 118
            Me._ctlLoadingLabel_7.Tag = "6645"
            Me._ctlLoadingLabel_7.Text = "Single Premium"
            Me._ctlLoadingLabel_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultPaymentOnDeathOffer2
            '
            Me.lblResultPaymentOnDeathOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResultPaymentOnDeathOffer2.Location = New System.Drawing.Point(328, 130)
            Me.lblResultPaymentOnDeathOffer2.Name = "lblResultPaymentOnDeathOffer2"
            Me.lblResultPaymentOnDeathOffer2.Size = New System.Drawing.Size(145, 27)
            Me.lblResultPaymentOnDeathOffer2.TabIndex = 135
            Me.lblResultPaymentOnDeathOffer2.Tag = "6667"
            Me.lblResultPaymentOnDeathOffer2.Text = "Payment on Death"
            Me.lblResultPaymentOnDeathOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultBUOffer2
            '
            Me.lblResultBUOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResultBUOffer2.Location = New System.Drawing.Point(24, 163)
            Me.lblResultBUOffer2.Name = "lblResultBUOffer2"
            Me.lblResultBUOffer2.Size = New System.Drawing.Size(145, 17)
            Me.lblResultBUOffer2.TabIndex = 137
            Me.lblResultBUOffer2.Tag = "14055"
            Me.lblResultBUOffer2.Text = "BU"
            Me.lblResultBUOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultDisabilityOffer2
            '
            Me.lblResultDisabilityOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResultDisabilityOffer2.Location = New System.Drawing.Point(300, 157)
            Me.lblResultDisabilityOffer2.Name = "lblResultDisabilityOffer2"
            Me.lblResultDisabilityOffer2.Size = New System.Drawing.Size(173, 27)
            Me.lblResultDisabilityOffer2.TabIndex = 139
            Me.lblResultDisabilityOffer2.Tag = ""
            Me.lblResultDisabilityOffer2.Text = "Leistung Erwerbsunfähigkeitsabsicherung:"
            Me.lblResultDisabilityOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResultDisabilityTermOffer2
            '
            Me.lblResultDisabilityTermOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResultDisabilityTermOffer2.Location = New System.Drawing.Point(310, 189)
            Me.lblResultDisabilityTermOffer2.Name = "lblResultDisabilityTermOffer2"
            Me.lblResultDisabilityTermOffer2.Size = New System.Drawing.Size(163, 17)
            Me.lblResultDisabilityTermOffer2.TabIndex = 141
            Me.lblResultDisabilityTermOffer2.Tag = "6669"
            Me.lblResultDisabilityTermOffer2.Text = "Disability Term"
            Me.lblResultDisabilityTermOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblGuarMaturityOffer2
            '
            Me.lblGuarMaturityOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblGuarMaturityOffer2.Location = New System.Drawing.Point(16, 20)
            Me.lblGuarMaturityOffer2.Name = "lblGuarMaturityOffer2"
            Me.lblGuarMaturityOffer2.Size = New System.Drawing.Size(153, 33)
            Me.lblGuarMaturityOffer2.TabIndex = 143
            Me.lblGuarMaturityOffer2.Tag = "6630"
            Me.lblGuarMaturityOffer2.Text = "Guaranteed Maturity Value"
            Me.lblGuarMaturityOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblDynamicGesamtrenteOffer2
            '
            Me.lblDynamicGesamtrenteOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblDynamicGesamtrenteOffer2.Location = New System.Drawing.Point(328, 96)
            Me.lblDynamicGesamtrenteOffer2.Name = "lblDynamicGesamtrenteOffer2"
            Me.lblDynamicGesamtrenteOffer2.Size = New System.Drawing.Size(145, 17)
            Me.lblDynamicGesamtrenteOffer2.TabIndex = 153
            Me.lblDynamicGesamtrenteOffer2.Text = "Dynamische Rente"
            Me.lblDynamicGesamtrenteOffer2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblDynamicGesamtrenteValOffer2
            '
            Me.lblDynamicGesamtrenteValOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblDynamicGesamtrenteValOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblDynamicGesamtrenteValOffer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblDynamicGesamtrenteValOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblDynamicGesamtrenteValOffer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblDynamicGesamtrenteValOffer2.Location = New System.Drawing.Point(480, 96)
            Me.lblDynamicGesamtrenteValOffer2.Name = "lblDynamicGesamtrenteValOffer2"
            Me.lblDynamicGesamtrenteValOffer2.Size = New System.Drawing.Size(118, 17)
            Me.lblDynamicGesamtrenteValOffer2.TabIndex = 154
            '
            'lblGaurMatValOffer2
            '
            Me.lblGaurMatValOffer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblGaurMatValOffer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblGaurMatValOffer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblGaurMatValOffer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblGaurMatValOffer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblGaurMatValOffer2.Location = New System.Drawing.Point(176, 28)
            Me.lblGaurMatValOffer2.Name = "lblGaurMatValOffer2"
            Me.lblGaurMatValOffer2.Size = New System.Drawing.Size(118, 17)
            Me.lblGaurMatValOffer2.TabIndex = 144
            '
            'lbResult_DB_Term_Offer2
            '
            Me.lbResult_DB_Term_Offer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lbResult_DB_Term_Offer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbResult_DB_Term_Offer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lbResult_DB_Term_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbResult_DB_Term_Offer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lbResult_DB_Term_Offer2.Location = New System.Drawing.Point(480, 186)
            Me.lbResult_DB_Term_Offer2.Name = "lbResult_DB_Term_Offer2"
            Me.lbResult_DB_Term_Offer2.Size = New System.Drawing.Size(118, 17)
            Me.lbResult_DB_Term_Offer2.TabIndex = 142
            '
            'lbResult_DB_SA_Offer2
            '
            Me.lbResult_DB_SA_Offer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lbResult_DB_SA_Offer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbResult_DB_SA_Offer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lbResult_DB_SA_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbResult_DB_SA_Offer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lbResult_DB_SA_Offer2.Location = New System.Drawing.Point(480, 162)
            Me.lbResult_DB_SA_Offer2.Name = "lbResult_DB_SA_Offer2"
            Me.lbResult_DB_SA_Offer2.Size = New System.Drawing.Size(118, 17)
            Me.lbResult_DB_SA_Offer2.TabIndex = 140
            '
            'lblValue_WOP_Offer2
            '
            Me.lblValue_WOP_Offer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblValue_WOP_Offer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblValue_WOP_Offer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblValue_WOP_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblValue_WOP_Offer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblValue_WOP_Offer2.Location = New System.Drawing.Point(176, 160)
            Me.lblValue_WOP_Offer2.Name = "lblValue_WOP_Offer2"
            Me.lblValue_WOP_Offer2.Size = New System.Drawing.Size(118, 17)
            Me.lblValue_WOP_Offer2.TabIndex = 138
            '
            'lbResult_LC_SA_Offer2
            '
            Me.lbResult_LC_SA_Offer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lbResult_LC_SA_Offer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbResult_LC_SA_Offer2.Cursor = System.Windows.Forms.Cursors.Default
            Me.lbResult_LC_SA_Offer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbResult_LC_SA_Offer2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lbResult_LC_SA_Offer2.Location = New System.Drawing.Point(480, 135)
            Me.lbResult_LC_SA_Offer2.Name = "lbResult_LC_SA_Offer2"
            Me.lbResult_LC_SA_Offer2.Size = New System.Drawing.Size(118, 17)
            Me.lbResult_LC_SA_Offer2.TabIndex = 136
            '
            '_lblLoadingResult_5
            '
            Me._lblLoadingResult_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me._lblLoadingResult_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me._lblLoadingResult_5.Cursor = System.Windows.Forms.Cursors.Default
            Me._lblLoadingResult_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._lblLoadingResult_5.ForeColor = System.Drawing.SystemColors.ControlText
            Me._lblLoadingResult_5.Location = New System.Drawing.Point(480, 64)
            Me._lblLoadingResult_5.Name = "_lblLoadingResult_5"
            Me._lblLoadingResult_5.Size = New System.Drawing.Size(118, 17)
            Me._lblLoadingResult_5.TabIndex = 121
            '
            '_lblLoadingResult_6
            '
            Me._lblLoadingResult_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me._lblLoadingResult_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me._lblLoadingResult_6.Cursor = System.Windows.Forms.Cursors.Default
            Me._lblLoadingResult_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._lblLoadingResult_6.ForeColor = System.Drawing.SystemColors.ControlText
            Me._lblLoadingResult_6.Location = New System.Drawing.Point(176, 61)
            Me._lblLoadingResult_6.Name = "_lblLoadingResult_6"
            Me._lblLoadingResult_6.Size = New System.Drawing.Size(118, 17)
            Me._lblLoadingResult_6.TabIndex = 120
            '
            '_lblLoadingResult_7
            '
            Me._lblLoadingResult_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me._lblLoadingResult_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me._lblLoadingResult_7.Cursor = System.Windows.Forms.Cursors.Default
            Me._lblLoadingResult_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._lblLoadingResult_7.ForeColor = System.Drawing.SystemColors.ControlText
            Me._lblLoadingResult_7.Location = New System.Drawing.Point(176, 96)
            Me._lblLoadingResult_7.Name = "_lblLoadingResult_7"
            Me._lblLoadingResult_7.Size = New System.Drawing.Size(118, 17)
            Me._lblLoadingResult_7.TabIndex = 119
            '
            '_fmeLoading_ResultFundGrowth_0
            '
            Me._fmeLoading_ResultFundGrowth_0.BackColor = System.Drawing.SystemColors.Control
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblBU_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResult_BU_SA_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblCI_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResult_CI_SA_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_0)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_2)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._ctlLoadingLabel_3)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultPaymentOnDeathOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultBUOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultDisabilityOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblResultDisabilityTermOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblGuarMaturityOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblDynamicGesamtrenteOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblDynamicGesamtrenteValOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblGaurMatValOffer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lbResult_DB_Term_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lbResult_DB_SA_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lblValue_WOP_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me.lbResult_LC_SA_Offer1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_3)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_2)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_1)
            Me._fmeLoading_ResultFundGrowth_0.Controls.Add(Me._lblLoadingResult_0)
            Me._fmeLoading_ResultFundGrowth_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._fmeLoading_ResultFundGrowth_0.ForeColor = System.Drawing.SystemColors.ControlText
            Me._fmeLoading_ResultFundGrowth_0.Location = New System.Drawing.Point(8, 40)
            Me._fmeLoading_ResultFundGrowth_0.Name = "_fmeLoading_ResultFundGrowth_0"
            Me._fmeLoading_ResultFundGrowth_0.Padding = New System.Windows.Forms.Padding(0)
            Me._fmeLoading_ResultFundGrowth_0.Size = New System.Drawing.Size(609, 226)
            Me._fmeLoading_ResultFundGrowth_0.TabIndex = 95
            Me._fmeLoading_ResultFundGrowth_0.TabStop = False
            Me._fmeLoading_ResultFundGrowth_0.Text = "Option 1: Erhöhter Beitrag, gleiche Leistung"
            '
            'lblBU_Offer1
            '
            Me.lblBU_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblBU_Offer1.Location = New System.Drawing.Point(21, 130)
            Me.lblBU_Offer1.Name = "lblBU_Offer1"
            Me.lblBU_Offer1.Size = New System.Drawing.Size(149, 29)
            Me.lblBU_Offer1.TabIndex = 155
            Me.lblBU_Offer1.Tag = ""
            Me.lblBU_Offer1.Text = "Monatsrente Berufsunfähigkeit:"
            Me.lblBU_Offer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_BU_SA_Offer1
            '
            Me.lblResult_BU_SA_Offer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_BU_SA_Offer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_BU_SA_Offer1.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_BU_SA_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResult_BU_SA_Offer1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_BU_SA_Offer1.Location = New System.Drawing.Point(176, 134)
            Me.lblResult_BU_SA_Offer1.Name = "lblResult_BU_SA_Offer1"
            Me.lblResult_BU_SA_Offer1.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_BU_SA_Offer1.TabIndex = 156
            '
            'lblCI_Offer1
            '
            Me.lblCI_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblCI_Offer1.Location = New System.Drawing.Point(24, 186)
            Me.lblCI_Offer1.Name = "lblCI_Offer1"
            Me.lblCI_Offer1.Size = New System.Drawing.Size(145, 29)
            Me.lblCI_Offer1.TabIndex = 153
            Me.lblCI_Offer1.Tag = ""
            Me.lblCI_Offer1.Text = "Leistung bei bestimmten schweren Krankheiten:"
            Me.lblCI_Offer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblResult_CI_SA_Offer1
            '
            Me.lblResult_CI_SA_Offer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lblResult_CI_SA_Offer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblResult_CI_SA_Offer1.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblResult_CI_SA_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblResult_CI_SA_Offer1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblResult_CI_SA_Offer1.Location = New System.Drawing.Point(176, 192)
            Me.lblResult_CI_SA_Offer1.Name = "lblResult_CI_SA_Offer1"
            Me.lblResult_CI_SA_Offer1.Size = New System.Drawing.Size(118, 17)
            Me.lblResult_CI_SA_Offer1.TabIndex = 154
            '
            '_ctlLoadingLabel_0
            '
            Me._ctlLoadingLabel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_0.Location = New System.Drawing.Point(328, 28)
            Me._ctlLoadingLabel_0.Name = "_ctlLoadingLabel_0"
            Me._ctlLoadingLabel_0.Size = New System.Drawing.Size(145, 27)
            Me._ctlLoadingLabel_0.TabIndex = 96
            Me._ctlLoadingLabel_0.Tag = "6628"
            Me._ctlLoadingLabel_0.Text = "Maturity Value at 0%"
            Me._ctlLoadingLabel_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            '_ctlLoadingLabel_2
            '
            Me._ctlLoadingLabel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_2.Location = New System.Drawing.Point(8, 60)
            Me._ctlLoadingLabel_2.Name = "_ctlLoadingLabel_2"
            Me._ctlLoadingLabel_2.Size = New System.Drawing.Size(161, 17)
            Me._ctlLoadingLabel_2.TabIndex = 97
            Me._ctlLoadingLabel_2.Text = "??? Premium"
            Me._ctlLoadingLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            '_ctlLoadingLabel_1
            '
            Me._ctlLoadingLabel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_1.Location = New System.Drawing.Point(320, 60)
            Me._ctlLoadingLabel_1.Name = "_ctlLoadingLabel_1"
            Me._ctlLoadingLabel_1.Size = New System.Drawing.Size(153, 17)
            Me._ctlLoadingLabel_1.TabIndex = 98
            Me._ctlLoadingLabel_1.Tag = "14013"
            Me._ctlLoadingLabel_1.Text = "Monthly Annuity"
            Me._ctlLoadingLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            '_ctlLoadingLabel_3
            '
            Me._ctlLoadingLabel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me._ctlLoadingLabel_3.Location = New System.Drawing.Point(24, 95)
            Me._ctlLoadingLabel_3.Name = "_ctlLoadingLabel_3"
            Me._ctlLoadingLabel_3.Size = New System.Drawing.Size(145, 17)
            Me._ctlLoadingLabel_3.TabIndex = 99

        End Sub

#End Region

    End Class

End Namespace
