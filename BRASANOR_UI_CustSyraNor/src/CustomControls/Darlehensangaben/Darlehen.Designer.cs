namespace BRASANOR_UI_CustSyraNor.CustomControls.Darlehensangaben
{
	partial class Darlehen
	{
		
		/// <summary>
		/// Designer variable used to keep track of non-visual components.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		
		/// <summary>
		/// Disposes resources used by the control.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		/// <summary>
		/// This method is required for Windows Forms designer support.
		/// Do not change the method contents inside the source code editor. The Forms designer might
		/// not be able to load this method if it was changed manually.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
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
            this.Auszahlungsbetrag = new Infragistics.Win.Misc.UltraLabel();
            this.neAuszahlungProzent = new Common_UI.Components.Input.PercentageInput();
            this.infoEffektiverJahreszins = new Common_UI.ButtonControls.InfoButton();
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZinssatzFestJahre)).BeginInit();
            this.SuspendLayout();
            // 
            // lblZahlungsweise
            // 
            this.lblZahlungsweise.AutoSize = true;
            this.lblZahlungsweise.Location = new System.Drawing.Point(12, 152);
            this.lblZahlungsweise.Name = "lblZahlungsweise";
            this.lblZahlungsweise.Size = new System.Drawing.Size(166, 13);
            this.lblZahlungsweise.TabIndex = 36;
            this.lblZahlungsweise.Text = "Zahlungsweise (Zins und Tilgung)";
            // 
            // cmbZahlungsweise
            // 
            this.cmbZahlungsweise.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbZahlungsweise.DataSource = this.bindingZahlungsweise;
            this.cmbZahlungsweise.DisplayMember = "Value";
            this.cmbZahlungsweise.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cmbZahlungsweise.Location = new System.Drawing.Point(220, 149);
            this.cmbZahlungsweise.Name = "cmbZahlungsweise";
            this.cmbZahlungsweise.Size = new System.Drawing.Size(95, 21);
            this.cmbZahlungsweise.TabIndex = 35;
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
            this.label11.Location = new System.Drawing.Point(12, 124);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(129, 13);
            this.label11.TabIndex = 34;
            this.label11.Text = "Zins nach Festschreibung";
            // 
            // neZinssatzNachFestschreibung
            // 
            this.neZinssatzNachFestschreibung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neZinssatzNachFestschreibung.BackColor = System.Drawing.Color.White;
            this.neZinssatzNachFestschreibung.Location = new System.Drawing.Point(220, 121);
            this.neZinssatzNachFestschreibung.Margin = new System.Windows.Forms.Padding(0);
            this.neZinssatzNachFestschreibung.MaskInput = "nnn.nn\\%";
            this.neZinssatzNachFestschreibung.MaxValue = 100;
            this.neZinssatzNachFestschreibung.MinValue = int.MinValue;
            this.neZinssatzNachFestschreibung.Name = "neZinssatzNachFestschreibung";
            this.neZinssatzNachFestschreibung.ReadOnly = false;
            this.neZinssatzNachFestschreibung.Size = new System.Drawing.Size(60, 22);
            this.neZinssatzNachFestschreibung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.neZinssatzNachFestschreibung.TabIndex = 33;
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
            this.label10.Location = new System.Drawing.Point(12, 98);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(111, 13);
            this.label10.TabIndex = 32;
            this.label10.Text = "Zinsfestschreibung für";
            // 
            // label9
            // 
            this.label9.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(263, 98);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(33, 13);
            this.label9.TabIndex = 31;
            this.label9.Text = "Jahre";
            // 
            // neZinssatzFestJahre
            // 
            this.neZinssatzFestJahre.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neZinssatzFestJahre.Appearance = appearance1;
            this.neZinssatzFestJahre.AutoSize = false;
            this.neZinssatzFestJahre.Location = new System.Drawing.Point(220, 95);
            this.neZinssatzFestJahre.Name = "neZinssatzFestJahre";
            this.neZinssatzFestJahre.PromptChar = ' ';
            this.neZinssatzFestJahre.Size = new System.Drawing.Size(40, 22);
            this.neZinssatzFestJahre.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neZinssatzFestJahre.TabIndex = 30;
            this.neZinssatzFestJahre.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neZinssatzFestJahre.Validated += new System.EventHandler(this.neZinssatzFestJahre_ValueChanged);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(12, 72);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(103, 13);
            this.label8.TabIndex = 29;
            this.label8.Text = "effektiver Jahreszins";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(12, 46);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(112, 13);
            this.label7.TabIndex = 28;
            this.label7.Text = "Zinssatz p.a. (nominal)";
            // 
            // neZinssatzEffektiv
            // 
            this.neZinssatzEffektiv.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neZinssatzEffektiv.Location = new System.Drawing.Point(220, 69);
            this.neZinssatzEffektiv.Margin = new System.Windows.Forms.Padding(0);
            this.neZinssatzEffektiv.MaskInput = "nnn.nn\\%";
            this.neZinssatzEffektiv.MaxValue = 100;
            this.neZinssatzEffektiv.MinValue = int.MinValue;
            this.neZinssatzEffektiv.Name = "neZinssatzEffektiv";
            this.neZinssatzEffektiv.ReadOnly = false;
            this.neZinssatzEffektiv.Size = new System.Drawing.Size(60, 22);
            this.neZinssatzEffektiv.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.neZinssatzEffektiv.TabIndex = 27;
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
            this.neZinssatzNominal.BackColor = System.Drawing.Color.White;
            this.neZinssatzNominal.Location = new System.Drawing.Point(220, 43);
            this.neZinssatzNominal.Margin = new System.Windows.Forms.Padding(0);
            this.neZinssatzNominal.MaskInput = "nnn.nn\\%";
            this.neZinssatzNominal.MaxValue = 100;
            this.neZinssatzNominal.MinValue = int.MinValue;
            this.neZinssatzNominal.Name = "neZinssatzNominal";
            this.neZinssatzNominal.ReadOnly = false;
            this.neZinssatzNominal.Size = new System.Drawing.Size(60, 22);
            this.neZinssatzNominal.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.neZinssatzNominal.TabIndex = 26;
            this.neZinssatzNominal.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neZinssatzNominal.Validated += new System.EventHandler(this.neZinssatzNominal_ValueChanged);
            // 
            // Auszahlungsbetrag
            // 
            this.Auszahlungsbetrag.AutoSize = true;
            this.Auszahlungsbetrag.Location = new System.Drawing.Point(12, 20);
            this.Auszahlungsbetrag.Name = "Auszahlungsbetrag";
            this.Auszahlungsbetrag.Size = new System.Drawing.Size(76, 13);
            this.Auszahlungsbetrag.TabIndex = 25;
            this.Auszahlungsbetrag.Text = "Auszahlung zu";
            // 
            // neAuszahlungProzent
            // 
            this.neAuszahlungProzent.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.neAuszahlungProzent.Location = new System.Drawing.Point(220, 17);
            this.neAuszahlungProzent.Margin = new System.Windows.Forms.Padding(0);
            this.neAuszahlungProzent.MaskInput = "nnn.nn\\%";
            this.neAuszahlungProzent.MaxValue = 100;
            this.neAuszahlungProzent.MinValue = int.MinValue;
            this.neAuszahlungProzent.Name = "neAuszahlungProzent";
            this.neAuszahlungProzent.ReadOnly = false;
            this.neAuszahlungProzent.Size = new System.Drawing.Size(60, 22);
            this.neAuszahlungProzent.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.neAuszahlungProzent.TabIndex = 24;
            this.neAuszahlungProzent.Value = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.neAuszahlungProzent.Validated += new System.EventHandler(this.neAuszahlungProzent_ValueChanged);
            // 
            // infoEffektiverJahreszins
            // 
            this.infoEffektiverJahreszins.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.infoEffektiverJahreszins.BackColor = System.Drawing.Color.Red;
            this.infoEffektiverJahreszins.ForeColor = System.Drawing.Color.Red;
            this.infoEffektiverJahreszins.Location = new System.Drawing.Point(192, 67);
            this.infoEffektiverJahreszins.Name = "infoEffektiverJahreszins";
            this.infoEffektiverJahreszins.Size = new System.Drawing.Size(22, 22);
            this.infoEffektiverJahreszins.TabIndex = 39;
            this.infoEffektiverJahreszins.TabStop = false;
            this.infoEffektiverJahreszins.Tag = "infoButton";
            this.infoEffektiverJahreszins.Click += new System.EventHandler(this.infoEffektiverJahreszins_Click);
            // 
            // Darlehen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.infoEffektiverJahreszins);
            this.Controls.Add(this.lblZahlungsweise);
            this.Controls.Add(this.cmbZahlungsweise);
            this.Controls.Add(this.label11);
            this.Controls.Add(this.neZinssatzNachFestschreibung);
            this.Controls.Add(this.label10);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.neZinssatzFestJahre);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.neZinssatzEffektiv);
            this.Controls.Add(this.neZinssatzNominal);
            this.Controls.Add(this.Auszahlungsbetrag);
            this.Controls.Add(this.neAuszahlungProzent);
            this.Name = "Darlehen";
            this.Size = new System.Drawing.Size(326, 181);
            ((System.ComponentModel.ISupportInitialize)(this.bindingZahlungsweise)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neZinssatzFestJahre)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		
	}
}
