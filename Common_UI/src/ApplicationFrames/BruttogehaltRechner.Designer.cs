namespace Common_UI.ApplicationFrames {
    partial class BruttogehaltRechner {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose( bool disposing ) {
            if ( disposing && (components != null) ) {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        ///</summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            this.brpBerechneBruttogehaltProJahr = new Infragistics.Win.Misc.UltraGroupBox();
            this.neBruttogehaltProJahr = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neAnzahlGehaelter = new Common_UI.Components.Input.DecimalInput();
            this.neBruttoGehaltProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.grpSonstigeAngaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnDetailInfoEinkommen = new Common_UI.ButtonControls.InfoButton();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neBeruflicheWerbungskosten = new Common_UI.Components.Input.CurrencyInput();
            this.neGehaltssteigerung = new Common_UI.Components.Input.PercentageInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.brpBerechneBruttogehaltProJahr)).BeginInit();
            this.brpBerechneBruttogehaltProJahr.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttogehaltProJahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAnzahlGehaelter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoGehaltProMonat)).BeginInit();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpSonstigeAngaben)).BeginInit();
            this.grpSonstigeAngaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeruflicheWerbungskosten)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(354, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(101, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Bruttogehalt aktuell";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(195, 237);
            this.btnAbbrechen.TabIndex = 2;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click_1);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(65, 237);
            this.btnOk.TabIndex = 1;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click_1);
            // 
            // brpBerechneBruttogehaltProJahr
            // 
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neBruttogehaltProJahr);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label3);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label2);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neAnzahlGehaelter);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.neBruttoGehaltProMonat);
            this.brpBerechneBruttogehaltProJahr.Controls.Add(this.label1);
            this.brpBerechneBruttogehaltProJahr.Location = new System.Drawing.Point(15, 46);
            this.brpBerechneBruttogehaltProJahr.Name = "brpBerechneBruttogehaltProJahr";
            this.brpBerechneBruttogehaltProJahr.Size = new System.Drawing.Size(325, 100);
            this.brpBerechneBruttogehaltProJahr.TabIndex = 0;
            this.brpBerechneBruttogehaltProJahr.Text = "Berechnung Bruttogehalt pro Jahr";
            // 
            // neBruttogehaltProJahr
            // 
            this.neBruttogehaltProJahr.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttogehaltProJahr.Appearance = appearance2;
            this.neBruttogehaltProJahr.AutoSize = false;
            this.neBruttogehaltProJahr.Location = new System.Drawing.Point( 201, 70 );
            this.neBruttogehaltProJahr.Name = "neBruttogehaltProJahr";
            this.neBruttogehaltProJahr.PromptChar = ' ';
            this.neBruttogehaltProJahr.ReadOnly = true;
            this.neBruttogehaltProJahr.Size = new System.Drawing.Size( 112, 22 );
            this.neBruttogehaltProJahr.TabIndex = 2;
            this.neBruttogehaltProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttogehaltProJahr.TabStop = false;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point( 7, 70 );
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size( 162, 22 );
            this.label3.TabIndex = 4;
            this.label3.Text = "Bruttogehalt pro Jahr";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point( 7, 44 );
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size( 172, 22 );
            this.label2.TabIndex = 2;
            this.label2.Text = "Anzahl Monatsgehälter";
            // 
            // neAnzahlGehaelter
            // 
            this.neAnzahlGehaelter.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAnzahlGehaelter.Appearance = appearance3;
            this.neAnzahlGehaelter.AutoSize = false;
            this.neAnzahlGehaelter.Location = new System.Drawing.Point( 248, 44 );
            this.neAnzahlGehaelter.MaskInput = "nn.n";
            this.neAnzahlGehaelter.MaxValue = (decimal)15;
            this.neAnzahlGehaelter.MinValue = 1;
            this.neAnzahlGehaelter.Name = "neAnzahlGehaelter";
            this.neAnzahlGehaelter.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neAnzahlGehaelter.PromptChar = ' ';
            this.neAnzahlGehaelter.Size = new System.Drawing.Size( 65, 22 );
            this.neAnzahlGehaelter.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neAnzahlGehaelter.SpinIncrement = (decimal)0.5;
            this.neAnzahlGehaelter.TabIndex = 1;
            this.neAnzahlGehaelter.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAnzahlGehaelter.Value = (decimal)1;
            this.neAnzahlGehaelter.ValueChanged += new System.EventHandler( this.neAnzahlGehaelter_Validated );
            this.neAnzahlGehaelter.Validated += new System.EventHandler( this.neAnzahlGehaelter_Validated );
            // 
            // neBruttoGehaltProMonat
            // 
            this.neBruttoGehaltProMonat.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBruttoGehaltProMonat.Appearance = appearance4;
            this.neBruttoGehaltProMonat.AutoSize = false;
            this.neBruttoGehaltProMonat.Location = new System.Drawing.Point( 201, 18 );
            this.neBruttoGehaltProMonat.Name = "neBruttoGehaltProMonat";
            this.neBruttoGehaltProMonat.PromptChar = ' ';
            this.neBruttoGehaltProMonat.Size = new System.Drawing.Size( 112, 22 );
            this.neBruttoGehaltProMonat.TabIndex = 0;
            this.neBruttoGehaltProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoGehaltProMonat.Validated += new System.EventHandler( this.neBruttoGehaltProMonat_Validated );
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point( 7, 18 );
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size( 172, 22 );
            this.label1.TabIndex = 0;
            this.label1.Text = "Bruttogehalt pro Monat";
            // 
            // pnlCenter
            // 
            // 
            // pnlCenter.ClientArea
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.grpSonstigeAngaben);
            this.pnlCenter.ClientArea.Controls.Add(this.brpBerechneBruttogehaltProJahr);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point( 0, 0 );
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding( 5 );
            this.pnlCenter.Size = new System.Drawing.Size( 354, 271 );
            this.pnlCenter.TabIndex = 0;
            // 
            // grpSonstigeAngaben
            // 
            this.grpSonstigeAngaben.Controls.Add(this.btnDetailInfoEinkommen);
            this.grpSonstigeAngaben.Controls.Add(this.label5);
            this.grpSonstigeAngaben.Controls.Add(this.neBeruflicheWerbungskosten);
            this.grpSonstigeAngaben.Controls.Add(this.neGehaltssteigerung);
            this.grpSonstigeAngaben.Controls.Add(this.label4);
            this.grpSonstigeAngaben.Location = new System.Drawing.Point( 15, 149 );
            this.grpSonstigeAngaben.Name = "grpSonstigeAngaben";
            this.grpSonstigeAngaben.Size = new System.Drawing.Size( 325, 73 );
            this.grpSonstigeAngaben.TabIndex = 1;
            this.grpSonstigeAngaben.Text = "Sonstige Angaben";
            // 
            // btnDetailInfoEinkommen
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoEinkommen.Appearance = appearance1;
            this.btnDetailInfoEinkommen.BackColorInternal = System.Drawing.Color.Magenta;
            this.btnDetailInfoEinkommen.ForeColor = System.Drawing.Color.Magenta;
            this.btnDetailInfoEinkommen.Location = new System.Drawing.Point( 174, 18 );
            this.btnDetailInfoEinkommen.Margin = new System.Windows.Forms.Padding( 0 );
            this.btnDetailInfoEinkommen.Name = "btnDetailInfoEinkommen";
            this.btnDetailInfoEinkommen.Size = new System.Drawing.Size( 22, 22 );
            this.btnDetailInfoEinkommen.TabIndex = 4;
            this.btnDetailInfoEinkommen.TabStop = false;
            this.btnDetailInfoEinkommen.Tag = "infoButton";
            this.btnDetailInfoEinkommen.Click += new System.EventHandler(this.btnDetailInfoEinkommen_Click);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point( 7, 44 );
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size( 178, 22 );
            this.label5.TabIndex = 3;
            this.label5.Text = "Berufliche Werbungskosten";
            // 
            // neBeruflicheWerbungskosten
            // 
            this.neBeruflicheWerbungskosten.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBeruflicheWerbungskosten.Appearance = appearance5;
            this.neBeruflicheWerbungskosten.AutoSize = false;
            this.neBeruflicheWerbungskosten.Location = new System.Drawing.Point( 201, 44 );
            this.neBeruflicheWerbungskosten.Name = "neBeruflicheWerbungskosten";
            this.neBeruflicheWerbungskosten.PromptChar = ' ';
            this.neBeruflicheWerbungskosten.Size = new System.Drawing.Size( 112, 22 );
            this.neBeruflicheWerbungskosten.TabIndex = 1;
            this.neBeruflicheWerbungskosten.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeruflicheWerbungskosten.Validated += new System.EventHandler( this.neBeruflicheWerbungskosten_Validated );
            // 
            // neGehaltssteigerung
            // 
            this.neGehaltssteigerung.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGehaltssteigerung.Appearance = appearance6;
            this.neGehaltssteigerung.AutoSize = false;
            this.neGehaltssteigerung.DataFilter = new Common_UI.Components.Input.PercentageDataFilter();
            this.neGehaltssteigerung.Location = new System.Drawing.Point( 201, 18 );
            this.neGehaltssteigerung.Margin = new System.Windows.Forms.Padding( 0 );
            this.neGehaltssteigerung.MaskInput = "nnn.nn\\%";
            this.neGehaltssteigerung.MaxValue = 10;
            this.neGehaltssteigerung.MinValue = (decimal)0;
            this.neGehaltssteigerung.Name = "neGehaltssteigerung";
            this.neGehaltssteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGehaltssteigerung.PromptChar = ' ';
            this.neGehaltssteigerung.Size = new System.Drawing.Size( 112, 22 );
            this.neGehaltssteigerung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neGehaltssteigerung.TabIndex = 0;
            this.neGehaltssteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGehaltssteigerung.Validated += new System.EventHandler( this.neGehaltssteigerung_Validated );
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font( "Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ( (byte)( 0 ) ) );
            this.label4.Location = new System.Drawing.Point( 7, 18 );
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size( 157, 24 );
            this.label4.TabIndex = 0;
            this.label4.Text = "Gehaltssteigerung pro Jahr";
            // 
            // BruttogehaltRechner
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size( 354, 271 );
            this.Controls.Add( this.pnlCenter );
            this.Name = "BruttogehaltRechner";
            this.Text = "Erfassung Einkommen";
            this.Titel = "Bruttogehalt aktuell";
            this.Controls.SetChildIndex( this.pnlCenter, 0 );
            this.Controls.SetChildIndex( this.pnlHeader, 0 );
            this.Controls.SetChildIndex( this.btnAbbrechen, 0 );
            this.Controls.SetChildIndex( this.btnOk, 0 );
            this.pnlHeader.ClientArea.ResumeLayout( false );
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout( false );
            ((System.ComponentModel.ISupportInitialize)(this.brpBerechneBruttogehaltProJahr)).EndInit();
            this.brpBerechneBruttogehaltProJahr.ResumeLayout( false );
            ((System.ComponentModel.ISupportInitialize)(this.neBruttogehaltProJahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAnzahlGehaelter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoGehaltProMonat)).EndInit();
            this.pnlCenter.ClientArea.ResumeLayout( false );
            this.pnlCenter.ResumeLayout( false );
            ((System.ComponentModel.ISupportInitialize)(this.grpSonstigeAngaben)).EndInit();
            this.grpSonstigeAngaben.ResumeLayout( false );
            ((System.ComponentModel.ISupportInitialize)(this.neBeruflicheWerbungskosten)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).EndInit();
            this.ResumeLayout( false );

        }

        #endregion

        private Components.Input.CurrencyInput neBeruflicheWerbungskosten;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraGroupBox brpBerechneBruttogehaltProJahr;
        private Components.Input.DecimalInput neAnzahlGehaelter;
        private Components.Input.CurrencyInput neBruttoGehaltProMonat;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Components.Input.CurrencyInput neBruttogehaltProJahr;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraGroupBox grpSonstigeAngaben;
        private Components.Input.PercentageInput neGehaltssteigerung;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.ButtonControls.InfoButton btnDetailInfoEinkommen;
    }
}
