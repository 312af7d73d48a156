using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

namespace Common_UI.Einstellungen.Renditen
{
    /// <summary>
    /// Tabelle Renditen Versorgungswege
    /// </summary>
    public partial class RenditenVersorgungswege : UIBasisControl
    {
        /// <summary>
        /// Initialisiert die Comps der Panels Basisrente und Riester-Rente
        /// </summary>
        /// <created>05.11.2014</created>
        private void InitializeComponentPart2()
        {
            #region Basisrente

            #region Variante 2

            this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenBasisrenteProduktvariante2);
            this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.neVerteilungBasisrenteProduktvariante2);
            this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungBasisrenteP2);
            this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussBasisrenteP2);
            this.pnlBasisrenteProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungBasisrenteP2);

            // 
            // pnlBasisrenteProduktVariante2
            // 
            this.pnlBasisrenteProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlBasisrenteProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrenteProduktVariante2.Name = "pnlBasisrenteProduktVariante2";
            this.pnlBasisrenteProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlBasisrenteProduktVariante2.TabIndex = 1;
            // 
            // lblBasisrenteProduktVariante2
            //             
            this.lblBasisrenteProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblBasisrenteProduktVariante2.Name = "lblBasisrenteProduktVariante2";
            this.lblBasisrenteProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblBasisrenteProduktVariante2.TabIndex = 4;
            this.lblBasisrenteProduktVariante2.Text = "Variante2";
            // 
            // neRenditeBasisrenteProduktevariante2
            //             
            this.neRenditeBasisrenteProduktevariante2.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBasisrenteProduktevariante2.AutoSize = false;
            this.neRenditeBasisrenteProduktevariante2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRenditeBasisrenteProduktevariante2.Location = new System.Drawing.Point(211, 0);
            this.neRenditeBasisrenteProduktevariante2.MaskInput = "nnn.nn\\%";
            this.neRenditeBasisrenteProduktevariante2.Name = "neRenditeBasisrenteProduktevariante2";
            this.neRenditeBasisrenteProduktevariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBasisrenteProduktevariante2.PromptChar = ' ';
            this.neRenditeBasisrenteProduktevariante2.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBasisrenteProduktevariante2.TabIndex = 5;
            this.neRenditeBasisrenteProduktevariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBasisrenteProduktevariante2.Validated += new System.EventHandler(this.neRenditeBasisrenteProduktvariante2_Validated);
            // 
            // neVerwaltungskostenBasisrenteProduktvariante2
            //             
            this.neVerwaltungskostenBasisrenteProduktvariante2.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBasisrenteProduktvariante2.AutoSize = false;
            this.neVerwaltungskostenBasisrenteProduktvariante2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neVerwaltungskostenBasisrenteProduktvariante2.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenBasisrenteProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBasisrenteProduktvariante2.MaxValue = 30;
            this.neVerwaltungskostenBasisrenteProduktvariante2.Name = "neVerwaltungskostenBasisrenteProduktvariante2";
            this.neVerwaltungskostenBasisrenteProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBasisrenteProduktvariante2.PromptChar = ' ';
            this.neVerwaltungskostenBasisrenteProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBasisrenteProduktvariante2.TabIndex = 6;
            this.neVerwaltungskostenBasisrenteProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBasisrenteProduktvariante2.Validated += new System.EventHandler(this.neVerwaltungskostenBasisrenteProduktvariante2_Validated);
            // 
            // neAbschlusskostenBasisrenteProduktvariante2
            //             
            this.neAbschlusskostenBasisrenteProduktvariante2.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBasisrenteProduktvariante2.AutoSize = false;
            this.neAbschlusskostenBasisrenteProduktvariante2.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neAbschlusskostenBasisrenteProduktvariante2.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenBasisrenteProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBasisrenteProduktvariante2.MaxValue = 15;
            this.neAbschlusskostenBasisrenteProduktvariante2.Name = "neAbschlusskostenBasisrenteProduktvariante2";
            this.neAbschlusskostenBasisrenteProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBasisrenteProduktvariante2.PromptChar = ' ';
            this.neAbschlusskostenBasisrenteProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBasisrenteProduktvariante2.TabIndex = 7;
            this.neAbschlusskostenBasisrenteProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBasisrenteProduktvariante2.Validated += new System.EventHandler(this.neAbschlusskostenBasisrenteProduktvariante2_Validated);
            // 
            // neVerteilungBasisrenteProduktvariante2
            //             
            this.neVerteilungBasisrenteProduktvariante2.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBasisrenteProduktvariante2.AutoSize = false;
            this.neVerteilungBasisrenteProduktvariante2.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBasisrenteProduktvariante2.Name = "neVerteilungBasisrenteProduktvariante2";
            this.neVerteilungBasisrenteProduktvariante2.PromptChar = ' ';
            this.neVerteilungBasisrenteProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBasisrenteProduktvariante2.TabIndex = 8;
            this.neVerteilungBasisrenteProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBasisrenteProduktvariante2.Validated += new System.EventHandler(this.neVerteilungBasisrenteProduktvariante2_Validated);
            // 
            // lblVerwaltungBasisrenteP2
            //             
            this.lblVerwaltungBasisrenteP2.Location = new System.Drawing.Point(413, 0);
            this.lblVerwaltungBasisrenteP2.Name = "lblVerwaltungBasisrenteP2";
            this.lblVerwaltungBasisrenteP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungBasisrenteP2.TabIndex = 58;
            this.lblVerwaltungBasisrenteP2.Text = "vom Beitrag";
            // 
            // lblAbschlussBasisrenteP2
            //             
            this.lblAbschlussBasisrenteP2.Location = new System.Drawing.Point(604, 0);
            this.lblAbschlussBasisrenteP2.Name = "lblAbschlussBasisrenteP2";
            this.lblAbschlussBasisrenteP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussBasisrenteP2.TabIndex = 64;
            this.lblAbschlussBasisrenteP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungBasisrenteP2
            //             
            this.lblVerteilungBasisrenteP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungBasisrenteP2.Name = "lblVerteilungBasisrenteP2";
            this.lblVerteilungBasisrenteP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungBasisrenteP2.TabIndex = 70;
            this.lblVerteilungBasisrenteP2.Text = "Jahre";

            #endregion

            #region Variante 3

            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.lblBasisrenteProduktVariante3);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.neRenditeBasisrenteProduktevariante3);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenBasisrenteProduktvariante3);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenBasisrenteProduktvariante3);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.neVerteilungBasisrenteProduktvariante3);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.label2);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.label3);
            this.pnlBasisrenteProduktVariante3.ClientArea.Controls.Add(this.label4);

            // 
            // pnlBasisrenteProduktVariante3
            // 
            this.pnlBasisrenteProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlBasisrenteProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrenteProduktVariante3.Name = "pnlBasisrenteProduktVariante3";
            this.pnlBasisrenteProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlBasisrenteProduktVariante3.TabIndex = 2;
            // 
            // lblBasisrenteProduktVariante3
            //             
            this.lblBasisrenteProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblBasisrenteProduktVariante3.Name = "lblBasisrenteProduktVariante3";
            this.lblBasisrenteProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblBasisrenteProduktVariante3.TabIndex = 4;
            this.lblBasisrenteProduktVariante3.Text = "Variante3";
            // 
            // neRenditeBasisrenteProduktevariante3
            //             
            this.neRenditeBasisrenteProduktevariante3.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBasisrenteProduktevariante3.AutoSize = false;
            this.neRenditeBasisrenteProduktevariante3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRenditeBasisrenteProduktevariante3.Location = new System.Drawing.Point(211, 0);
            this.neRenditeBasisrenteProduktevariante3.MaskInput = "nnn.nn\\%";
            this.neRenditeBasisrenteProduktevariante3.Name = "neRenditeBasisrenteProduktevariante3";
            this.neRenditeBasisrenteProduktevariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBasisrenteProduktevariante3.PromptChar = ' ';
            this.neRenditeBasisrenteProduktevariante3.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBasisrenteProduktevariante3.TabIndex = 5;
            this.neRenditeBasisrenteProduktevariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBasisrenteProduktevariante3.Validated += new System.EventHandler(this.neRenditeBasisrenteProduktevariante3_Validated);
            // 
            // neVerwaltungskostenBasisrenteProduktvariante3
            //             
            this.neVerwaltungskostenBasisrenteProduktvariante3.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBasisrenteProduktvariante3.AutoSize = false;
            this.neVerwaltungskostenBasisrenteProduktvariante3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neVerwaltungskostenBasisrenteProduktvariante3.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenBasisrenteProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBasisrenteProduktvariante3.MaxValue = 30;
            this.neVerwaltungskostenBasisrenteProduktvariante3.Name = "neVerwaltungskostenBasisrenteProduktvariante3";
            this.neVerwaltungskostenBasisrenteProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBasisrenteProduktvariante3.PromptChar = ' ';
            this.neVerwaltungskostenBasisrenteProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBasisrenteProduktvariante3.TabIndex = 6;
            this.neVerwaltungskostenBasisrenteProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBasisrenteProduktvariante3.Validated += new System.EventHandler(this.neVerwaltungskostenBasisrenteProduktvariante3_Validated);
            // 
            // neAbschlusskostenBasisrenteProduktvariante3
            //             
            this.neAbschlusskostenBasisrenteProduktvariante3.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBasisrenteProduktvariante3.AutoSize = false;
            this.neAbschlusskostenBasisrenteProduktvariante3.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neAbschlusskostenBasisrenteProduktvariante3.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenBasisrenteProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBasisrenteProduktvariante3.MaxValue = 15;
            this.neAbschlusskostenBasisrenteProduktvariante3.Name = "neAbschlusskostenBasisrenteProduktvariante3";
            this.neAbschlusskostenBasisrenteProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBasisrenteProduktvariante3.PromptChar = ' ';
            this.neAbschlusskostenBasisrenteProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBasisrenteProduktvariante3.TabIndex = 7;
            this.neAbschlusskostenBasisrenteProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBasisrenteProduktvariante3.Validated += new System.EventHandler(this.neAbschlusskostenBasisrenteProduktvariante3_Validated);
            // 
            // neVerteilungBasisrenteProduktvariante3
            //             
            this.neVerteilungBasisrenteProduktvariante3.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBasisrenteProduktvariante3.AutoSize = false;
            this.neVerteilungBasisrenteProduktvariante3.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBasisrenteProduktvariante3.Name = "neVerteilungBasisrenteProduktvariante3";
            this.neVerteilungBasisrenteProduktvariante3.PromptChar = ' ';
            this.neVerteilungBasisrenteProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBasisrenteProduktvariante3.TabIndex = 8;
            this.neVerteilungBasisrenteProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBasisrenteProduktvariante3.Validated += new System.EventHandler(this.neVerteilungBasisrenteProduktvariante3_Validated);
            // 
            // label2
            //             
            this.label2.Location = new System.Drawing.Point(413, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(76, 22);
            this.label2.TabIndex = 58;
            this.label2.Text = "vom Beitrag";
            // 
            // label3
            //             
            this.label3.Location = new System.Drawing.Point(604, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(120, 22);
            this.label3.TabIndex = 64;
            this.label3.Text = "der Beitragssumme";
            // 
            // label4
            //             
            this.label4.Location = new System.Drawing.Point(819, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(40, 22);
            this.label4.TabIndex = 70;
            this.label4.Text = "Jahre";

            #endregion

            #region Variante 4

            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.lblBasisrenteProduktVariante4);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.neRenditeBasisrenteProduktevariante4);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenBasisrenteProduktvariante4);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenBasisrenteProduktvariante4);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.neVerteilungBasisrenteProduktvariante4);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.label5);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.label9);
            this.pnlBasisrenteProduktVariante4.ClientArea.Controls.Add(this.label13);

            // 
            // pnlBasisrenteProduktVariante4
            // 
            this.pnlBasisrenteProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlBasisrenteProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrenteProduktVariante4.Name = "pnlBasisrenteProduktVariante4";
            this.pnlBasisrenteProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlBasisrenteProduktVariante4.TabIndex = 3;
            // 
            // lblBasisrenteProduktVariante4
            //             
            this.lblBasisrenteProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblBasisrenteProduktVariante4.Name = "lblBasisrenteProduktVariante4";
            this.lblBasisrenteProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblBasisrenteProduktVariante4.TabIndex = 4;
            this.lblBasisrenteProduktVariante4.Text = "Variante4";
            // 
            // neRenditeBasisrenteProduktevariante4
            //             
            this.neRenditeBasisrenteProduktevariante4.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBasisrenteProduktevariante4.AutoSize = false;
            this.neRenditeBasisrenteProduktevariante4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRenditeBasisrenteProduktevariante4.Location = new System.Drawing.Point(211, 0);
            this.neRenditeBasisrenteProduktevariante4.MaskInput = "nnn.nn\\%";
            this.neRenditeBasisrenteProduktevariante4.Name = "neRenditeBasisrenteProduktevariante4";
            this.neRenditeBasisrenteProduktevariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBasisrenteProduktevariante4.PromptChar = ' ';
            this.neRenditeBasisrenteProduktevariante4.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBasisrenteProduktevariante4.TabIndex = 5;
            this.neRenditeBasisrenteProduktevariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBasisrenteProduktevariante4.Validated += new System.EventHandler(this.neRenditeBasisrenteProduktevariante4_Validated);
            // 
            // neVerwaltungskostenBasisrenteProduktvariante4
            //             
            this.neVerwaltungskostenBasisrenteProduktvariante4.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBasisrenteProduktvariante4.AutoSize = false;
            this.neVerwaltungskostenBasisrenteProduktvariante4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neVerwaltungskostenBasisrenteProduktvariante4.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenBasisrenteProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBasisrenteProduktvariante4.MaxValue = 30;
            this.neVerwaltungskostenBasisrenteProduktvariante4.Name = "neVerwaltungskostenBasisrenteProduktvariante4";
            this.neVerwaltungskostenBasisrenteProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBasisrenteProduktvariante4.PromptChar = ' ';
            this.neVerwaltungskostenBasisrenteProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBasisrenteProduktvariante4.TabIndex = 6;
            this.neVerwaltungskostenBasisrenteProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBasisrenteProduktvariante4.Validated += new System.EventHandler(this.neVerwaltungskostenBasisrenteProduktvariante4_Validated);
            // 
            // neAbschlusskostenBasisrenteProduktvariante4
            //             
            this.neAbschlusskostenBasisrenteProduktvariante4.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBasisrenteProduktvariante4.AutoSize = false;
            this.neAbschlusskostenBasisrenteProduktvariante4.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neAbschlusskostenBasisrenteProduktvariante4.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenBasisrenteProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBasisrenteProduktvariante4.MaxValue = 15;
            this.neAbschlusskostenBasisrenteProduktvariante4.Name = "neAbschlusskostenBasisrenteProduktvariante4";
            this.neAbschlusskostenBasisrenteProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBasisrenteProduktvariante4.PromptChar = ' ';
            this.neAbschlusskostenBasisrenteProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBasisrenteProduktvariante4.TabIndex = 7;
            this.neAbschlusskostenBasisrenteProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBasisrenteProduktvariante4.Validated += new System.EventHandler(this.neAbschlusskostenBasisrenteProduktvariante4_Validated);
            // 
            // neVerteilungBasisrenteProduktvariante4
            //             
            this.neVerteilungBasisrenteProduktvariante4.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBasisrenteProduktvariante4.AutoSize = false;
            this.neVerteilungBasisrenteProduktvariante4.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBasisrenteProduktvariante4.Name = "neVerteilungBasisrenteProduktvariante4";
            this.neVerteilungBasisrenteProduktvariante4.PromptChar = ' ';
            this.neVerteilungBasisrenteProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBasisrenteProduktvariante4.TabIndex = 8;
            this.neVerteilungBasisrenteProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBasisrenteProduktvariante4.Validated += new System.EventHandler(this.neVerteilungBasisrenteProduktvariante4_Validated);
            // 
            // label5
            //             
            this.label5.Location = new System.Drawing.Point(413, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(76, 22);
            this.label5.TabIndex = 58;
            this.label5.Text = "vom Beitrag";
            // 
            // label9
            //             
            this.label9.Location = new System.Drawing.Point(604, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(120, 22);
            this.label9.TabIndex = 64;
            this.label9.Text = "der Beitragssumme";
            // 
            // label13
            //             
            this.label13.Location = new System.Drawing.Point(819, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(40, 22);
            this.label13.TabIndex = 70;
            this.label13.Text = "Jahre";
            #endregion

            #region Variante 5

            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.lblBasisrenteProduktVariante5);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.neRenditeBasisrenteProduktevariante5);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenBasisrenteProduktvariante5);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenBasisrenteProduktvariante5);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.neVerteilungBasisrenteProduktvariante5);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.label14);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.label15);
            this.pnlBasisrenteProduktVariante5.ClientArea.Controls.Add(this.label16);

            // 
            // pnlBasisrenteProduktVariante5
            // 
            this.pnlBasisrenteProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlBasisrenteProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlBasisrenteProduktVariante5.Name = "pnlBasisrenteProduktVariante5";
            this.pnlBasisrenteProduktVariante5.Size = new System.Drawing.Size(886, 22);
            this.pnlBasisrenteProduktVariante5.TabIndex = 4;
            // 
            // lblBasisrenteProduktVariante5
            //             
            this.lblBasisrenteProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblBasisrenteProduktVariante5.Name = "lblBasisrenteProduktVariante5";
            this.lblBasisrenteProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblBasisrenteProduktVariante5.TabIndex = 4;
            this.lblBasisrenteProduktVariante5.Text = "Variante5";
            // 
            // neRenditeBasisrenteProduktevariante5
            //             
            this.neRenditeBasisrenteProduktevariante5.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeBasisrenteProduktevariante5.AutoSize = false;
            this.neRenditeBasisrenteProduktevariante5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRenditeBasisrenteProduktevariante5.Location = new System.Drawing.Point(211, 0);
            this.neRenditeBasisrenteProduktevariante5.MaskInput = "nnn.nn\\%";
            this.neRenditeBasisrenteProduktevariante5.Name = "neRenditeBasisrenteProduktevariante5";
            this.neRenditeBasisrenteProduktevariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeBasisrenteProduktevariante5.PromptChar = ' ';
            this.neRenditeBasisrenteProduktevariante5.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBasisrenteProduktevariante5.TabIndex = 5;
            this.neRenditeBasisrenteProduktevariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBasisrenteProduktevariante5.Validated += new System.EventHandler(this.neRenditeBasisrenteProduktevariante5_Validated);
            // 
            // neVerwaltungskostenBasisrenteProduktvariante5
            //             
            this.neVerwaltungskostenBasisrenteProduktvariante5.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenBasisrenteProduktvariante5.AutoSize = false;
            this.neVerwaltungskostenBasisrenteProduktvariante5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neVerwaltungskostenBasisrenteProduktvariante5.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenBasisrenteProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBasisrenteProduktvariante5.MaxValue = 30;
            this.neVerwaltungskostenBasisrenteProduktvariante5.Name = "neVerwaltungskostenBasisrenteProduktvariante5";
            this.neVerwaltungskostenBasisrenteProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenBasisrenteProduktvariante5.PromptChar = ' ';
            this.neVerwaltungskostenBasisrenteProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBasisrenteProduktvariante5.TabIndex = 6;
            this.neVerwaltungskostenBasisrenteProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBasisrenteProduktvariante5.Validated += new System.EventHandler(this.neVerwaltungskostenBasisrenteProduktvariante5_Validated);
            // 
            // neAbschlusskostenBasisrenteProduktvariante5
            //             
            this.neAbschlusskostenBasisrenteProduktvariante5.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenBasisrenteProduktvariante5.AutoSize = false;
            this.neAbschlusskostenBasisrenteProduktvariante5.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neAbschlusskostenBasisrenteProduktvariante5.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenBasisrenteProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBasisrenteProduktvariante5.MaxValue = 15;
            this.neAbschlusskostenBasisrenteProduktvariante5.Name = "neAbschlusskostenBasisrenteProduktvariante5";
            this.neAbschlusskostenBasisrenteProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenBasisrenteProduktvariante5.PromptChar = ' ';
            this.neAbschlusskostenBasisrenteProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBasisrenteProduktvariante5.TabIndex = 7;
            this.neAbschlusskostenBasisrenteProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBasisrenteProduktvariante5.Validated += new System.EventHandler(this.neAbschlusskostenBasisrenteProduktvariante5_Validated);
            // 
            // neVerteilungBasisrenteProduktvariante5
            //             
            this.neVerteilungBasisrenteProduktvariante5.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungBasisrenteProduktvariante5.AutoSize = false;
            this.neVerteilungBasisrenteProduktvariante5.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBasisrenteProduktvariante5.Name = "neVerteilungBasisrenteProduktvariante5";
            this.neVerteilungBasisrenteProduktvariante5.PromptChar = ' ';
            this.neVerteilungBasisrenteProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBasisrenteProduktvariante5.TabIndex = 8;
            this.neVerteilungBasisrenteProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBasisrenteProduktvariante5.Validated += new System.EventHandler(this.neVerteilungBasisrenteProduktvariante5_Validated);
            // 
            // label14
            //             
            this.label14.Location = new System.Drawing.Point(413, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(76, 22);
            this.label14.TabIndex = 58;
            this.label14.Text = "vom Beitrag";
            // 
            // label15
            //             
            this.label15.Location = new System.Drawing.Point(604, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(120, 22);
            this.label15.TabIndex = 64;
            this.label15.Text = "der Beitragssumme";
            // 
            // label16
            //             
            this.label16.Location = new System.Drawing.Point(819, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(40, 22);
            this.label16.TabIndex = 70;
            this.label16.Text = "Jahre";

            #endregion

            #endregion

            #region Riester-Rente

            this.flpRiester.ClientArea.Controls.Add(this.pnlRiester);
            this.flpRiester.ClientArea.Controls.Add(this.flpRiesterProduktvarianten);
            // 
            // flpRiester
            // 
            this.flpRiester.Location = new System.Drawing.Point(0, 162);
            this.flpRiester.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpRiester.Name = "flpRiester";
            this.flpRiester.Size = new System.Drawing.Size(886, 156);
            this.flpRiester.TabIndex = 1;
            // 
            // pnlRiester
            // 
            this.pnlRiester.ClientArea.Controls.Add(this.btnInfoRiester);
            this.pnlRiester.ClientArea.Controls.Add(this.lblRiester);
            this.pnlRiester.Location = new System.Drawing.Point(0, 4);
            this.pnlRiester.Name = "pnlRiester";
            this.pnlRiester.Size = new System.Drawing.Size(527, 22);
            this.pnlRiester.TabIndex = 80;            
            // 
            // btnInfoRiester
            //             
            this.btnInfoRiester.Appearance.BackColor = System.Drawing.Color.Red;
            this.btnInfoRiester.Appearance.ForeColor = System.Drawing.Color.Red;
            this.btnInfoRiester.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoRiester.ForeColor = System.Drawing.Color.Red;
            this.btnInfoRiester.Location = new System.Drawing.Point(0, 0);
            this.btnInfoRiester.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoRiester.Name = "btnInfoRiester";
            this.btnInfoRiester.Size = new System.Drawing.Size(22, 22);
            this.btnInfoRiester.TabIndex = 31;
            this.btnInfoRiester.TabStop = false;
            this.btnInfoRiester.Tag = "infoButton";
            this.btnInfoRiester.Visible = false;
            this.btnInfoRiester.Click += new System.EventHandler(this.btnInfoRiester_Click);
            // 
            // lblRiester
            //             
            this.lblRiester.Location = new System.Drawing.Point(29, 0);
            this.lblRiester.Margin = new System.Windows.Forms.Padding(4, 0, 0, 0);
            this.lblRiester.Name = "lblRiester";
            this.lblRiester.Size = new System.Drawing.Size(226, 22);
            this.lblRiester.TabIndex = 17;
            this.lblRiester.Text = "Riester-Rente";
            // 
            // flpRiesterProduktvarianten
            //             
            this.flpRiesterProduktvarianten.ClientArea.Controls.Add(this.pnlRiesterProduktVariante1);
            this.flpRiesterProduktvarianten.ClientArea.Controls.Add(this.pnlRiesterProduktVariante2);
            this.flpRiesterProduktvarianten.ClientArea.Controls.Add(this.pnlRiesterProduktVariante3);
            this.flpRiesterProduktvarianten.ClientArea.Controls.Add(this.pnlRiesterProduktVariante4);
            this.flpRiesterProduktvarianten.ClientArea.Controls.Add(this.pnlRiesterProduktVariante5);
            this.flpRiesterProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpRiesterProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpRiesterProduktvarianten.Name = "flpRiesterProduktvarianten";
            this.flpRiesterProduktvarianten.Size = new System.Drawing.Size(886, 130);
            this.flpRiesterProduktvarianten.TabIndex = 79;
            // 
            // Variante 1
            //             
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.lblRiesterProduktVariante1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.neRenditeRiesterProduktvariante1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenRiesterProduktvariante1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenRiesterProduktvariante1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.neVerteilungRiesterProduktvariante1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungRiesterP1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussRiesterP1);
            this.pnlRiesterProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungRiesterP1);
            // 
            // pnlRiesterProduktVariante1
            // 
            this.pnlRiesterProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlRiesterProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRiesterProduktVariante1.Name = "pnlRiesterProduktVariante1";
            this.pnlRiesterProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlRiesterProduktVariante1.TabIndex = 0;
            // 
            // lblRiesterProduktVariante1
            //             
            this.lblRiesterProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblRiesterProduktVariante1.Name = "lblRiesterProduktVariante1";
            this.lblRiesterProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblRiesterProduktVariante1.TabIndex = 32;
            this.lblRiesterProduktVariante1.Text = "Variante1";
            // 
            // neRenditeRiesterProduktvariante1
            //             
            this.neRenditeRiesterProduktvariante1.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neRenditeRiesterProduktvariante1.AutoSize = false;
            this.neRenditeRiesterProduktvariante1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRenditeRiesterProduktvariante1.Location = new System.Drawing.Point(211, 0);
            this.neRenditeRiesterProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neRenditeRiesterProduktvariante1.Name = "neRenditeRiesterProduktvariante1";
            this.neRenditeRiesterProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeRiesterProduktvariante1.PromptChar = ' ';
            this.neRenditeRiesterProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neRenditeRiesterProduktvariante1.TabIndex = 1;
            this.neRenditeRiesterProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeRiesterProduktvariante1.Validated += new System.EventHandler(this.neRenditeRiesterProduktvariante1_Validated);
            // 
            // neVerwaltungskostenRiesterProduktvariante1
            //             
            this.neVerwaltungskostenRiesterProduktvariante1.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerwaltungskostenRiesterProduktvariante1.AutoSize = false;
            this.neVerwaltungskostenRiesterProduktvariante1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neVerwaltungskostenRiesterProduktvariante1.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenRiesterProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenRiesterProduktvariante1.MaxValue = 30;
            this.neVerwaltungskostenRiesterProduktvariante1.Name = "neVerwaltungskostenRiesterProduktvariante1";
            this.neVerwaltungskostenRiesterProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenRiesterProduktvariante1.PromptChar = ' ';
            this.neVerwaltungskostenRiesterProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenRiesterProduktvariante1.TabIndex = 2;
            this.neVerwaltungskostenRiesterProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenRiesterProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenRiesterProduktvariante1_Validated);
            // 
            // neAbschlusskostenRiesterProduktvariante1
            //             
            this.neAbschlusskostenRiesterProduktvariante1.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAbschlusskostenRiesterProduktvariante1.AutoSize = false;
            this.neAbschlusskostenRiesterProduktvariante1.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neAbschlusskostenRiesterProduktvariante1.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenRiesterProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenRiesterProduktvariante1.MaxValue = 15;
            this.neAbschlusskostenRiesterProduktvariante1.Name = "neAbschlusskostenRiesterProduktvariante1";
            this.neAbschlusskostenRiesterProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenRiesterProduktvariante1.PromptChar = ' ';
            this.neAbschlusskostenRiesterProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenRiesterProduktvariante1.TabIndex = 3;
            this.neAbschlusskostenRiesterProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenRiesterProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenRiesterProduktvariante1_Validated);
            // 
            // neVerteilungRiesterProduktvariante1
            //             
            this.neVerteilungRiesterProduktvariante1.Appearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVerteilungRiesterProduktvariante1.AutoSize = false;
            this.neVerteilungRiesterProduktvariante1.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungRiesterProduktvariante1.Name = "neVerteilungRiesterProduktvariante1";
            this.neVerteilungRiesterProduktvariante1.PromptChar = ' ';
            this.neVerteilungRiesterProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungRiesterProduktvariante1.TabIndex = 4;
            this.neVerteilungRiesterProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungRiesterProduktvariante1.Validated += new System.EventHandler(this.neVerteilungRiesterProduktvariante1_Validated);
            // 
            // lblVerwaltungRiesterP1
            //             
            this.lblVerwaltungRiesterP1.Location = new System.Drawing.Point(413, 0);
            this.lblVerwaltungRiesterP1.Name = "lblVerwaltungRiesterP1";
            this.lblVerwaltungRiesterP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungRiesterP1.TabIndex = 60;
            this.lblVerwaltungRiesterP1.Text = "vom Beitrag";
            // 
            // lblAbschlussRiesterP1
            //             
            this.lblAbschlussRiesterP1.Location = new System.Drawing.Point(604, 0);
            this.lblAbschlussRiesterP1.Name = "lblAbschlussRiesterP1";
            this.lblAbschlussRiesterP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussRiesterP1.TabIndex = 66;
            this.lblAbschlussRiesterP1.Text = "der Beitragssumme";
            // 
            // lblVerteilungRiesterP1
            //             
            this.lblVerteilungRiesterP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungRiesterP1.Name = "lblVerteilungRiesterP1";
            this.lblVerteilungRiesterP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungRiesterP1.TabIndex = 72;
            this.lblVerteilungRiesterP1.Text = "Jahre"; 

            #endregion
        }
    }
}
