namespace Common_UI.Einstellungen.Renditen
{
    public partial class RenditenVersorgungswegeBAV : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        #region Initialisierung ...

        /// <summary>
        /// Führte die grafischen Initialisierungen der Produktvarianten durch.
        /// </summary>
        private void InitializeComponentPart4()
        {
            //
            // neAbschlusskostenBAVProduktvariante4
            //
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter119 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance77.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenBAVProduktvariante4.Appearance = appearance77;
            this.neAbschlusskostenBAVProduktvariante4.AutoSize = false;
            this.neAbschlusskostenBAVProduktvariante4.DataFilter = percentageDataFilter119;
            this.neAbschlusskostenBAVProduktvariante4.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenBAVProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBAVProduktvariante4.MaxValue = ((object)(15));
            this.neAbschlusskostenBAVProduktvariante4.Name = "neAbschlusskostenBAVProduktvariante4";
            this.neAbschlusskostenBAVProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenBAVProduktvariante4.PromptChar = ' ';
            this.neAbschlusskostenBAVProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBAVProduktvariante4.TabIndex = 7;
            this.neAbschlusskostenBAVProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBAVProduktvariante4.Validated += new System.EventHandler(this.neAbschlusskostenBAVProduktvariante4_Validated);
            //
            // neVerteilungBAVProduktvariante4
            //
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            appearance76.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungBAVProduktvariante4.Appearance = appearance76;
            this.neVerteilungBAVProduktvariante4.AutoSize = false;
            this.neVerteilungBAVProduktvariante4.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBAVProduktvariante4.Name = "neVerteilungBAVProduktvariante4";
            this.neVerteilungBAVProduktvariante4.PromptChar = ' ';
            this.neVerteilungBAVProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBAVProduktvariante4.TabIndex = 8;
            this.neVerteilungBAVProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBAVProduktvariante4.Validated += new System.EventHandler(this.neVerteilungBAVProduktvariante4_Validated);
            //
            // neRenditeBAVProduktvariante5
            //
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance79.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditeBAVProduktvariante5.Appearance = appearance79;
            this.neRenditeBAVProduktvariante5.AutoSize = false;
            this.neRenditeBAVProduktvariante5.DataFilter = percentageDataFilter1;
            this.neRenditeBAVProduktvariante5.Location = new System.Drawing.Point(207, 0);
            this.neRenditeBAVProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neRenditeBAVProduktvariante5.Name = "neRenditeBAVProduktvariante5";
            this.neRenditeBAVProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditeBAVProduktvariante5.PromptChar = ' ';
            this.neRenditeBAVProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neRenditeBAVProduktvariante5.TabIndex = 5;
            this.neRenditeBAVProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditeBAVProduktvariante5.Validated += new System.EventHandler(this.neRenditeBAVProduktvariante5_Validated);
            //
            // neVerwaltungskostenBAVProduktvariante5
            //
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance80.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenBAVProduktvariante5.Appearance = appearance80;
            this.neVerwaltungskostenBAVProduktvariante5.AutoSize = false;
            this.neVerwaltungskostenBAVProduktvariante5.DataFilter = percentageDataFilter2;
            this.neVerwaltungskostenBAVProduktvariante5.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenBAVProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenBAVProduktvariante5.MaxValue = ((object)(30));
            this.neVerwaltungskostenBAVProduktvariante5.Name = "neVerwaltungskostenBAVProduktvariante5";
            this.neVerwaltungskostenBAVProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenBAVProduktvariante5.PromptChar = ' ';
            this.neVerwaltungskostenBAVProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenBAVProduktvariante5.TabIndex = 6;
            this.neVerwaltungskostenBAVProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenBAVProduktvariante5.Validated += new System.EventHandler(this.neVerwaltungskostenBAVProduktvariante5_Validated);
            //
            // neAbschlusskostenBAVProduktvariante5
            //
            Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance81.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenBAVProduktvariante5.Appearance = appearance81;
            this.neAbschlusskostenBAVProduktvariante5.AutoSize = false;
            this.neAbschlusskostenBAVProduktvariante5.DataFilter = percentageDataFilter3;
            this.neAbschlusskostenBAVProduktvariante5.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenBAVProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenBAVProduktvariante5.MaxValue = ((object)(15));
            this.neAbschlusskostenBAVProduktvariante5.Name = "neAbschlusskostenBAVProduktvariante5";
            this.neAbschlusskostenBAVProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenBAVProduktvariante5.PromptChar = ' ';
            this.neAbschlusskostenBAVProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenBAVProduktvariante5.TabIndex = 7;
            this.neAbschlusskostenBAVProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenBAVProduktvariante5.Validated += new System.EventHandler(this.neAbschlusskostenBAVProduktvariante5_Validated);
            //
            // neVerteilungBAVProduktvariante5
            //
            Infragistics.Win.Appearance appearance82 = new Infragistics.Win.Appearance();
            appearance82.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungBAVProduktvariante5.Appearance = appearance82;
            this.neVerteilungBAVProduktvariante5.AutoSize = false;
            this.neVerteilungBAVProduktvariante5.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungBAVProduktvariante5.Name = "neVerteilungBAVProduktvariante5";
            this.neVerteilungBAVProduktvariante5.PromptChar = ' ';
            this.neVerteilungBAVProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungBAVProduktvariante5.TabIndex = 8;
            this.neVerteilungBAVProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungBAVProduktvariante5.Validated += new System.EventHandler(this.neVerteilungBAVProduktvariante5_Validated);
            //
            // btnInfoPK
            //
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            appearance44.BackColor = System.Drawing.Color.Red;
            appearance44.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPK.Appearance = appearance44;
            this.btnInfoPK.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoPK.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPK.Location = new System.Drawing.Point(0, 0);
            this.btnInfoPK.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoPK.Name = "btnInfoPK";
            this.btnInfoPK.Size = new System.Drawing.Size(22, 22);
            this.btnInfoPK.TabIndex = 31;
            this.btnInfoPK.TabStop = false;
            this.btnInfoPK.Tag = "infoButton";
            this.btnInfoPK.Visible = false;
            this.btnInfoPK.Click += new System.EventHandler(this.btnInfoPK_Click);
            //
            // neRenditePKProduktvariante1
            //
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2M = new Common_UI.Components.Input.PercentageDataFilter();
            appearance46.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePKProduktvariante1.Appearance = appearance46;
            this.neRenditePKProduktvariante1.AutoSize = false;
            this.neRenditePKProduktvariante1.DataFilter = percentageDataFilter2M;
            this.neRenditePKProduktvariante1.Location = new System.Drawing.Point(207, 0);
            this.neRenditePKProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neRenditePKProduktvariante1.Name = "neRenditePKProduktvariante1";
            this.neRenditePKProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePKProduktvariante1.PromptChar = ' ';
            this.neRenditePKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neRenditePKProduktvariante1.TabIndex = 1;
            this.neRenditePKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePKProduktvariante1.Validated += new System.EventHandler(this.neRenditePKProduktvariante1_Validated);
            //
            // neVerwaltungskostenPKProduktvariante1
            //
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3M = new Common_UI.Components.Input.PercentageDataFilter();
            appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPKProduktvariante1.Appearance = appearance47;
            this.neVerwaltungskostenPKProduktvariante1.AutoSize = false;
            this.neVerwaltungskostenPKProduktvariante1.DataFilter = percentageDataFilter3M;
            this.neVerwaltungskostenPKProduktvariante1.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPKProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPKProduktvariante1.MaxValue = ((object)(30));
            this.neVerwaltungskostenPKProduktvariante1.Name = "neVerwaltungskostenPKProduktvariante1";
            this.neVerwaltungskostenPKProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPKProduktvariante1.PromptChar = ' ';
            this.neVerwaltungskostenPKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPKProduktvariante1.TabIndex = 2;
            this.neVerwaltungskostenPKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPKProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenPKProduktvariante1_Validated);
            //
            // neAbschlusskostenPKProduktvariante1
            //
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4M = new Common_UI.Components.Input.PercentageDataFilter();
            appearance48.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPKProduktvariante1.Appearance = appearance48;
            this.neAbschlusskostenPKProduktvariante1.AutoSize = false;
            this.neAbschlusskostenPKProduktvariante1.DataFilter = percentageDataFilter4M;
            this.neAbschlusskostenPKProduktvariante1.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPKProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPKProduktvariante1.MaxValue = ((object)(15));
            this.neAbschlusskostenPKProduktvariante1.Name = "neAbschlusskostenPKProduktvariante1";
            this.neAbschlusskostenPKProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenPKProduktvariante1.PromptChar = ' ';
            this.neAbschlusskostenPKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPKProduktvariante1.TabIndex = 3;
            this.neAbschlusskostenPKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPKProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenPKProduktvariante1_Validated);
            //
            // neVerteilungPKProduktvariante1
            //
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            appearance49.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungPKProduktvariante1.Appearance = appearance49;
            this.neVerteilungPKProduktvariante1.AutoSize = false;
            this.neVerteilungPKProduktvariante1.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPKProduktvariante1.Name = "neVerteilungPKProduktvariante1";
            this.neVerteilungPKProduktvariante1.PromptChar = ' ';
            this.neVerteilungPKProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPKProduktvariante1.TabIndex = 4;
            this.neVerteilungPKProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPKProduktvariante1.Validated += new System.EventHandler(this.neVerteilungPKProduktvariante1_Validated);
            //
            // neRenditePKProduktvariante2
            //
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter8 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance50.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePKProduktvariante2.Appearance = appearance50;
            this.neRenditePKProduktvariante2.AutoSize = false;
            this.neRenditePKProduktvariante2.DataFilter = percentageDataFilter8;
            this.neRenditePKProduktvariante2.Location = new System.Drawing.Point(207, 0);
            this.neRenditePKProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neRenditePKProduktvariante2.Name = "neRenditePKProduktvariante2";
            this.neRenditePKProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePKProduktvariante2.PromptChar = ' ';
            this.neRenditePKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neRenditePKProduktvariante2.TabIndex = 5;
            this.neRenditePKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePKProduktvariante2.Validated += new System.EventHandler(this.neRenditePKProduktvariante2_Validated);
            //
            // neVerwaltungskostenPKProduktvariante2
            //
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter9 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPKProduktvariante2.Appearance = appearance51;
            this.neVerwaltungskostenPKProduktvariante2.AutoSize = false;
            this.neVerwaltungskostenPKProduktvariante2.DataFilter = percentageDataFilter9;
            this.neVerwaltungskostenPKProduktvariante2.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPKProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPKProduktvariante2.MaxValue = ((object)(30));
            this.neVerwaltungskostenPKProduktvariante2.Name = "neVerwaltungskostenPKProduktvariante2";
            this.neVerwaltungskostenPKProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPKProduktvariante2.PromptChar = ' ';
            this.neVerwaltungskostenPKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPKProduktvariante2.TabIndex = 6;
            this.neVerwaltungskostenPKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPKProduktvariante2.Validated += new System.EventHandler(this.neVerwaltungskostenPKProduktvariante2_Validated);
            //
            // neAbschlusskostenPKProduktvariante2
            //
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter10 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance52.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPKProduktvariante2.Appearance = appearance52;
            this.neAbschlusskostenPKProduktvariante2.AutoSize = false;
            this.neAbschlusskostenPKProduktvariante2.DataFilter = percentageDataFilter10;
            this.neAbschlusskostenPKProduktvariante2.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPKProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPKProduktvariante2.MaxValue = ((object)(15));
            this.neAbschlusskostenPKProduktvariante2.Name = "neAbschlusskostenPKProduktvariante2";
            this.neAbschlusskostenPKProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenPKProduktvariante2.PromptChar = ' ';
            this.neAbschlusskostenPKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPKProduktvariante2.TabIndex = 7;
            this.neAbschlusskostenPKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPKProduktvariante2.Validated += new System.EventHandler(this.neAbschlusskostenPKProduktvariante2_Validated);
            //
            // neVerteilungPKProduktvariante2
            //
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            appearance53.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungPKProduktvariante2.Appearance = appearance53;
            this.neVerteilungPKProduktvariante2.AutoSize = false;
            this.neVerteilungPKProduktvariante2.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPKProduktvariante2.Name = "neVerteilungPKProduktvariante2";
            this.neVerteilungPKProduktvariante2.PromptChar = ' ';
            this.neVerteilungPKProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPKProduktvariante2.TabIndex = 8;
            this.neVerteilungPKProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPKProduktvariante2.Validated += new System.EventHandler(this.neVerteilungPKProduktvariante2_Validated);
            //
            // neRenditePKProduktvariante3
            //
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter14 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance54.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePKProduktvariante3.Appearance = appearance54;
            this.neRenditePKProduktvariante3.AutoSize = false;
            this.neRenditePKProduktvariante3.DataFilter = percentageDataFilter14;
            this.neRenditePKProduktvariante3.Location = new System.Drawing.Point(207, 0);
            this.neRenditePKProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neRenditePKProduktvariante3.Name = "neRenditePKProduktvariante3";
            this.neRenditePKProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePKProduktvariante3.PromptChar = ' ';
            this.neRenditePKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neRenditePKProduktvariante3.TabIndex = 5;
            this.neRenditePKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePKProduktvariante3.Validated += new System.EventHandler(this.neRenditePKProduktvariante3_Validated);
            //
            // neVerwaltungskostenPKProduktvariante3
            //
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter15 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance55.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPKProduktvariante3.Appearance = appearance55;
            this.neVerwaltungskostenPKProduktvariante3.AutoSize = false;
            this.neVerwaltungskostenPKProduktvariante3.DataFilter = percentageDataFilter15;
            this.neVerwaltungskostenPKProduktvariante3.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPKProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPKProduktvariante3.MaxValue = ((object)(30));
            this.neVerwaltungskostenPKProduktvariante3.Name = "neVerwaltungskostenPKProduktvariante3";
            this.neVerwaltungskostenPKProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPKProduktvariante3.PromptChar = ' ';
            this.neVerwaltungskostenPKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPKProduktvariante3.TabIndex = 6;
            this.neVerwaltungskostenPKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPKProduktvariante3.Validated += new System.EventHandler(this.neVerwaltungskostenPKProduktvariante3_Validated);
            //
            // neAbschlusskostenPKProduktvariante3
            //
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter16 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance56.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPKProduktvariante3.Appearance = appearance56;
            this.neAbschlusskostenPKProduktvariante3.AutoSize = false;
            this.neAbschlusskostenPKProduktvariante3.DataFilter = percentageDataFilter16;
            this.neAbschlusskostenPKProduktvariante3.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPKProduktvariante3.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPKProduktvariante3.MaxValue = ((object)(15));
            this.neAbschlusskostenPKProduktvariante3.Name = "neAbschlusskostenPKProduktvariante3";
            this.neAbschlusskostenPKProduktvariante3.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenPKProduktvariante3.PromptChar = ' ';
            this.neAbschlusskostenPKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPKProduktvariante3.TabIndex = 7;
            this.neAbschlusskostenPKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPKProduktvariante3.Validated += new System.EventHandler(this.neAbschlusskostenPKProduktvariante3_Validated);
            //
            // neVerteilungPKProduktvariante3
            //
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            appearance57.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungPKProduktvariante3.Appearance = appearance57;
            this.neVerteilungPKProduktvariante3.AutoSize = false;
            this.neVerteilungPKProduktvariante3.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPKProduktvariante3.Name = "neVerteilungPKProduktvariante3";
            this.neVerteilungPKProduktvariante3.PromptChar = ' ';
            this.neVerteilungPKProduktvariante3.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPKProduktvariante3.TabIndex = 8;
            this.neVerteilungPKProduktvariante3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPKProduktvariante3.Validated += new System.EventHandler(this.neVerteilungPKProduktvariante3_Validated);
            //
            // neRenditePKProduktvariante4
            //
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter20 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance58.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePKProduktvariante4.Appearance = appearance58;
            this.neRenditePKProduktvariante4.AutoSize = false;
            this.neRenditePKProduktvariante4.DataFilter = percentageDataFilter20;
            this.neRenditePKProduktvariante4.Location = new System.Drawing.Point(207, 0);
            this.neRenditePKProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neRenditePKProduktvariante4.Name = "neRenditePKProduktvariante4";
            this.neRenditePKProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePKProduktvariante4.PromptChar = ' ';
            this.neRenditePKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neRenditePKProduktvariante4.TabIndex = 5;
            this.neRenditePKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePKProduktvariante4.Validated += new System.EventHandler(this.neRenditePKProduktvariante4_Validated);
            //
            // neVerwaltungskostenPKProduktvariante4
            //
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter21 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPKProduktvariante4.Appearance = appearance59;
            this.neVerwaltungskostenPKProduktvariante4.AutoSize = false;
            this.neVerwaltungskostenPKProduktvariante4.DataFilter = percentageDataFilter21;
            this.neVerwaltungskostenPKProduktvariante4.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPKProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPKProduktvariante4.MaxValue = ((object)(30));
            this.neVerwaltungskostenPKProduktvariante4.Name = "neVerwaltungskostenPKProduktvariante4";
            this.neVerwaltungskostenPKProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPKProduktvariante4.PromptChar = ' ';
            this.neVerwaltungskostenPKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPKProduktvariante4.TabIndex = 6;
            this.neVerwaltungskostenPKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPKProduktvariante4.Validated += new System.EventHandler(this.neVerwaltungskostenPKProduktvariante4_Validated);
            //
            // neAbschlusskostenPKProduktvariante4
            //
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter22 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance60.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPKProduktvariante4.Appearance = appearance60;
            this.neAbschlusskostenPKProduktvariante4.AutoSize = false;
            this.neAbschlusskostenPKProduktvariante4.DataFilter = percentageDataFilter22;
            this.neAbschlusskostenPKProduktvariante4.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPKProduktvariante4.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPKProduktvariante4.MaxValue = ((object)(15));
            this.neAbschlusskostenPKProduktvariante4.Name = "neAbschlusskostenPKProduktvariante4";
            this.neAbschlusskostenPKProduktvariante4.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenPKProduktvariante4.PromptChar = ' ';
            this.neAbschlusskostenPKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPKProduktvariante4.TabIndex = 7;
            this.neAbschlusskostenPKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPKProduktvariante4.Validated += new System.EventHandler(this.neAbschlusskostenPKProduktvariante4_Validated);
            //
            // neVerteilungPKProduktvariante4
            //
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            appearance61.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungPKProduktvariante4.Appearance = appearance61;
            this.neVerteilungPKProduktvariante4.AutoSize = false;
            this.neVerteilungPKProduktvariante4.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPKProduktvariante4.Name = "neVerteilungPKProduktvariante4";
            this.neVerteilungPKProduktvariante4.PromptChar = ' ';
            this.neVerteilungPKProduktvariante4.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPKProduktvariante4.TabIndex = 8;
            this.neVerteilungPKProduktvariante4.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPKProduktvariante4.Validated += new System.EventHandler(this.neVerteilungPKProduktvariante4_Validated);
            //
            // neRenditePKProduktvariante5
            //
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter26 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance62.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePKProduktvariante5.Appearance = appearance62;
            this.neRenditePKProduktvariante5.AutoSize = false;
            this.neRenditePKProduktvariante5.DataFilter = percentageDataFilter26;
            this.neRenditePKProduktvariante5.Location = new System.Drawing.Point(207, 0);
            this.neRenditePKProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neRenditePKProduktvariante5.Name = "neRenditePKProduktvariante5";
            this.neRenditePKProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePKProduktvariante5.PromptChar = ' ';
            this.neRenditePKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neRenditePKProduktvariante5.TabIndex = 5;
            this.neRenditePKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePKProduktvariante5.Validated += new System.EventHandler(this.neRenditePKProduktvariante5_Validated);
            //
            // neVerwaltungskostenPKProduktvariante5
            //
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter27 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance63.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPKProduktvariante5.Appearance = appearance63;
            this.neVerwaltungskostenPKProduktvariante5.AutoSize = false;
            this.neVerwaltungskostenPKProduktvariante5.DataFilter = percentageDataFilter27;
            this.neVerwaltungskostenPKProduktvariante5.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPKProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPKProduktvariante5.MaxValue = ((object)(30));
            this.neVerwaltungskostenPKProduktvariante5.Name = "neVerwaltungskostenPKProduktvariante5";
            this.neVerwaltungskostenPKProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPKProduktvariante5.PromptChar = ' ';
            this.neVerwaltungskostenPKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPKProduktvariante5.TabIndex = 6;
            this.neVerwaltungskostenPKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPKProduktvariante5.Validated += new System.EventHandler(this.neVerwaltungskostenPKProduktvariante5_Validated);
            //
            // neAbschlusskostenPKProduktvariante5
            //
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter28 = new Common_UI.Components.Input.PercentageDataFilter();
            appearance64.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPKProduktvariante5.Appearance = appearance64;
            this.neAbschlusskostenPKProduktvariante5.AutoSize = false;
            this.neAbschlusskostenPKProduktvariante5.DataFilter = percentageDataFilter28;
            this.neAbschlusskostenPKProduktvariante5.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPKProduktvariante5.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPKProduktvariante5.MaxValue = ((object)(15));
            this.neAbschlusskostenPKProduktvariante5.Name = "neAbschlusskostenPKProduktvariante5";
            this.neAbschlusskostenPKProduktvariante5.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenPKProduktvariante5.PromptChar = ' ';
            this.neAbschlusskostenPKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPKProduktvariante5.TabIndex = 7;
            this.neAbschlusskostenPKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPKProduktvariante5.Validated += new System.EventHandler(this.neAbschlusskostenPKProduktvariante5_Validated);
            //
            // neVerteilungPKProduktvariante5
            //
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            appearance65.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungPKProduktvariante5.Appearance = appearance65;
            this.neVerteilungPKProduktvariante5.AutoSize = false;
            this.neVerteilungPKProduktvariante5.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPKProduktvariante5.Name = "neVerteilungPKProduktvariante5";
            this.neVerteilungPKProduktvariante5.PromptChar = ' ';
            this.neVerteilungPKProduktvariante5.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPKProduktvariante5.TabIndex = 8;
            this.neVerteilungPKProduktvariante5.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPKProduktvariante5.Validated += new System.EventHandler(this.neVerteilungPKProduktvariante5_Validated);
            //
            // btnInfoPF
            //
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            appearance29.BackColor = System.Drawing.Color.Red;
            appearance29.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPF.Appearance = appearance29;
            this.btnInfoPF.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoPF.ForeColor = System.Drawing.Color.Red;
            this.btnInfoPF.Location = new System.Drawing.Point(0, 0);
            this.btnInfoPF.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoPF.Name = "btnInfoPF";
            this.btnInfoPF.Size = new System.Drawing.Size(22, 22);
            this.btnInfoPF.TabIndex = 80;
            this.btnInfoPF.TabStop = false;
            this.btnInfoPF.Tag = "infoButton";
            this.btnInfoPF.Visible = false;
            this.btnInfoPF.Click += new System.EventHandler(this.btnInfoPF_Click);
            //
            // neRenditePFProduktvariante1
            //
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2PF = new Common_UI.Components.Input.PercentageDataFilter();
            appearance31.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePFProduktvariante1.Appearance = appearance31;
            this.neRenditePFProduktvariante1.AutoSize = false;
            this.neRenditePFProduktvariante1.DataFilter = percentageDataFilter2PF;
            this.neRenditePFProduktvariante1.Location = new System.Drawing.Point(207, 0);
            this.neRenditePFProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neRenditePFProduktvariante1.Name = "neRenditePFProduktvariante1";
            this.neRenditePFProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePFProduktvariante1.PromptChar = ' ';
            this.neRenditePFProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neRenditePFProduktvariante1.TabIndex = 1;
            this.neRenditePFProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePFProduktvariante1.Validated += new System.EventHandler(this.neRenditePFProduktvariante1_Validated);
            //
            // neVerwaltungskostenPFProduktvariante1
            //
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter3PF = new Common_UI.Components.Input.PercentageDataFilter();
            appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPFProduktvariante1.Appearance = appearance32;
            this.neVerwaltungskostenPFProduktvariante1.AutoSize = false;
            this.neVerwaltungskostenPFProduktvariante1.DataFilter = percentageDataFilter3PF;
            this.neVerwaltungskostenPFProduktvariante1.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPFProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPFProduktvariante1.MaxValue = ((object)(30));
            this.neVerwaltungskostenPFProduktvariante1.Name = "neVerwaltungskostenPFProduktvariante1";
            this.neVerwaltungskostenPFProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPFProduktvariante1.PromptChar = ' ';
            this.neVerwaltungskostenPFProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPFProduktvariante1.TabIndex = 2;
            this.neVerwaltungskostenPFProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPFProduktvariante1.Validated += new System.EventHandler(this.neVerwaltungskostenPFProduktvariante1_Validated);
            //
            // neAbschlusskostenPFProduktvariante1
            //
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter4PF = new Common_UI.Components.Input.PercentageDataFilter();
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPFProduktvariante1.Appearance = appearance33;
            this.neAbschlusskostenPFProduktvariante1.AutoSize = false;
            this.neAbschlusskostenPFProduktvariante1.DataFilter = percentageDataFilter4PF;
            this.neAbschlusskostenPFProduktvariante1.Location = new System.Drawing.Point(519, 0);
            this.neAbschlusskostenPFProduktvariante1.MaskInput = "nnn.nn\\%";
            this.neAbschlusskostenPFProduktvariante1.MaxValue = ((object)(15));
            this.neAbschlusskostenPFProduktvariante1.Name = "neAbschlusskostenPFProduktvariante1";
            this.neAbschlusskostenPFProduktvariante1.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neAbschlusskostenPFProduktvariante1.PromptChar = ' ';
            this.neAbschlusskostenPFProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neAbschlusskostenPFProduktvariante1.TabIndex = 3;
            this.neAbschlusskostenPFProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAbschlusskostenPFProduktvariante1.Validated += new System.EventHandler(this.neAbschlusskostenPFProduktvariante1_Validated);
            //
            // neVerteilungPFProduktvariante1
            //
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerteilungPFProduktvariante1.Appearance = appearance34;
            this.neVerteilungPFProduktvariante1.AutoSize = false;
            this.neVerteilungPFProduktvariante1.Location = new System.Drawing.Point(733, 0);
            this.neVerteilungPFProduktvariante1.Name = "neVerteilungPFProduktvariante1";
            this.neVerteilungPFProduktvariante1.PromptChar = ' ';
            this.neVerteilungPFProduktvariante1.Size = new System.Drawing.Size(80, 22);
            this.neVerteilungPFProduktvariante1.TabIndex = 4;
            this.neVerteilungPFProduktvariante1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerteilungPFProduktvariante1.Validated += new System.EventHandler(this.neVerteilungPFProduktvariante1_Validated);
            //
            // neRenditePFProduktvariante2
            //
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter8PF = new Common_UI.Components.Input.PercentageDataFilter();
            appearance35.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neRenditePFProduktvariante2.Appearance = appearance35;
            this.neRenditePFProduktvariante2.AutoSize = false;
            this.neRenditePFProduktvariante2.DataFilter = percentageDataFilter8PF;
            this.neRenditePFProduktvariante2.Location = new System.Drawing.Point(207, 0);
            this.neRenditePFProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neRenditePFProduktvariante2.Name = "neRenditePFProduktvariante2";
            this.neRenditePFProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neRenditePFProduktvariante2.PromptChar = ' ';
            this.neRenditePFProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neRenditePFProduktvariante2.TabIndex = 5;
            this.neRenditePFProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRenditePFProduktvariante2.Validated += new System.EventHandler(this.neRenditePFProduktvariante2_Validated);
            //
            // neVerwaltungskostenPFProduktvariante2
            //
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter9PF = new Common_UI.Components.Input.PercentageDataFilter();
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neVerwaltungskostenPFProduktvariante2.Appearance = appearance36;
            this.neVerwaltungskostenPFProduktvariante2.AutoSize = false;
            this.neVerwaltungskostenPFProduktvariante2.DataFilter = percentageDataFilter9PF;
            this.neVerwaltungskostenPFProduktvariante2.Location = new System.Drawing.Point(331, 0);
            this.neVerwaltungskostenPFProduktvariante2.MaskInput = "nnn.nn\\%";
            this.neVerwaltungskostenPFProduktvariante2.MaxValue = ((object)(30));
            this.neVerwaltungskostenPFProduktvariante2.Name = "neVerwaltungskostenPFProduktvariante2";
            this.neVerwaltungskostenPFProduktvariante2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.neVerwaltungskostenPFProduktvariante2.PromptChar = ' ';
            this.neVerwaltungskostenPFProduktvariante2.Size = new System.Drawing.Size(80, 22);
            this.neVerwaltungskostenPFProduktvariante2.TabIndex = 6;
            this.neVerwaltungskostenPFProduktvariante2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVerwaltungskostenPFProduktvariante2.Validated += new System.EventHandler(this.neVerwaltungskostenPFProduktvariante2_Validated);
            //
            // neAbschlusskostenPFProduktvariante2
            //
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAbschlusskostenPFProduktvariante2.Appearance = appearance37;
        }
        #endregion

    }
}
