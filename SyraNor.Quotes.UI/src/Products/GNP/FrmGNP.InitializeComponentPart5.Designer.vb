Namespace Products.GNP
Partial Class FrmGNP
    Inherits SyraNor.Quotes.UI.BaseClasses.QuoteForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGNP))
        Me._ctlLoadingLabel_3.Tag = "6645"
        Me._ctlLoadingLabel_3.Text = "Single Premium"
        Me._ctlLoadingLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultPaymentOnDeathOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultPaymentOnDeathOffer1.Location = New System.Drawing.Point(329, 129)
        Me.lblResultPaymentOnDeathOffer1.Name = "lblResultPaymentOnDeathOffer1"
        Me.lblResultPaymentOnDeathOffer1.Size = New System.Drawing.Size(145, 27)
        Me.lblResultPaymentOnDeathOffer1.TabIndex = 125
        Me.lblResultPaymentOnDeathOffer1.Tag = "6667"
        Me.lblResultPaymentOnDeathOffer1.Text = "Payment on Death"
        Me.lblResultPaymentOnDeathOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultBUOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultBUOffer1.Location = New System.Drawing.Point(24, 159)
        Me.lblResultBUOffer1.Name = "lblResultBUOffer1"
        Me.lblResultBUOffer1.Size = New System.Drawing.Size(145, 17)
        Me.lblResultBUOffer1.TabIndex = 127
        Me.lblResultBUOffer1.Tag = "14055"
        Me.lblResultBUOffer1.Text = "BU"
        Me.lblResultBUOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultDisabilityOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultDisabilityOffer1.Location = New System.Drawing.Point(300, 154)
        Me.lblResultDisabilityOffer1.Name = "lblResultDisabilityOffer1"
        Me.lblResultDisabilityOffer1.Size = New System.Drawing.Size(173, 27)
        Me.lblResultDisabilityOffer1.TabIndex = 129
        Me.lblResultDisabilityOffer1.Tag = ""
        Me.lblResultDisabilityOffer1.Text = "Leistung Erwerbsunfähigkeitsabsicherung:"
        Me.lblResultDisabilityOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResultDisabilityTermOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultDisabilityTermOffer1.Location = New System.Drawing.Point(310, 192)
        Me.lblResultDisabilityTermOffer1.Name = "lblResultDisabilityTermOffer1"
        Me.lblResultDisabilityTermOffer1.Size = New System.Drawing.Size(163, 17)
        Me.lblResultDisabilityTermOffer1.TabIndex = 131
        Me.lblResultDisabilityTermOffer1.Tag = "6669"
        Me.lblResultDisabilityTermOffer1.Text = "Disability Term"
        Me.lblResultDisabilityTermOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGuarMaturityOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuarMaturityOffer1.Location = New System.Drawing.Point(16, 25)
        Me.lblGuarMaturityOffer1.Name = "lblGuarMaturityOffer1"
        Me.lblGuarMaturityOffer1.Size = New System.Drawing.Size(153, 33)
        Me.lblGuarMaturityOffer1.TabIndex = 133
        Me.lblGuarMaturityOffer1.Tag = "6630"
        Me.lblGuarMaturityOffer1.Text = "Guaranteed Maturity Value"
        Me.lblGuarMaturityOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDynamicGesamtrenteOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDynamicGesamtrenteOffer1.Location = New System.Drawing.Point(328, 95)
        Me.lblDynamicGesamtrenteOffer1.Name = "lblDynamicGesamtrenteOffer1"
        Me.lblDynamicGesamtrenteOffer1.Size = New System.Drawing.Size(145, 17)
        Me.lblDynamicGesamtrenteOffer1.TabIndex = 151
        Me.lblDynamicGesamtrenteOffer1.Text = "Dynamische Rente:"
        Me.lblDynamicGesamtrenteOffer1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDynamicGesamtrenteValOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDynamicGesamtrenteValOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDynamicGesamtrenteValOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDynamicGesamtrenteValOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDynamicGesamtrenteValOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDynamicGesamtrenteValOffer1.Location = New System.Drawing.Point(480, 95)
        Me.lblDynamicGesamtrenteValOffer1.Name = "lblDynamicGesamtrenteValOffer1"
        Me.lblDynamicGesamtrenteValOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblDynamicGesamtrenteValOffer1.TabIndex = 152
        Me.lblGaurMatValOffer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGaurMatValOffer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGaurMatValOffer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGaurMatValOffer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGaurMatValOffer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGaurMatValOffer1.Location = New System.Drawing.Point(176, 32)
        Me.lblGaurMatValOffer1.Name = "lblGaurMatValOffer1"
        Me.lblGaurMatValOffer1.Size = New System.Drawing.Size(118, 17)
        Me.lblGaurMatValOffer1.TabIndex = 134
        Me.lbResult_DB_Term_Offer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbResult_DB_Term_Offer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbResult_DB_Term_Offer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbResult_DB_Term_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbResult_DB_Term_Offer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbResult_DB_Term_Offer1.Location = New System.Drawing.Point(480, 193)
        Me.lbResult_DB_Term_Offer1.Name = "lbResult_DB_Term_Offer1"
        Me.lbResult_DB_Term_Offer1.Size = New System.Drawing.Size(118, 17)
        Me.lbResult_DB_Term_Offer1.TabIndex = 132
        Me.lbResult_DB_SA_Offer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbResult_DB_SA_Offer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbResult_DB_SA_Offer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbResult_DB_SA_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbResult_DB_SA_Offer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbResult_DB_SA_Offer1.Location = New System.Drawing.Point(480, 160)
        Me.lbResult_DB_SA_Offer1.Name = "lbResult_DB_SA_Offer1"
        Me.lbResult_DB_SA_Offer1.Size = New System.Drawing.Size(118, 17)
        Me.lbResult_DB_SA_Offer1.TabIndex = 130
        Me.lblValue_WOP_Offer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValue_WOP_Offer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValue_WOP_Offer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue_WOP_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue_WOP_Offer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue_WOP_Offer1.Location = New System.Drawing.Point(176, 160)
        Me.lblValue_WOP_Offer1.Name = "lblValue_WOP_Offer1"
        Me.lblValue_WOP_Offer1.Size = New System.Drawing.Size(118, 17)
        Me.lblValue_WOP_Offer1.TabIndex = 128
        Me.lbResult_LC_SA_Offer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbResult_LC_SA_Offer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbResult_LC_SA_Offer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbResult_LC_SA_Offer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbResult_LC_SA_Offer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbResult_LC_SA_Offer1.Location = New System.Drawing.Point(480, 135)
        Me.lbResult_LC_SA_Offer1.Name = "lbResult_LC_SA_Offer1"
        Me.lbResult_LC_SA_Offer1.Size = New System.Drawing.Size(118, 17)
        Me.lbResult_LC_SA_Offer1.TabIndex = 126
        Me._lblLoadingResult_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_3.Location = New System.Drawing.Point(176, 96)
        Me._lblLoadingResult_3.Name = "_lblLoadingResult_3"
        Me._lblLoadingResult_3.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_3.TabIndex = 103
        Me._lblLoadingResult_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_2.Location = New System.Drawing.Point(176, 61)
        Me._lblLoadingResult_2.Name = "_lblLoadingResult_2"
        Me._lblLoadingResult_2.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_2.TabIndex = 102
        Me._lblLoadingResult_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_1.Location = New System.Drawing.Point(480, 60)
        Me._lblLoadingResult_1.Name = "_lblLoadingResult_1"
        Me._lblLoadingResult_1.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_1.TabIndex = 101
        Me._lblLoadingResult_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLoadingResult_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLoadingResult_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLoadingResult_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLoadingResult_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLoadingResult_0.Location = New System.Drawing.Point(480, 32)
        Me._lblLoadingResult_0.Name = "_lblLoadingResult_0"
        Me._lblLoadingResult_0.Size = New System.Drawing.Size(118, 17)
        Me._lblLoadingResult_0.TabIndex = 100
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(882, 751)
        Me.ControlBox = False
        Me.Controls.Add(Me.SSTab1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 30)
        Me.Name = "FrmGNP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "6000"
        Me.Text = "GENERATION Privat Plus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.fmeProductDetails.ResumeLayout(False)
        Me.fmeProductDetails.PerformLayout()
        Me.fmeQuoteOptions.ResumeLayout(False)
        Me.fmePersonalDetails.ResumeLayout(False)
        Me.fmePersonalDetails.PerformLayout()
        Me.fmeCommonData.ResumeLayout(False)
        Me.fmeCommonData.PerformLayout()
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me.grpSingleFunds.ResumeLayout(False)
        Me.grpSingleFunds.PerformLayout()
        Me.plXSKN1.ResumeLayout(False)
        Me.plXSKN7.ResumeLayout(False)
        Me.plXSKN3.ResumeLayout(False)
        Me.plXSK10.ResumeLayout(False)
        Me.plXSK10.PerformLayout()
        Me.plXSKN8.ResumeLayout(False)
        Me.plXSKN8.PerformLayout()
        Me.plSF_FENTATIA.ResumeLayout(False)
        Me.plSF_FENTATIA.PerformLayout()
        Me.plXSEIP.ResumeLayout(False)
        Me.plXSEIP.PerformLayout()
        Me.plXSGRN.ResumeLayout(False)
        Me.plXSGRN.PerformLayout()
        Me.plXSETH.ResumeLayout(False)
        Me.plXSETH.PerformLayout()
        Me.plXSKN4.ResumeLayout(False)
        Me.plXSKN4.PerformLayout()
        Me.plXSDIV.ResumeLayout(False)
        Me.plXSDIV.PerformLayout()
        Me.plXMLEM.ResumeLayout(False)
        Me.plXMLEM.PerformLayout()
        Me.plXSEIE.ResumeLayout(False)
        Me.plXSEIE.PerformLayout()
        Me.plXINAE.ResumeLayout(False)
        Me.plXINAE.PerformLayout()
        Me.plXTNUS.ResumeLayout(False)
        Me.plXTNUS.PerformLayout()
        Me.plXSSIT.ResumeLayout(False)
        Me.plXSSIT.PerformLayout()
        Me.plXFDEE.ResumeLayout(False)
        Me.plXFDEE.PerformLayout()
        Me.plXSEDE.ResumeLayout(False)
        Me.plXSEDE.PerformLayout()
        Me.plXSDIT.ResumeLayout(False)
        Me.plXSDIT.PerformLayout()
        Me.plXSEIT.ResumeLayout(False)
        Me.plXSEIT.PerformLayout()
        Me.plXSKN5.ResumeLayout(False)
        Me.plXSKN5.PerformLayout()
        Me.plXUPPB.ResumeLayout(False)
        Me.plXUPPB.PerformLayout()
        Me.plXFTPI.ResumeLayout(False)
        Me.plXFTPI.PerformLayout()
        Me.plXSEAM.ResumeLayout(False)
        Me.plXSEAM.PerformLayout()
        Me.plXSEBM.ResumeLayout(False)
        Me.plXSEBM.PerformLayout()
        Me.plXSECM.ResumeLayout(False)
        Me.plXSECM.PerformLayout()
        Me.plXJPRD.ResumeLayout(False)
        Me.plXJPRD.PerformLayout()
        Me.plXAERA.ResumeLayout(False)
        Me.plXAERA.PerformLayout()
        Me.plXSEDB.ResumeLayout(False)
        Me.plXSEDB.PerformLayout()
        Me.plXSEDD.ResumeLayout(False)
        Me.plXSEDD.PerformLayout()
        Me.grpAPM.ResumeLayout(False)
        Me.grpAPM.PerformLayout()
        Me.grpSingleFundstatus.ResumeLayout(False)
        Me.grpSingleFundstatus.PerformLayout()
        Me.grpGrowthRates.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.fmeOccupation.ResumeLayout(False)
        Me.fmeOccupation.PerformLayout()
        Me.fmeCalculationDetails.ResumeLayout(False)
        Me.fmeCalculationDetails.PerformLayout()
        Me.grpWOP.ResumeLayout(False)
        Me.grpWOP.PerformLayout()
        Me.fmeBenefits.ResumeLayout(False)
        Me.fmeBenefits.PerformLayout()
        Me.fmeAnnuityAmount.ResumeLayout(False)
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.fmeRatings.ResumeLayout(False)
        Me.fmeRatings.PerformLayout()
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage3.PerformLayout()
        Me.GrpDecreasedBenefit.ResumeLayout(False)
        Me.fmeResultZusatzoptionenDecr.ResumeLayout(False)
        Me.GrpCobe.ResumeLayout(False)
        Me.GrpCobe.PerformLayout()
        Me.fmeResultFundGrowth.ResumeLayout(False)
        Me.fmeResultZusatzoptionen.ResumeLayout(False)
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._fmeLoading_ResultFundGrowth_1.ResumeLayout(False)
        Me._fmeLoading_ResultFundGrowth_0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
