namespace Common_UI.Einstellungen.Renditen
{
    partial class RenditenVersorgungswege
    {

        private void InitializeComponentPart3()
        {
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter36 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter37 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter38 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter39 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter40 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter41 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter42 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter43 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter44 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter45 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter46 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter47 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance114 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance116 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter71 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance117 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter72 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance118 = new Infragistics.Win.Appearance();
            // 
            // pnlRiesterProduktVariante2.ClientArea
            // 
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.lblRiesterProduktVariante2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.neRenditeRiesterProduktvariante2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenRiesterProduktvariante2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenRiesterProduktvariante2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.neVerteilungRiesterProduktvariante2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungRiesterP2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussRiesterP2);
            this.pnlRiesterProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungRiesterP2);
            this.pnlRiesterProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlRiesterProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlRiesterProduktVariante2.Name = "pnlRiesterProduktVariante2";
            this.pnlRiesterProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlRiesterProduktVariante2.TabIndex = 1;
            // 
            // lblRiesterProduktVariante2
            // 
            this.lblRiesterProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblRiesterProduktVariante2.Name = "lblRiesterProduktVariante2";
            this.lblRiesterProduktVariante2.Size = new System.Drawing.Size(104, 22);
            this.lblRiesterProduktVariante2.TabIndex = 33;
            this.lblRiesterProduktVariante2.Text = "Variante2";
            // 
            // neRenditeRiesterProduktvariante2
            // 
            appearance49.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neRenditeRiesterProduktvariante2.Appearance = appearance49;
            this.neRenditeRiesterProduktvariante2.AutoSize = false;
            this.neRenditeRiesterProduktvariante2.DataFilter = percentageDataFilter36;
            this.neRenditeRiesterProduktvariante2.Location = new System.Drawing.Point(211, 0);
            this.neRenditeRiesterProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neRenditeRiesterProduktvariante2.Name = "neRenditeRiesterProduktvariante2";
            this.neRenditeRiesterProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeRiesterProduktvariante2.PromptChar = ' ';
            this.neRenditeRiesterProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neRenditeRiesterProduktvariante2.TabIndex = 5;
            this.neRenditeRiesterProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neRenditeRiesterProduktvariante2.Validated += new System.EventHandler(this.neRenditeRiesterProduktvariante2_Validated);
            // 
            // neVerwaltungskostenRiesterProduktvariante2
            // 
            appearance50.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerwaltungskostenRiesterProduktvariante2.Appearance = appearance50;
            this.neVerwaltungskostenRiesterProduktvariante2.AutoSize = false;
            this.neVerwaltungskostenRiesterProduktvariante2.DataFilter = percentageDataFilter37;
            this.neVerwaltungskostenRiesterProduktvariante2.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenRiesterProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenRiesterProduktvariante2.MaxValue = ((object)(30));
            this.neVerwaltungskostenRiesterProduktvariante2.Name = "neVerwaltungskostenRiesterProduktvariante2";
            this.neVerwaltungskostenRiesterProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenRiesterProduktvariante2.PromptChar = ' ';
            this.neVerwaltungskostenRiesterProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenRiesterProduktvariante2.TabIndex = 6;
            this.neVerwaltungskostenRiesterProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerwaltungskostenRiesterProduktvariante2.Validated += new System.EventHandler(this.neVerwaltungskostenRiesterProduktvariante2_Validated);
            // 
            // neAbschlusskostenRiesterProduktvariante2
            // 
            appearance51.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neAbschlusskostenRiesterProduktvariante2.Appearance = appearance51;
            this.neAbschlusskostenRiesterProduktvariante2.AutoSize = false;
            this.neAbschlusskostenRiesterProduktvariante2.DataFilter = percentageDataFilter38;
            this.neAbschlusskostenRiesterProduktvariante2.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenRiesterProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenRiesterProduktvariante2.MaxValue = ((object)(15));
            this.neAbschlusskostenRiesterProduktvariante2.Name = "neAbschlusskostenRiesterProduktvariante2";
            this.neAbschlusskostenRiesterProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenRiesterProduktvariante2.PromptChar = ' ';
            this.neAbschlusskostenRiesterProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenRiesterProduktvariante2.TabIndex = 7;
            this.neAbschlusskostenRiesterProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neAbschlusskostenRiesterProduktvariante2.Validated += new System.EventHandler(this.neAbschlusskostenRiesterProduktvariante2_Validated);
            // 
            // neVerteilungRiesterProduktvariante2
            // 
            appearance52.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerteilungRiesterProduktvariante2.Appearance = appearance52;
            this.neVerteilungRiesterProduktvariante2.AutoSize = false;
            this.neVerteilungRiesterProduktvariante2.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungRiesterProduktvariante2.Name = "neVerteilungRiesterProduktvariante2";
            this.neVerteilungRiesterProduktvariante2.PromptChar = ' ';
            this.neVerteilungRiesterProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungRiesterProduktvariante2.TabIndex = 8;
            this.neVerteilungRiesterProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerteilungRiesterProduktvariante2.Validated += new System.EventHandler(this.neVerteilungRiesterProduktvariante2_Validated);
            // 
            // lblVerwaltungRiesterP2
            // 
            this.lblVerwaltungRiesterP2.Location = new System.Drawing.Point(413, 0);
            this.lblVerwaltungRiesterP2.Name = "lblVerwaltungRiesterP2";
            this.lblVerwaltungRiesterP2.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungRiesterP2.TabIndex = 61;
            this.lblVerwaltungRiesterP2.Text = "vom Beitrag";
            // 
            // lblAbschlussRiesterP2
            // 
            this.lblAbschlussRiesterP2.Location = new System.Drawing.Point(604, 0);
            this.lblAbschlussRiesterP2.Name = "lblAbschlussRiesterP2";
            this.lblAbschlussRiesterP2.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussRiesterP2.TabIndex = 67;
            this.lblAbschlussRiesterP2.Text = "der Beitragssumme";
            // 
            // lblVerteilungRiesterP2
            // 
            this.lblVerteilungRiesterP2.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungRiesterP2.Name = "lblVerteilungRiesterP2";
            this.lblVerteilungRiesterP2.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungRiesterP2.TabIndex = 73;
            this.lblVerteilungRiesterP2.Text = "Jahre";
            // 
            // pnlRiesterProduktVariante3.ClientArea
            // 
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.lblRiesterProduktVariante3);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.neRenditeRiesterProduktvariante3);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.neVerwaltungskostenRiesterProduktvariante3);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.neAbschlusskostenRiesterProduktvariante3);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.neVerteilungRiesterProduktvariante3);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.label6);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.label7);
            this.pnlRiesterProduktVariante3.ClientArea.Controls.Add(this.label8);
            this.pnlRiesterProduktVariante3.Location = new System.Drawing.Point(0, 56);
            this.pnlRiesterProduktVariante3.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlRiesterProduktVariante3.Name = "pnlRiesterProduktVariante3";
            this.pnlRiesterProduktVariante3.Size = new System.Drawing.Size(886, 22);
            this.pnlRiesterProduktVariante3.TabIndex = 2;
            // 
            // lblRiesterProduktVariante3
            // 
            this.lblRiesterProduktVariante3.Location = new System.Drawing.Point(95, 0);
            this.lblRiesterProduktVariante3.Name = "lblRiesterProduktVariante3";
            this.lblRiesterProduktVariante3.Size = new System.Drawing.Size(104, 22);
            this.lblRiesterProduktVariante3.TabIndex = 33;
            this.lblRiesterProduktVariante3.Text = "Variante3";
            // 
            // neRenditeRiesterProduktvariante3
            // 
            appearance53.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neRenditeRiesterProduktvariante3.Appearance = appearance53;
            this.neRenditeRiesterProduktvariante3.AutoSize = false;
            this.neRenditeRiesterProduktvariante3.DataFilter = percentageDataFilter39;
            this.neRenditeRiesterProduktvariante3.Location = new System.Drawing.Point(211, 0);
            this.neRenditeRiesterProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neRenditeRiesterProduktvariante3.Name = "neRenditeRiesterProduktvariante3";
            this.neRenditeRiesterProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeRiesterProduktvariante3.PromptChar = ' ';
            this.neRenditeRiesterProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neRenditeRiesterProduktvariante3.TabIndex = 5;
            this.neRenditeRiesterProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neRenditeRiesterProduktvariante3.Validated += new System.EventHandler(this.neRenditeRiesterProduktvariante3_Validated);
            // 
            // neVerwaltungskostenRiesterProduktvariante3
            // 
            appearance54.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerwaltungskostenRiesterProduktvariante3.Appearance = appearance54;
            this.neVerwaltungskostenRiesterProduktvariante3.AutoSize = false;
            this.neVerwaltungskostenRiesterProduktvariante3.DataFilter = percentageDataFilter40;
            this.neVerwaltungskostenRiesterProduktvariante3.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenRiesterProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenRiesterProduktvariante3.MaxValue = ((object)(30));
            this.neVerwaltungskostenRiesterProduktvariante3.Name = "neVerwaltungskostenRiesterProduktvariante3";
            this.neVerwaltungskostenRiesterProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenRiesterProduktvariante3.PromptChar = ' ';
            this.neVerwaltungskostenRiesterProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenRiesterProduktvariante3.TabIndex = 6;
            this.neVerwaltungskostenRiesterProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerwaltungskostenRiesterProduktvariante3.Validated += new System.EventHandler(this.neVerwaltungskostenRiesterProduktvariante3_Validated);
            // 
            // neAbschlusskostenRiesterProduktvariante3
            // 
            appearance55.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neAbschlusskostenRiesterProduktvariante3.Appearance = appearance55;
            this.neAbschlusskostenRiesterProduktvariante3.AutoSize = false;
            this.neAbschlusskostenRiesterProduktvariante3.DataFilter = percentageDataFilter41;
            this.neAbschlusskostenRiesterProduktvariante3.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenRiesterProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenRiesterProduktvariante3.MaxValue = ((object)(15));
            this.neAbschlusskostenRiesterProduktvariante3.Name = "neAbschlusskostenRiesterProduktvariante3";
            this.neAbschlusskostenRiesterProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenRiesterProduktvariante3.PromptChar = ' ';
            this.neAbschlusskostenRiesterProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenRiesterProduktvariante3.TabIndex = 7;
            this.neAbschlusskostenRiesterProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neAbschlusskostenRiesterProduktvariante3.Validated += new System.EventHandler(this.neAbschlusskostenRiesterProduktvariante3_Validated);
            // 
            // neVerteilungRiesterProduktvariante3
            // 
            appearance56.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerteilungRiesterProduktvariante3.Appearance = appearance56;
            this.neVerteilungRiesterProduktvariante3.AutoSize = false;
            this.neVerteilungRiesterProduktvariante3.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungRiesterProduktvariante3.Name = "neVerteilungRiesterProduktvariante3";
            this.neVerteilungRiesterProduktvariante3.PromptChar = ' ';
            this.neVerteilungRiesterProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungRiesterProduktvariante3.TabIndex = 8;
            this.neVerteilungRiesterProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerteilungRiesterProduktvariante3.Validated += new System.EventHandler(this.neVerteilungRiesterProduktvariante3_Validated);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(413, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(76, 22);
            this.label6.TabIndex = 61;
            this.label6.Text = "vom Beitrag";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(604, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(120, 22);
            this.label7.TabIndex = 67;
            this.label7.Text = "der Beitragssumme";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(819, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(40, 22);
            this.label8.TabIndex = 73;
            this.label8.Text = "Jahre";
            // 
            // pnlRiesterProduktVariante4.ClientArea
            // 
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.lblRiesterProduktVariante4);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.neRenditeRiesterProduktvariante4);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.neVerwaltungskostenRiesterProduktvariante4);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.neAbschlusskostenRiesterProduktvariante4);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.neVerteilungRiesterProduktvariante4);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.label17);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.label18);
            this.pnlRiesterProduktVariante4.ClientArea.Controls.Add(this.label19);
            this.pnlRiesterProduktVariante4.Location = new System.Drawing.Point(0, 82);
            this.pnlRiesterProduktVariante4.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlRiesterProduktVariante4.Name = "pnlRiesterProduktVariante4";
            this.pnlRiesterProduktVariante4.Size = new System.Drawing.Size(886, 22);
            this.pnlRiesterProduktVariante4.TabIndex = 3;
            // 
            // lblRiesterProduktVariante4
            // 
            this.lblRiesterProduktVariante4.Location = new System.Drawing.Point(95, 0);
            this.lblRiesterProduktVariante4.Name = "lblRiesterProduktVariante4";
            this.lblRiesterProduktVariante4.Size = new System.Drawing.Size(104, 22);
            this.lblRiesterProduktVariante4.TabIndex = 33;
            this.lblRiesterProduktVariante4.Text = "Variante4";
            // 
            // neRenditeRiesterProduktvariante4
            // 
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neRenditeRiesterProduktvariante4.Appearance = appearance13;
            this.neRenditeRiesterProduktvariante4.AutoSize = false;
            this.neRenditeRiesterProduktvariante4.DataFilter = percentageDataFilter42;
            this.neRenditeRiesterProduktvariante4.Location = new System.Drawing.Point(211, 0);
            this.neRenditeRiesterProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neRenditeRiesterProduktvariante4.Name = "neRenditeRiesterProduktvariante4";
            this.neRenditeRiesterProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeRiesterProduktvariante4.PromptChar = ' ';
            this.neRenditeRiesterProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neRenditeRiesterProduktvariante4.TabIndex = 5;
            this.neRenditeRiesterProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neRenditeRiesterProduktvariante4.Validated += new System.EventHandler(this.neRenditeRiesterProduktvariante4_Validated);
            // 
            // neVerwaltungskostenRiesterProduktvariante4
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerwaltungskostenRiesterProduktvariante4.Appearance = appearance14;
            this.neVerwaltungskostenRiesterProduktvariante4.AutoSize = false;
            this.neVerwaltungskostenRiesterProduktvariante4.DataFilter = percentageDataFilter43;
            this.neVerwaltungskostenRiesterProduktvariante4.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenRiesterProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenRiesterProduktvariante4.MaxValue = ((object)(30));
            this.neVerwaltungskostenRiesterProduktvariante4.Name = "neVerwaltungskostenRiesterProduktvariante4";
            this.neVerwaltungskostenRiesterProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenRiesterProduktvariante4.PromptChar = ' ';
            this.neVerwaltungskostenRiesterProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenRiesterProduktvariante4.TabIndex = 6;
            this.neVerwaltungskostenRiesterProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerwaltungskostenRiesterProduktvariante4.Validated += new System.EventHandler(this.neVerwaltungskostenRiesterProduktvariante4_Validated);
            // 
            // neAbschlusskostenRiesterProduktvariante4
            // 
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neAbschlusskostenRiesterProduktvariante4.Appearance = appearance15;
            this.neAbschlusskostenRiesterProduktvariante4.AutoSize = false;
            this.neAbschlusskostenRiesterProduktvariante4.DataFilter = percentageDataFilter44;
            this.neAbschlusskostenRiesterProduktvariante4.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenRiesterProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenRiesterProduktvariante4.MaxValue = ((object)(15));
            this.neAbschlusskostenRiesterProduktvariante4.Name = "neAbschlusskostenRiesterProduktvariante4";
            this.neAbschlusskostenRiesterProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenRiesterProduktvariante4.PromptChar = ' ';
            this.neAbschlusskostenRiesterProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenRiesterProduktvariante4.TabIndex = 7;
            this.neAbschlusskostenRiesterProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neAbschlusskostenRiesterProduktvariante4.Validated += new System.EventHandler(this.neAbschlusskostenRiesterProduktvariante4_Validated);
            // 
            // neVerteilungRiesterProduktvariante4
            // 
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerteilungRiesterProduktvariante4.Appearance = appearance16;
            this.neVerteilungRiesterProduktvariante4.AutoSize = false;
            this.neVerteilungRiesterProduktvariante4.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungRiesterProduktvariante4.Name = "neVerteilungRiesterProduktvariante4";
            this.neVerteilungRiesterProduktvariante4.PromptChar = ' ';
            this.neVerteilungRiesterProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungRiesterProduktvariante4.TabIndex = 8;
            this.neVerteilungRiesterProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerteilungRiesterProduktvariante4.Validated += new System.EventHandler(this.neVerteilungRiesterProduktvariante4_Validated);
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(413, 0);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(76, 22);
            this.label17.TabIndex = 61;
            this.label17.Text = "vom Beitrag";
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(604, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(120, 22);
            this.label18.TabIndex = 67;
            this.label18.Text = "der Beitragssumme";
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(819, 0);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(40, 22);
            this.label19.TabIndex = 73;
            this.label19.Text = "Jahre";
            // 
            // pnlRiesterProduktVariante5.ClientArea
            // 
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.lblRiesterProduktVariante5);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.neRenditeRiesterProduktvariante5);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.neVerwaltungskostenRiesterProduktvariante5);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.neAbschlusskostenRiesterProduktvariante5);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.neVerteilungRiesterProduktvariante5);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.label21);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.label22);
            this.pnlRiesterProduktVariante5.ClientArea.Controls.Add(this.label23);
            this.pnlRiesterProduktVariante5.Location = new System.Drawing.Point(0, 108);
            this.pnlRiesterProduktVariante5.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlRiesterProduktVariante5.Name = "pnlRiesterProduktVariante5";
            this.pnlRiesterProduktVariante5.Size = new System.Drawing.Size(886, 22);
            this.pnlRiesterProduktVariante5.TabIndex = 4;
            // 
            // lblRiesterProduktVariante5
            // 
            this.lblRiesterProduktVariante5.Location = new System.Drawing.Point(95, 0);
            this.lblRiesterProduktVariante5.Name = "lblRiesterProduktVariante5";
            this.lblRiesterProduktVariante5.Size = new System.Drawing.Size(104, 22);
            this.lblRiesterProduktVariante5.TabIndex = 33;
            this.lblRiesterProduktVariante5.Text = "Variante5";
            // 
            // neRenditeRiesterProduktvariante5
            // 
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neRenditeRiesterProduktvariante5.Appearance = appearance17;
            this.neRenditeRiesterProduktvariante5.AutoSize = false;
            this.neRenditeRiesterProduktvariante5.DataFilter = percentageDataFilter45;
            this.neRenditeRiesterProduktvariante5.Location = new System.Drawing.Point(211, 0);
            this.neRenditeRiesterProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neRenditeRiesterProduktvariante5.Name = "neRenditeRiesterProduktvariante5";
            this.neRenditeRiesterProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRenditeRiesterProduktvariante5.PromptChar = ' ';
            this.neRenditeRiesterProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neRenditeRiesterProduktvariante5.TabIndex = 5;
            this.neRenditeRiesterProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neRenditeRiesterProduktvariante5.Validated += new System.EventHandler(this.neRenditeRiesterProduktvariante5_Validated);
            // 
            // neVerwaltungskostenRiesterProduktvariante5
            // 
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerwaltungskostenRiesterProduktvariante5.Appearance = appearance18;
            this.neVerwaltungskostenRiesterProduktvariante5.AutoSize = false;
            this.neVerwaltungskostenRiesterProduktvariante5.DataFilter = percentageDataFilter46;
            this.neVerwaltungskostenRiesterProduktvariante5.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenRiesterProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenRiesterProduktvariante5.MaxValue = ((object)(30));
            this.neVerwaltungskostenRiesterProduktvariante5.Name = "neVerwaltungskostenRiesterProduktvariante5";
            this.neVerwaltungskostenRiesterProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenRiesterProduktvariante5.PromptChar = ' ';
            this.neVerwaltungskostenRiesterProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenRiesterProduktvariante5.TabIndex = 6;
            this.neVerwaltungskostenRiesterProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerwaltungskostenRiesterProduktvariante5.Validated += new System.EventHandler(this.neVerwaltungskostenRiesterProduktvariante5_Validated);
            // 
            // neAbschlusskostenRiesterProduktvariante5
            // 
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neAbschlusskostenRiesterProduktvariante5.Appearance = appearance19;
            this.neAbschlusskostenRiesterProduktvariante5.AutoSize = false;
            this.neAbschlusskostenRiesterProduktvariante5.DataFilter = percentageDataFilter47;
            this.neAbschlusskostenRiesterProduktvariante5.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenRiesterProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenRiesterProduktvariante5.MaxValue = ((object)(15));
            this.neAbschlusskostenRiesterProduktvariante5.Name = "neAbschlusskostenRiesterProduktvariante5";
            this.neAbschlusskostenRiesterProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenRiesterProduktvariante5.PromptChar = ' ';
            this.neAbschlusskostenRiesterProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenRiesterProduktvariante5.TabIndex = 7;
            this.neAbschlusskostenRiesterProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neAbschlusskostenRiesterProduktvariante5.Validated += new System.EventHandler(this.neAbschlusskostenRiesterProduktvariante5_Validated);
            // 
            // neVerteilungRiesterProduktvariante5
            // 
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerteilungRiesterProduktvariante5.Appearance = appearance20;
            this.neVerteilungRiesterProduktvariante5.AutoSize = false;
            this.neVerteilungRiesterProduktvariante5.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungRiesterProduktvariante5.Name = "neVerteilungRiesterProduktvariante5";
            this.neVerteilungRiesterProduktvariante5.PromptChar = ' ';
            this.neVerteilungRiesterProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungRiesterProduktvariante5.TabIndex = 8;
            this.neVerteilungRiesterProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerteilungRiesterProduktvariante5.Validated += new System.EventHandler(this.neVerteilungRiesterProduktvariante5_Validated);
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(413, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(76, 22);
            this.label21.TabIndex = 61;
            this.label21.Text = "vom Beitrag";
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(604, 0);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(120, 22);
            this.label22.TabIndex = 67;
            this.label22.Text = "der Beitragssumme";
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(819, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(40, 22);
            this.label23.TabIndex = 73;
            this.label23.Text = "Jahre";
            // 
            // flpPrivateRente.ClientArea
            // 
            this.flpPrivateRente.ClientArea.Controls.Add(this.pnlPrivateRente);
            this.flpPrivateRente.ClientArea.Controls.Add(this.flpPrivateRenteProduktvarianten);
            this.flpPrivateRente.Location = new System.Drawing.Point(0, 321);
            this.flpPrivateRente.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpPrivateRente.Name = "flpPrivateRente";
            this.flpPrivateRente.Size = new System.Drawing.Size(886, 156);
            this.flpPrivateRente.TabIndex = 2;
            // 
            // pnlPrivateRente.ClientArea
            // 
            this.pnlPrivateRente.ClientArea.Controls.Add(this.btnInfoPrivateRente);
            this.pnlPrivateRente.ClientArea.Controls.Add(this.lblPrivateRente);
            this.pnlPrivateRente.Location = new System.Drawing.Point(0, 4);
            this.pnlPrivateRente.Name = "pnlPrivateRente";
            this.pnlPrivateRente.Size = new System.Drawing.Size(859, 22);
            this.pnlPrivateRente.TabIndex = 80;
            // 
            // btnInfoPrivateRente
            // 
            appearance114.BackColor = System.Drawing.Color.Red;
            appearance114.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPrivateRente.Appearance = appearance114;
            this.btnInfoPrivateRente.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoPrivateRente.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPrivateRente.Location = new System.Drawing.Point(0, 0);
            this.btnInfoPrivateRente.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoPrivateRente.Name = "btnInfoPrivateRente";
            this.btnInfoPrivateRente.Size = new System.Drawing.Size(22, 22);
            this.btnInfoPrivateRente.TabIndex = 31;
            this.btnInfoPrivateRente.TabStop = false;
            this.btnInfoPrivateRente.Tag = "infoButton";
            this.btnInfoPrivateRente.Visible = false;
            this.btnInfoPrivateRente.Click += new System.EventHandler(this.btnInfoPrivateRente_Click);
            // 
            // flpPrivateRenteProduktvarianten.ClientArea
            // 
            this.flpPrivateRenteProduktvarianten.ClientArea.Controls.Add(this.pnlPrivateRenteProduktVariante1);
            this.flpPrivateRenteProduktvarianten.ClientArea.Controls.Add(this.pnlPrivateRenteProduktVariante2);
            this.flpPrivateRenteProduktvarianten.ClientArea.Controls.Add(this.pnlPrivateRenteProduktVariante3);
            this.flpPrivateRenteProduktvarianten.ClientArea.Controls.Add(this.pnlPrivateRenteProduktVariante4);
            this.flpPrivateRenteProduktvarianten.ClientArea.Controls.Add(this.pnlPrivateRenteProduktVariante5);
            this.flpPrivateRenteProduktvarianten.Location = new System.Drawing.Point(0, 30);
            this.flpPrivateRenteProduktvarianten.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.flpPrivateRenteProduktvarianten.Name = "flpPrivateRenteProduktvarianten";
            this.flpPrivateRenteProduktvarianten.Size = new System.Drawing.Size(886, 130);
            this.flpPrivateRenteProduktvarianten.TabIndex = 79;
            // 
            // pnlPrivateRenteProduktVariante1.ClientArea
            // 
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.lblPrivateRenteProduktVariante1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.neRenditePrivateRenteProduktvariante1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.neVerwaltungskostenPrivateRenteProduktvariante1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.neAbschlusskostenPrivateRenteProduktvariante1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.neVerteilungPrivateRenteProduktvariante1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.lblVerwaltungPrivateRenteP1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.lblAbschlussPrivateRenteP1);
            this.pnlPrivateRenteProduktVariante1.ClientArea.Controls.Add(this.lblVerteilungPrivateRenteP1);
            this.pnlPrivateRenteProduktVariante1.Location = new System.Drawing.Point(0, 4);
            this.pnlPrivateRenteProduktVariante1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlPrivateRenteProduktVariante1.Name = "pnlPrivateRenteProduktVariante1";
            this.pnlPrivateRenteProduktVariante1.Size = new System.Drawing.Size(886, 22);
            this.pnlPrivateRenteProduktVariante1.TabIndex = 0;
            // 
            // lblPrivateRenteProduktVariante1
            // 
            this.lblPrivateRenteProduktVariante1.Location = new System.Drawing.Point(95, 0);
            this.lblPrivateRenteProduktVariante1.Name = "lblPrivateRenteProduktVariante1";
            this.lblPrivateRenteProduktVariante1.Size = new System.Drawing.Size(104, 22);
            this.lblPrivateRenteProduktVariante1.TabIndex = 32;
            this.lblPrivateRenteProduktVariante1.Text = "Variante1";
            // 
            // neVerwaltungskostenPrivateRenteProduktvariante1
            // 
            appearance116.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.Appearance = appearance116;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.AutoSize = false;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.DataFilter = percentageDataFilter71;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.Location = new System.Drawing.Point(330, 0);
            this.neVerwaltungskostenPrivateRenteProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPrivateRenteProduktvariante1.MaxValue = ((object)(30));
            this.neVerwaltungskostenPrivateRenteProduktvariante1.Name = "neVerwaltungskostenPrivateRenteProduktvariante1";
            this.neVerwaltungskostenPrivateRenteProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.PromptChar = ' ';
            this.neVerwaltungskostenPrivateRenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPrivateRenteProduktvariante1.TabIndex = 2;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerwaltungskostenPrivateRenteProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenPrivateRenteProduktvariante1_Validated);
            // 
            // neAbschlusskostenPrivateRenteProduktvariante1
            // 
            appearance117.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neAbschlusskostenPrivateRenteProduktvariante1.Appearance = appearance117;
            this.neAbschlusskostenPrivateRenteProduktvariante1.AutoSize = false;
            this.neAbschlusskostenPrivateRenteProduktvariante1.DataFilter = percentageDataFilter72;
            this.neAbschlusskostenPrivateRenteProduktvariante1.Location = new System.Drawing.Point(518, 0);
            this.neAbschlusskostenPrivateRenteProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPrivateRenteProduktvariante1.MaxValue = ((object)(15));
            this.neAbschlusskostenPrivateRenteProduktvariante1.Name = "neAbschlusskostenPrivateRenteProduktvariante1";
            this.neAbschlusskostenPrivateRenteProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAbschlusskostenPrivateRenteProduktvariante1.PromptChar = ' ';
            this.neAbschlusskostenPrivateRenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPrivateRenteProduktvariante1.TabIndex = 3;
            this.neAbschlusskostenPrivateRenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neAbschlusskostenPrivateRenteProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenPrivateRenteProduktvariante1_Validated);
            // 
            // neVerteilungPrivateRenteProduktvariante1
            // 
            appearance118.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.neVerteilungPrivateRenteProduktvariante1.Appearance = appearance118;
            this.neVerteilungPrivateRenteProduktvariante1.AutoSize = false;
            this.neVerteilungPrivateRenteProduktvariante1.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPrivateRenteProduktvariante1.Name = "neVerteilungPrivateRenteProduktvariante1";
            this.neVerteilungPrivateRenteProduktvariante1.PromptChar = ' ';
            this.neVerteilungPrivateRenteProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPrivateRenteProduktvariante1.TabIndex = 4;
            this.neVerteilungPrivateRenteProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.ThisControl;
            this.neVerteilungPrivateRenteProduktvariante1.Validated += new System.EventHandler(this.neVerteilungPrivateRenteProduktvariante1_Validated);
            // 
            // lblVerwaltungPrivateRenteP1
            // 
            this.lblVerwaltungPrivateRenteP1.Location = new System.Drawing.Point(413, 0);
            this.lblVerwaltungPrivateRenteP1.Name = "lblVerwaltungPrivateRenteP1";
            this.lblVerwaltungPrivateRenteP1.Size = new System.Drawing.Size(76, 22);
            this.lblVerwaltungPrivateRenteP1.TabIndex = 60;
            this.lblVerwaltungPrivateRenteP1.Text = "vom Beitrag";
            // 
            // lblAbschlussPrivateRenteP1
            // 
            this.lblAbschlussPrivateRenteP1.Location = new System.Drawing.Point(604, 0);
            this.lblAbschlussPrivateRenteP1.Name = "lblAbschlussPrivateRenteP1";
            this.lblAbschlussPrivateRenteP1.Size = new System.Drawing.Size(120, 22);
            this.lblAbschlussPrivateRenteP1.TabIndex = 66;
            this.lblAbschlussPrivateRenteP1.Text = "der Beitragssumme";
            // 
            // lblVerteilungPrivateRenteP1
            // 
            this.lblVerteilungPrivateRenteP1.Location = new System.Drawing.Point(819, 0);
            this.lblVerteilungPrivateRenteP1.Name = "lblVerteilungPrivateRenteP1";
            this.lblVerteilungPrivateRenteP1.Size = new System.Drawing.Size(40, 22);
            this.lblVerteilungPrivateRenteP1.TabIndex = 72;
            this.lblVerteilungPrivateRenteP1.Text = "Jahre";
            // 
            // pnlPrivateRenteProduktVariante2.ClientArea
            // 
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.lblPrivateRenteProduktVariante2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.neRenditePrivateRenteProduktvariante2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.neVerwaltungskostenPrivateRenteProduktvariante2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.neAbschlusskostenPrivateRenteProduktvariante2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.neVerteilungPrivateRenteProduktvariante2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.lblVerwaltungPrivateRenteP2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.lblAbschlussPrivateRenteP2);
            this.pnlPrivateRenteProduktVariante2.ClientArea.Controls.Add(this.lblVerteilungPrivateRenteP2);
            this.pnlPrivateRenteProduktVariante2.Location = new System.Drawing.Point(0, 30);
            this.pnlPrivateRenteProduktVariante2.Margin = new System.Windows.Forms.Padding(0, 4, 0, 0);
            this.pnlPrivateRenteProduktVariante2.Name = "pnlPrivateRenteProduktVariante2";
            this.pnlPrivateRenteProduktVariante2.Size = new System.Drawing.Size(886, 22);
            this.pnlPrivateRenteProduktVariante2.TabIndex = 1;
            // 
            // lblPrivateRenteProduktVariante2
            // 
            this.lblPrivateRenteProduktVariante2.Location = new System.Drawing.Point(95, 0);
            this.lblPrivateRenteProduktVariante2.Name = "lblPrivateRenteProduktVariante2";
            this.lblPrivateRenteProduktVariante2.Size = new System.Drawing.Size(104, 22);
        }
    }
}
