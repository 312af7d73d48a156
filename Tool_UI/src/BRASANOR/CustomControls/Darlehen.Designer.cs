namespace Tool_UI.BRASANOR.CustomControls {
    partial class Darlehen {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.grpDarlehen = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoFirmenKunde = new Common_UI.ButtonControls.InfoButton();
            this.lblTilgungssatz = new Infragistics.Win.Misc.UltraLabel();
            this.neTilgungssatz = new Common_UI.Components.Input.PercentageInput();
            this.lblZahlungsweise = new Infragistics.Win.Misc.UltraLabel();
            this.cmbZahlungsweise = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingZahlungsweise = new System.Windows.Forms.BindingSource(this.components);
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.neZinssatzNachFestschreibung = new Common_UI.Components.Input.PercentageInput();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.neZinssatzFestJahre = new Common_UI.Components.Input.IntegerInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.neZinssatzEffektiv = new Common_UI.Components.Input.PercentageInput();
            this.neZinssatzNominal = new Common_UI.Components.Input.PercentageInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.neAuszahlungProzent = new Common_UI.Components.Input.PercentageInput();
            this.grpDarlehen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZinssatzFestJahre)).BeginInit();
            this.SuspendLayout();
            // 
            // grpDarlehen
            // 
            this.grpDarlehen.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpDarlehen.Controls.Add(this.infoFirmenKunde);
            this.grpDarlehen.Controls.Add(this.lblTilgungssatz);
            this.grpDarlehen.Controls.Add(this.neTilgungssatz);
            this.grpDarlehen.Controls.Add(this.lblZahlungsweise);
            this.grpDarlehen.Controls.Add(this.cmbZahlungsweise);
            this.grpDarlehen.Controls.Add(this.label11);
            this.grpDarlehen.Controls.Add(this.neZinssatzNachFestschreibung);
            this.grpDarlehen.Controls.Add(this.label10);
            this.grpDarlehen.Controls.Add(this.label9);
            this.grpDarlehen.Controls.Add(this.neZinssatzFestJahre);
            this.grpDarlehen.Controls.Add(this.label8);
            this.grpDarlehen.Controls.Add(this.label7);
            this.grpDarlehen.Controls.Add(this.neZinssatzEffektiv);
            this.grpDarlehen.Controls.Add(this.neZinssatzNominal);
            this.grpDarlehen.Controls.Add(this.label6);
            this.grpDarlehen.Controls.Add(this.neAuszahlungProzent);
            this.grpDarlehen.Location = new System.Drawing.Point(0, 0);
            this.grpDarlehen.Name = "grpDarlehen";
            this.grpDarlehen.Size = new System.Drawing.Size(323, 210);
            this.grpDarlehen.TabIndex = 1;
            this.grpDarlehen.TabStop = false;
            this.grpDarlehen.Text = "Annuitätendarlehen";
            // 
            // infoFirmenKunde
            // 
            this.infoFirmenKunde.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.infoFirmenKunde.BackColor = System.Drawing.Color.Red;
            this.infoFirmenKunde.ForeColor = System.Drawing.Color.Red;
            this.infoFirmenKunde.Location = new System.Drawing.Point(193, 69);
            this.infoFirmenKunde.Name = "infoFirmenKunde";
            this.infoFirmenKunde.Size = new System.Drawing.Size(22, 22);
            this.infoFirmenKunde.TabIndex = 23;
            this.infoFirmenKunde.TabStop = false;
            this.infoFirmenKunde.Tag = "infoButton";
            this.infoFirmenKunde.Click += new System.EventHandler(this.infoFirmenKunde_Click);
            // 
            // lblTilgungssatz
            // 
            this.lblTilgungssatz.AutoSize = true;
            this.lblTilgungssatz.Location = new System.Drawing.Point(13, 181);
            this.lblTilgungssatz.Name = "lblTilgungssatz";
            this.lblTilgungssatz.Size = new System.Drawing.Size(140, 13);
            this.lblTilgungssatz.TabIndex = 22;
            this.lblTilgungssatz.Text = "Tilgungssatz (im ersten Jahr)";
            // 
            // neTilgungssatz
            // 
            this.neTilgungssatz.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neTilgungssatz.Location = new System.Drawing.Point(221, 178);
            this.neTilgungssatz.Margin = new System.Windows.Forms.Padding(0);
            this.neTilgungssatz.MaskInput = "nnn.nn\\%";
            this.neTilgungssatz.MaxValue = 100;
            this.neTilgungssatz.MinValue = -2147483648;
            this.neTilgungssatz.Name = "neTilgungssatz";
            this.neTilgungssatz.ReadOnly = true;
            this.neTilgungssatz.Size = new System.Drawing.Size(60, 22);
            this.neTilgungssatz.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neTilgungssatz.TabIndex = 21;
            this.neTilgungssatz.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            // 
            // lblZahlungsweise
            // 
            this.lblZahlungsweise.AutoSize = true;
            this.lblZahlungsweise.Location = new System.Drawing.Point(13, 154);
            this.lblZahlungsweise.Name = "lblZahlungsweise";
            this.lblZahlungsweise.Size = new System.Drawing.Size(78, 13);
            this.lblZahlungsweise.TabIndex = 20;
            this.lblZahlungsweise.Text = "Zahlungsweise";
            // 
            // cmbZahlungsweise
            // 
            this.cmbZahlungsweise.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbZahlungsweise.DataSource = this.bindingZahlungsweise;
            this.cmbZahlungsweise.DisplayMember = "Value";
            this.cmbZahlungsweise.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbZahlungsweise.Location = new System.Drawing.Point(221, 151);
            this.cmbZahlungsweise.Name = "cmbZahlungsweise";
            this.cmbZahlungsweise.Size = new System.Drawing.Size(95, 21);
            this.cmbZahlungsweise.TabIndex = 19;
            this.cmbZahlungsweise.ValueMember = "Key";
            this.cmbZahlungsweise.ValueChanged += new System.EventHandler(this.cmbZahlungsweise_SelectedIndexChanged);
            // 
            // bindingZahlungsweise
            // 
            this.bindingZahlungsweise.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(13, 126);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(106, 13);
            this.label11.TabIndex = 12;
            this.label11.Text = "nach Festschreibung";
            // 
            // neZinssatzNachFestschreibung
            // 
            this.neZinssatzNachFestschreibung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neZinssatzNachFestschreibung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.neZinssatzNachFestschreibung.Location = new System.Drawing.Point(221, 123);
            this.neZinssatzNachFestschreibung.Margin = new System.Windows.Forms.Padding(0);
            this.neZinssatzNachFestschreibung.MaskInput = "nnn.nn\\%";
            this.neZinssatzNachFestschreibung.MaxValue = 100;
            this.neZinssatzNachFestschreibung.MinValue = -2147483648;
            this.neZinssatzNachFestschreibung.Name = "neZinssatzNachFestschreibung";
            this.neZinssatzNachFestschreibung.ReadOnly = false;
            this.neZinssatzNachFestschreibung.Size = new System.Drawing.Size(60, 22);
            this.neZinssatzNachFestschreibung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZinssatzNachFestschreibung.TabIndex = 11;
            this.neZinssatzNachFestschreibung.Tag = "inputMandatory";
            this.neZinssatzNachFestschreibung.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZinssatzNachFestschreibung.Validated += new System.EventHandler(this.neZinssatzNachFestschreibung_ValueChanged);
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(13, 100);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(109, 13);
            this.label10.TabIndex = 10;
            this.label10.Text = "fest für (Anzahl Jahre)";
            // 
            // label9
            // 
            this.label9.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(264, 100);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(33, 13);
            this.label9.TabIndex = 9;
            this.label9.Text = "Jahre";
            // 
            // neZinssatzFestJahre
            // 
            this.neZinssatzFestJahre.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neZinssatzFestJahre.Appearance = appearance2;
            this.neZinssatzFestJahre.AutoSize = false;
            this.neZinssatzFestJahre.Location = new System.Drawing.Point(221, 97);
            this.neZinssatzFestJahre.Name = "neZinssatzFestJahre";
            this.neZinssatzFestJahre.PromptChar = ' ';
            this.neZinssatzFestJahre.Size = new System.Drawing.Size(40, 22);
            this.neZinssatzFestJahre.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neZinssatzFestJahre.TabIndex = 8;
            this.neZinssatzFestJahre.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZinssatzFestJahre.Validated += new System.EventHandler(this.neZinssatzFestJahre_ValueChanged);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(13, 74);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(103, 13);
            this.label8.TabIndex = 7;
            this.label8.Text = "effektiver Jahreszins";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(13, 48);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(112, 13);
            this.label7.TabIndex = 6;
            this.label7.Text = "Zinssatz p.a. (nominal)";
            // 
            // neZinssatzEffektiv
            // 
            this.neZinssatzEffektiv.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neZinssatzEffektiv.Location = new System.Drawing.Point(221, 71);
            this.neZinssatzEffektiv.Margin = new System.Windows.Forms.Padding(0);
            this.neZinssatzEffektiv.MaskInput = "nnn.nn\\%";
            this.neZinssatzEffektiv.MaxValue = 100;
            this.neZinssatzEffektiv.MinValue = -2147483648;
            this.neZinssatzEffektiv.Name = "neZinssatzEffektiv";
            this.neZinssatzEffektiv.ReadOnly = false;
            this.neZinssatzEffektiv.Size = new System.Drawing.Size(60, 22);
            this.neZinssatzEffektiv.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZinssatzEffektiv.TabIndex = 5;
            this.neZinssatzEffektiv.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZinssatzEffektiv.Validated += new System.EventHandler(this.neZinssatzEffektiv_ValueChanged);
            // 
            // neZinssatzNominal
            // 
            this.neZinssatzNominal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neZinssatzNominal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.neZinssatzNominal.Location = new System.Drawing.Point(221, 45);
            this.neZinssatzNominal.Margin = new System.Windows.Forms.Padding(0);
            this.neZinssatzNominal.MaskInput = "nnn.nn\\%";
            this.neZinssatzNominal.MaxValue = 100;
            this.neZinssatzNominal.MinValue = -2147483648;
            this.neZinssatzNominal.Name = "neZinssatzNominal";
            this.neZinssatzNominal.ReadOnly = false;
            this.neZinssatzNominal.Size = new System.Drawing.Size(60, 22);
            this.neZinssatzNominal.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neZinssatzNominal.TabIndex = 4;
            this.neZinssatzNominal.Tag = "inputMandatory";
            this.neZinssatzNominal.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZinssatzNominal.Validated += new System.EventHandler(this.neZinssatzNominal_ValueChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(13, 22);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(62, 13);
            this.label6.TabIndex = 3;
            this.label6.Text = "Auszahlung";
            // 
            // neAuszahlungProzent
            // 
            this.neAuszahlungProzent.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neAuszahlungProzent.Location = new System.Drawing.Point(221, 19);
            this.neAuszahlungProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neAuszahlungProzent.MaskInput = "nnn.nn\\%";
            this.neAuszahlungProzent.MaxValue = 100;
            this.neAuszahlungProzent.MinValue = -2147483648;
            this.neAuszahlungProzent.Name = "neAuszahlungProzent";
            this.neAuszahlungProzent.ReadOnly = false;
            this.neAuszahlungProzent.Size = new System.Drawing.Size(60, 22);
            this.neAuszahlungProzent.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neAuszahlungProzent.TabIndex = 0;
            this.neAuszahlungProzent.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAuszahlungProzent.Validated += new System.EventHandler(this.neAuszahlungProzent_ValueChanged);
            // 
            // Darlehen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpDarlehen);
            this.Name = "Darlehen";
            this.Size = new System.Drawing.Size(326, 213);
            this.grpDarlehen.ResumeLayout(false);
            this.grpDarlehen.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZinssatzFestJahre)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
