#region Using-Direktiven

using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using System;
using NumericUpDown = System.Windows.Forms.NumericUpDown;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Layout;

#endregion


namespace Common_UI.Einstellungen.Renditen
{
    public partial class RenditenVersorgungswege
    {
        #region Component Designer generated code

        #region Initialisierung
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponentPart5()
        {
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance151 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance160 = new Infragistics.Win.Appearance();
            // 
            // lblLVProduktVariante2
            // 
            lblLVProduktVariante2.Name = "lblLVProduktVariante2";
            lblLVProduktVariante2.Size = new System.Drawing.Size(191, 22);
            lblLVProduktVariante2.TabIndex = 33;
            lblLVProduktVariante2.Text = "Variante2";
            // 
            // neRenditeLVProduktvariante2
            // 
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neRenditeLVProduktvariante2.Appearance = appearance33;
            neRenditeLVProduktvariante2.AutoSize = false;
            neRenditeLVProduktvariante2.DataFilter = percentageDataFilter1;
            neRenditeLVProduktvariante2.Location = new System.Drawing.Point(211, 0);
            neRenditeLVProduktvariante2.MaskInput = "nnn.nn\\%";
            neRenditeLVProduktvariante2.Name = "neRenditeLVProduktvariante2";
            neRenditeLVProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            neRenditeLVProduktvariante2.PromptChar = ' ';
            neRenditeLVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            neRenditeLVProduktvariante2.TabIndex = 5;
            neRenditeLVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PostFirstCharacter;
            neRenditeLVProduktvariante2.Validated += new System.EventHandler(neRenditeLVProduktvariante2_Validated);
            // 
            // neVerwaltungskostenLVProduktvariante2
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neVerwaltungskostenLVProduktvariante2.Appearance = appearance13;
            neVerwaltungskostenLVProduktvariante2.AutoSize = false;
            neVerwaltungskostenLVProduktvariante2.DataFilter = percentageDataFilter2;
            neVerwaltungskostenLVProduktvariante2.Location = new System.Drawing.Point(330, 0);
            neVerwaltungskostenLVProduktvariante2.MaskInput = "nnn.nn\\%";
            neVerwaltungskostenLVProduktvariante2.MaxValue = (object)30;
            neVerwaltungskostenLVProduktvariante2.Name = "neVerwaltungskostenLVProduktvariante2";
            neVerwaltungskostenLVProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            neVerwaltungskostenLVProduktvariante2.PromptChar = ' ';
            neVerwaltungskostenLVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            neVerwaltungskostenLVProduktvariante2.TabIndex = 6;
            neVerwaltungskostenLVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PostFirstCharacter;
            neVerwaltungskostenLVProduktvariante2.Validated += new System.EventHandler(neVerwaltungskostenLVProduktvariante2_Validated);
            // 
            // neAbschlusskostenLVProduktvariante2
            // 
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neAbschlusskostenLVProduktvariante2.Appearance = appearance34;
            neAbschlusskostenLVProduktvariante2.AutoSize = false;
            neAbschlusskostenLVProduktvariante2.DataFilter = percentageDataFilter3;
            neAbschlusskostenLVProduktvariante2.Location = new System.Drawing.Point(518, 0);
            neAbschlusskostenLVProduktvariante2.MaskInput = "nnn.nn\\%";
            neAbschlusskostenLVProduktvariante2.MaxValue = (object)15;
            neAbschlusskostenLVProduktvariante2.Name = "neAbschlusskostenLVProduktvariante2";
            neAbschlusskostenLVProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            neAbschlusskostenLVProduktvariante2.PromptChar = ' ';
            neAbschlusskostenLVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            neAbschlusskostenLVProduktvariante2.TabIndex = 7;
            neAbschlusskostenLVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PostFirstCharacter;
            neAbschlusskostenLVProduktvariante2.Validated += new System.EventHandler(neAbschlusskostenLVProduktvariante2_Validated);
            // 
            // neVerteilungLVProduktvariante2
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            neVerteilungLVProduktvariante2.Appearance = appearance14;
            neVerteilungLVProduktvariante2.AutoSize = false;
            neVerteilungLVProduktvariante2.Location = new System.Drawing.Point(733, 0);
            neVerteilungLVProduktvariante2.Name = "neVerteilungLVProduktvariante2";
            neVerteilungLVProduktvariante2.PromptChar = ' ';
            neVerteilungLVProduktvariante2.Size = new System.Drawing.Size(80, 22);
            neVerteilungLVProduktvariante2.TabIndex = 8;
            neVerteilungLVProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.PostFirstCharacter;
            neVerteilungLVProduktvariante2.Validated += new System.EventHandler(neVerteilungLVProduktvariante2_Validated);
            // 
            // lblVerwaltungLVP2
            // 
            lblVerwaltungLVP2.Location = new System.Drawing.Point(413, 0);
            lblVerwaltungLVP2.Name = "lblVerwaltungLVP2";
            lblVerwaltungLVP2.Size = new System.Drawing.Size(76, 22);
            lblVerwaltungLVP2.TabIndex = 61;
            lblVerwaltungLVP2.Text = "vom Beitrag";
            // 
            // lblAbschlussLVP2
            // 
            lblAbschlussLVP2.Location = new System.Drawing.Point(604, 0);
            lblAbschlussLVP2.Name = "lblAbschlussLVP2";
            lblAbschlussLVP2.Size = new System.Drawing.Size(120, 22);
            lblAbschlussLVP2.TabIndex = 67;
            lblAbschlussLVP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungLVP2
            // 
            lblVerteilungLVP2.Location = new System.Drawing.Point(819, 0);
            lblVerteilungLVP2.Name = "lblVerteilungLVP2";
            lblVerteilungLVP2.Size = new System.Drawing.Size(40, 22);
            lblVerteilungLVP2.TabIndex = 73;
            lblVerteilungLVP2.Text = "Jahre";
            // 
            // lblVerteilungUeberschrift
            // 
            lblVerteilungUeberschrift.Location = new System.Drawing.Point(741, 17);
            lblVerteilungUeberschrift.Name = "lblVerteilungUeberschrift";
            lblVerteilungUeberschrift.Size = new System.Drawing.Size(156, 35);
            lblVerteilungUeberschrift.TabIndex = 38;
            lblVerteilungUeberschrift.Text = "Verteilung der Abschluss- und Vertriebskosten über";
            // 
            // lblAbschlusskostenUeberschrift
            // 
            lblAbschlusskostenUeberschrift.Location = new System.Drawing.Point(526, 17);
            lblAbschlusskostenUeberschrift.Name = "lblAbschlusskostenUeberschrift";
            lblAbschlusskostenUeberschrift.Size = new System.Drawing.Size(209, 35);
            lblAbschlusskostenUeberschrift.TabIndex = 37;
            lblAbschlusskostenUeberschrift.Text = "Abschluss- und Vertriebskosten der Versicherung";
            // 
            // lblVerwaltungskostenUeberschrift
            // 
            lblVerwaltungskostenUeberschrift.Location = new System.Drawing.Point(338, 17);
            lblVerwaltungskostenUeberschrift.Name = "lblVerwaltungskostenUeberschrift";
            lblVerwaltungskostenUeberschrift.Size = new System.Drawing.Size(187, 35);
            lblVerwaltungskostenUeberschrift.TabIndex = 36;
            lblVerwaltungskostenUeberschrift.Text = "Verwaltungskosten der Versicherung (in % vom Beitrag)";
            // 
            // lblRenditeUeberschrift
            // 
            lblRenditeUeberschrift.Location = new System.Drawing.Point(217, 17);
            lblRenditeUeberschrift.Name = "lblRenditeUeberschrift";
            lblRenditeUeberschrift.Size = new System.Drawing.Size(120, 35);
            lblRenditeUeberschrift.TabIndex = 35;
            lblRenditeUeberschrift.Text = "Rendite p.a. nach Kapitalanlagekosten";
            // 
            // ultraFlowLayoutManager1
            // 
            ultraFlowLayoutManager1.ContainerControl = flpAnsparphase.ClientArea;
            ultraFlowLayoutManager1.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager1.HorizontalGap = 0;
            ultraFlowLayoutManager1.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager1.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager1.VerticalGap = 3;
            ultraFlowLayoutManager1.WrapItems = false;
            // 
            // ultraFlowLayoutManager2
            // 
            ultraFlowLayoutManager2.ContainerControl = flpBasisrente.ClientArea;
            ultraFlowLayoutManager2.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager2.HorizontalGap = 0;
            ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager2.VerticalGap = 4;
            ultraFlowLayoutManager2.WrapItems = false;
            // 
            // ultraFlowLayoutManager3
            // 
            ultraFlowLayoutManager3.ContainerControl = flpBasisrenteProduktvarianten.ClientArea;
            ultraFlowLayoutManager3.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager3.HorizontalGap = 0;
            ultraFlowLayoutManager3.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager3.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager3.VerticalGap = 4;
            ultraFlowLayoutManager3.WrapItems = false;
            // 
            // ultraFlowLayoutManager4
            // 
            ultraFlowLayoutManager4.ContainerControl = flpRiester.ClientArea;
            ultraFlowLayoutManager4.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager4.HorizontalGap = 0;
            ultraFlowLayoutManager4.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager4.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager4.VerticalGap = 4;
            ultraFlowLayoutManager4.WrapItems = false;
            // 
            // ultraFlowLayoutManager5
            // 
            ultraFlowLayoutManager5.ContainerControl = flpRiesterProduktvarianten.ClientArea;
            ultraFlowLayoutManager5.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager5.HorizontalGap = 0;
            ultraFlowLayoutManager5.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager5.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager5.VerticalGap = 4;
            ultraFlowLayoutManager5.WrapItems = false;
            // 
            // ultraFlowLayoutManager6
            // 
            ultraFlowLayoutManager6.ContainerControl = flpPrivateRente.ClientArea;
            ultraFlowLayoutManager6.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager6.HorizontalGap = 0;
            ultraFlowLayoutManager6.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager6.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager6.VerticalGap = 4;
            ultraFlowLayoutManager6.WrapItems = false;
            // 
            // ultraFlowLayoutManager7
            // 
            ultraFlowLayoutManager7.ContainerControl = flpPrivateRenteProduktvarianten.ClientArea;
            ultraFlowLayoutManager7.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager7.HorizontalGap = 0;
            ultraFlowLayoutManager7.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager7.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager7.VerticalGap = 4;
            ultraFlowLayoutManager7.WrapItems = false;
            // 
            // ultraFlowLayoutManager8
            // 
            ultraFlowLayoutManager8.ContainerControl = flpLebensversicherung.ClientArea;
            ultraFlowLayoutManager8.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager8.HorizontalGap = 0;
            ultraFlowLayoutManager8.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager8.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager8.VerticalGap = 4;
            ultraFlowLayoutManager8.WrapItems = false;
            // 
            // ultraFlowLayoutManager9
            // 
            ultraFlowLayoutManager9.ContainerControl = flpLVProduktvarianten.ClientArea;
            ultraFlowLayoutManager9.HorizontalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager9.HorizontalGap = 0;
            ultraFlowLayoutManager9.Orientation = System.Windows.Forms.Orientation.Vertical;
            ultraFlowLayoutManager9.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            ultraFlowLayoutManager9.VerticalGap = 4;
            ultraFlowLayoutManager9.WrapItems = false;
            // 
            // btnInfoRenditenNachKapitalanlagekosten
            // 
            appearance151.BackColor = System.Drawing.Color.Red;
            appearance151.ForeColor = System.Drawing.Color.Red;
            btnInfoRenditenNachKapitalanlagekosten.Appearance = appearance151;
            btnInfoRenditenNachKapitalanlagekosten.BackColorInternal = System.Drawing.Color.Red;
            btnInfoRenditenNachKapitalanlagekosten.ForeColor = System.Drawing.Color.Red;
            btnInfoRenditenNachKapitalanlagekosten.Location = new System.Drawing.Point(842, 419);
            btnInfoRenditenNachKapitalanlagekosten.Margin = new Padding(0);
            btnInfoRenditenNachKapitalanlagekosten.Name = "btnInfoRenditenNachKapitalanlagekosten";
            btnInfoRenditenNachKapitalanlagekosten.Size = new System.Drawing.Size(22, 22);
            btnInfoRenditenNachKapitalanlagekosten.TabIndex = 39;
            btnInfoRenditenNachKapitalanlagekosten.TabStop = false;
            btnInfoRenditenNachKapitalanlagekosten.Tag = "infoButton";
            btnInfoRenditenNachKapitalanlagekosten.Click += new System.EventHandler(btnInfoRenditenNachKapitalanlagekosten_Click);
            // 
            // ultraLabel1
            // 
            ultraLabel1.Location = new System.Drawing.Point(420, 419);
            ultraLabel1.Name = "ultraLabel1";
            ultraLabel1.Size = new System.Drawing.Size(284, 22);
            ultraLabel1.TabIndex = 40;
            ultraLabel1.Text = "Infos zu Rendite p.a. nach Kapitalanlagekosten";
            // 
            // ultraLabel2
            // 
            ultraLabel2.Location = new System.Drawing.Point(420, 444);
            ultraLabel2.Name = "ultraLabel2";
            ultraLabel2.Size = new System.Drawing.Size(377, 22);
            ultraLabel2.TabIndex = 42;
            ultraLabel2.Text = "Infos zu Verwaltungskosten sowie Abschluss- und Vertriebskosten";
            // 
            // btnInfoVerwaltungsAbschlussVertriebskosten
            // 
            appearance160.BackColor = System.Drawing.Color.Red;
            appearance160.ForeColor = System.Drawing.Color.Red;
            btnInfoVerwaltungsAbschlussVertriebskosten.Appearance = appearance160;
            btnInfoVerwaltungsAbschlussVertriebskosten.BackColorInternal = System.Drawing.Color.Red;
            btnInfoVerwaltungsAbschlussVertriebskosten.ForeColor = System.Drawing.Color.Red;
            btnInfoVerwaltungsAbschlussVertriebskosten.Location = new System.Drawing.Point(842, 444);
            btnInfoVerwaltungsAbschlussVertriebskosten.Margin = new Padding(0);
            btnInfoVerwaltungsAbschlussVertriebskosten.Name = "btnInfoVerwaltungsAbschlussVertriebskosten";
            btnInfoVerwaltungsAbschlussVertriebskosten.Size = new System.Drawing.Size(22, 22);
            btnInfoVerwaltungsAbschlussVertriebskosten.TabIndex = 41;
            btnInfoVerwaltungsAbschlussVertriebskosten.TabStop = false;
            btnInfoVerwaltungsAbschlussVertriebskosten.Tag = "infoButton";
            btnInfoVerwaltungsAbschlussVertriebskosten.Click += new System.EventHandler(btnInfoVerwaltungsAbschlussVertriebskosten_Click);
            // 
            // RenditenVersorgungswege
            // 
            AutoScaleMode = AutoScaleMode.None;
            Controls.Add(ultraLabel2);
            Controls.Add(btnInfoVerwaltungsAbschlussVertriebskosten);
            Controls.Add(ultraLabel1);
            Controls.Add(btnInfoRenditenNachKapitalanlagekosten);
            Controls.Add(grpLeistungsphase);
            Controls.Add(grpAnsparphase);
            Name = "RenditenVersorgungswege";
            Size = new System.Drawing.Size(949, 484);
            ((System.ComponentModel.ISupportInitialize)(neZinssatzVerrentungsPhase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neRenditePrivateRenteProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(grpLeistungsphase)).EndInit();
            grpLeistungsphase.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRentenSteigerungLeistungsPhase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neRenditeBasisrenteProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(grpAnsparphase)).EndInit();
            grpAnsparphase.ResumeLayout(false);
            flpAnsparphase.ClientArea.ResumeLayout(false);
            flpAnsparphase.ResumeLayout(false);
            flpBasisrente.ClientArea.ResumeLayout(false);
            flpBasisrente.ResumeLayout(false);
            pnlBasisrente.ClientArea.ResumeLayout(false);
            pnlBasisrente.ResumeLayout(false);
            flpBasisrenteProduktvarianten.ClientArea.ResumeLayout(false);
            flpBasisrenteProduktvarianten.ResumeLayout(false);
            pnlBasisrenteProduktVariante1.ClientArea.ResumeLayout(false);
            pnlBasisrenteProduktVariante1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenBasisrenteProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenBasisrenteProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungBasisrenteProduktvariante1)).EndInit();
            pnlBasisrenteProduktVariante2.ClientArea.ResumeLayout(false);
            pnlBasisrenteProduktVariante2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeBasisrenteProduktevariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenBasisrenteProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenBasisrenteProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungBasisrenteProduktvariante2)).EndInit();
            pnlBasisrenteProduktVariante3.ClientArea.ResumeLayout(false);
            pnlBasisrenteProduktVariante3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeBasisrenteProduktevariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenBasisrenteProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenBasisrenteProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungBasisrenteProduktvariante3)).EndInit();
            pnlBasisrenteProduktVariante4.ClientArea.ResumeLayout(false);
            pnlBasisrenteProduktVariante4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeBasisrenteProduktevariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenBasisrenteProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenBasisrenteProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungBasisrenteProduktvariante4)).EndInit();
            pnlBasisrenteProduktVariante5.ClientArea.ResumeLayout(false);
            pnlBasisrenteProduktVariante5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeBasisrenteProduktevariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenBasisrenteProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenBasisrenteProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungBasisrenteProduktvariante5)).EndInit();
            flpRiester.ClientArea.ResumeLayout(false);
            flpRiester.ResumeLayout(false);
            pnlRiester.ClientArea.ResumeLayout(false);
            pnlRiester.ResumeLayout(false);
            flpRiesterProduktvarianten.ClientArea.ResumeLayout(false);
            flpRiesterProduktvarianten.ResumeLayout(false);
            pnlRiesterProduktVariante1.ClientArea.ResumeLayout(false);
            pnlRiesterProduktVariante1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeRiesterProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenRiesterProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenRiesterProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungRiesterProduktvariante1)).EndInit();
            pnlRiesterProduktVariante2.ClientArea.ResumeLayout(false);
            pnlRiesterProduktVariante2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeRiesterProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenRiesterProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenRiesterProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungRiesterProduktvariante2)).EndInit();
            pnlRiesterProduktVariante3.ClientArea.ResumeLayout(false);
            pnlRiesterProduktVariante3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeRiesterProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenRiesterProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenRiesterProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungRiesterProduktvariante3)).EndInit();
            pnlRiesterProduktVariante4.ClientArea.ResumeLayout(false);
            pnlRiesterProduktVariante4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeRiesterProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenRiesterProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenRiesterProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungRiesterProduktvariante4)).EndInit();
            pnlRiesterProduktVariante5.ClientArea.ResumeLayout(false);
            pnlRiesterProduktVariante5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeRiesterProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenRiesterProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenRiesterProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungRiesterProduktvariante5)).EndInit();
            flpPrivateRente.ClientArea.ResumeLayout(false);
            flpPrivateRente.ResumeLayout(false);
            pnlPrivateRente.ClientArea.ResumeLayout(false);
            pnlPrivateRente.ResumeLayout(false);
            flpPrivateRenteProduktvarianten.ClientArea.ResumeLayout(false);
            flpPrivateRenteProduktvarianten.ResumeLayout(false);
            pnlPrivateRenteProduktVariante1.ClientArea.ResumeLayout(false);
            pnlPrivateRenteProduktVariante1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenPrivateRenteProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenPrivateRenteProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungPrivateRenteProduktvariante1)).EndInit();
            pnlPrivateRenteProduktVariante2.ClientArea.ResumeLayout(false);
            pnlPrivateRenteProduktVariante2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditePrivateRenteProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenPrivateRenteProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenPrivateRenteProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungPrivateRenteProduktvariante2)).EndInit();
            pnlPrivateRenteProduktVariante3.ClientArea.ResumeLayout(false);
            pnlPrivateRenteProduktVariante3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditePrivateRenteProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenPrivateRenteProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenPrivateRenteProduktvariante3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungPrivateRenteProduktvariante3)).EndInit();
            pnlPrivateRenteProduktVariante4.ClientArea.ResumeLayout(false);
            pnlPrivateRenteProduktVariante4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditePrivateRenteProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenPrivateRenteProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenPrivateRenteProduktvariante4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungPrivateRenteProduktvariante4)).EndInit();
            pnlPrivateRenteProduktVariante5.ClientArea.ResumeLayout(false);
            pnlPrivateRenteProduktVariante5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditePrivateRenteProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenPrivateRenteProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenPrivateRenteProduktvariante5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungPrivateRenteProduktvariante5)).EndInit();
            flpLebensversicherung.ClientArea.ResumeLayout(false);
            flpLebensversicherung.ResumeLayout(false);
            pnlLV.ClientArea.ResumeLayout(false);
            pnlLV.ResumeLayout(false);
            flpLVProduktvarianten.ClientArea.ResumeLayout(false);
            flpLVProduktvarianten.ResumeLayout(false);
            pnlLVProduktVariante1.ClientArea.ResumeLayout(false);
            pnlLVProduktVariante1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeLVProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenLVProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenLVProduktvariante1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungLVProduktvariante1)).EndInit();
            pnlLVProduktVariante2.ClientArea.ResumeLayout(false);
            pnlLVProduktVariante2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neRenditeLVProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerwaltungskostenLVProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neAbschlusskostenLVProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neVerteilungLVProduktvariante2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager8)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(ultraFlowLayoutManager9)).EndInit();
            ResumeLayout(false);
        }
        #endregion

        #endregion
    }
}
