namespace Tool_UI.BRASANOR.ApplicationControls
{
    partial class PersonenDaten
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.grpBerater = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtFaxnummerBerater = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtTelefonnummerBerater = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtNameBerater = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtVornameBerater = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.cmbAnredeBerater = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblFaxNummerBerater = new Infragistics.Win.Misc.UltraLabel();
            this.lblTelefonnummerBerater = new Infragistics.Win.Misc.UltraLabel();
            this.lblNameBerater = new Infragistics.Win.Misc.UltraLabel();
            this.lblVornameBerater = new Infragistics.Win.Misc.UltraLabel();
            this.lblAnredeBerater = new Infragistics.Win.Misc.UltraLabel();
            this.grpInteressent = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkFirmenkunde = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVerheiratet = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lblGeburtsdatumInteressent = new Infragistics.Win.Misc.UltraLabel();
            this.GeburtsdatumInteressent = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.txtNameInteressent = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtVornameInteressent = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.cmbAnredeInteressent = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblNameInteressent = new Infragistics.Win.Misc.UltraLabel();
            this.lblVornameInteressent = new Infragistics.Win.Misc.UltraLabel();
            this.lblAnredeInteressent = new Infragistics.Win.Misc.UltraLabel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.richTextBox1 = new System.Windows.Forms.RichTextBox();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.bindingBundesland = new System.Windows.Forms.BindingSource();
            this.cbBundesland = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.chkKirchensteuerpflichtig = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grpBerater)).BeginInit();
            this.grpBerater.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFaxnummerBerater)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefonnummerBerater)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameBerater)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornameBerater)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cmbAnredeBerater)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInteressent)).BeginInit();
            this.grpInteressent.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkFirmenkunde)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVerheiratet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornameInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cmbAnredeInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBundesland)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKirchensteuerpflichtig)).BeginInit();
            this.SuspendLayout();
            // 
            // grpBerater
            // 
            this.grpBerater.Controls.Add(this.txtFaxnummerBerater);
            this.grpBerater.Controls.Add(this.txtTelefonnummerBerater);
            this.grpBerater.Controls.Add(this.txtNameBerater);
            this.grpBerater.Controls.Add(this.txtVornameBerater);
            this.grpBerater.Controls.Add(this.cmbAnredeBerater);
            this.grpBerater.Controls.Add(this.lblFaxNummerBerater);
            this.grpBerater.Controls.Add(this.lblTelefonnummerBerater);
            this.grpBerater.Controls.Add(this.lblNameBerater);
            this.grpBerater.Controls.Add(this.lblVornameBerater);
            this.grpBerater.Controls.Add(this.lblAnredeBerater);
            this.grpBerater.Location = new System.Drawing.Point(19, 14);
            this.grpBerater.Name = "grpBerater";
            this.grpBerater.Size = new System.Drawing.Size(368, 159);
            this.grpBerater.TabIndex = 0;
            this.grpBerater.Text = "Berater";
            // 
            // txtFaxnummerBerater
            // 
            this.txtFaxnummerBerater.Location = new System.Drawing.Point(163, 124);
            this.txtFaxnummerBerater.Name = "txtFaxnummerBerater";
            this.txtFaxnummerBerater.Size = new System.Drawing.Size(184, 21);
            this.txtFaxnummerBerater.TabIndex = 9;
            this.txtFaxnummerBerater.Validated += new System.EventHandler(this.txtFaxnummerBerater_Validated);
            // 
            // txtTelefonnummerBerater
            // 
            this.txtTelefonnummerBerater.Location = new System.Drawing.Point(163, 98);
            this.txtTelefonnummerBerater.Name = "txtTelefonnummerBerater";
            this.txtTelefonnummerBerater.Size = new System.Drawing.Size(184, 21);
            this.txtTelefonnummerBerater.TabIndex = 7;
            this.txtTelefonnummerBerater.Tag = "";
            this.txtTelefonnummerBerater.Validated += new System.EventHandler(this.txtTelefonnummerBerater_Validated);
            // 
            // txtNameBerater
            // 
            this.txtNameBerater.Location = new System.Drawing.Point(163, 72);
            this.txtNameBerater.Name = "txtNameBerater";
            this.txtNameBerater.Size = new System.Drawing.Size(184, 21);
            this.txtNameBerater.TabIndex = 5;
            this.txtNameBerater.Tag = "";
            this.txtNameBerater.Validated += new System.EventHandler(this.txtNameBerater_Validated);
            // 
            // txtVornameBerater
            // 
            this.txtVornameBerater.Location = new System.Drawing.Point(163, 46);
            this.txtVornameBerater.Name = "txtVornameBerater";
            this.txtVornameBerater.Size = new System.Drawing.Size(184, 21);
            this.txtVornameBerater.TabIndex = 3;
            this.txtVornameBerater.Tag = "";
            this.txtVornameBerater.Validated += new System.EventHandler(this.txtVornameBerater_Validated);
            // 
            // cmbAnredeBerater
            // 
            this.cmbAnredeBerater.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cmbAnredeBerater.Location = new System.Drawing.Point(163, 19);
            this.cmbAnredeBerater.Name = "cmbAnredeBerater";
            this.cmbAnredeBerater.Size = new System.Drawing.Size(72, 21);
            this.cmbAnredeBerater.TabIndex = 1;
            this.cmbAnredeBerater.ValueChanged += new System.EventHandler(this.cmbAnredeBerater_SelectedIndexChanged);
            // 
            // lblFaxNummerBerater
            // 
            this.lblFaxNummerBerater.AutoSize = true;
            this.lblFaxNummerBerater.Location = new System.Drawing.Point(13, 127);
            this.lblFaxNummerBerater.Name = "lblFaxNummerBerater";
            this.lblFaxNummerBerater.Size = new System.Drawing.Size(65, 14);
            this.lblFaxNummerBerater.TabIndex = 8;
            this.lblFaxNummerBerater.Text = "Faxnummer";
            // 
            // lblTelefonnummerBerater
            // 
            this.lblTelefonnummerBerater.AutoSize = true;
            this.lblTelefonnummerBerater.Location = new System.Drawing.Point(13, 101);
            this.lblTelefonnummerBerater.Name = "lblTelefonnummerBerater";
            this.lblTelefonnummerBerater.Size = new System.Drawing.Size(84, 14);
            this.lblTelefonnummerBerater.TabIndex = 6;
            this.lblTelefonnummerBerater.Text = "Telefonnummer";
            // 
            // lblNameBerater
            // 
            this.lblNameBerater.AutoSize = true;
            this.lblNameBerater.Location = new System.Drawing.Point(13, 75);
            this.lblNameBerater.Name = "lblNameBerater";
            this.lblNameBerater.Size = new System.Drawing.Size(34, 14);
            this.lblNameBerater.TabIndex = 4;
            this.lblNameBerater.Text = "Name";
            // 
            // lblVornameBerater
            // 
            this.lblVornameBerater.AutoSize = true;
            this.lblVornameBerater.Location = new System.Drawing.Point(13, 49);
            this.lblVornameBerater.Name = "lblVornameBerater";
            this.lblVornameBerater.Size = new System.Drawing.Size(50, 14);
            this.lblVornameBerater.TabIndex = 2;
            this.lblVornameBerater.Text = "Vorname";
            // 
            // lblAnredeBerater
            // 
            this.lblAnredeBerater.AutoSize = true;
            this.lblAnredeBerater.Location = new System.Drawing.Point(13, 22);
            this.lblAnredeBerater.Name = "lblAnredeBerater";
            this.lblAnredeBerater.Size = new System.Drawing.Size(41, 14);
            this.lblAnredeBerater.TabIndex = 0;
            this.lblAnredeBerater.Text = "Anrede";
            // 
            // grpInteressent
            // 
            this.grpInteressent.Controls.Add(this.label3);
            this.grpInteressent.Controls.Add(this.cbBundesland);
            this.grpInteressent.Controls.Add(this.chkFirmenkunde);
            this.grpInteressent.Controls.Add(this.chkKirchensteuerpflichtig);
            this.grpInteressent.Controls.Add(this.chkVerheiratet);
            this.grpInteressent.Controls.Add(this.lblGeburtsdatumInteressent);
            this.grpInteressent.Controls.Add(this.GeburtsdatumInteressent);
            this.grpInteressent.Controls.Add(this.txtNameInteressent);
            this.grpInteressent.Controls.Add(this.txtVornameInteressent);
            this.grpInteressent.Controls.Add(this.cmbAnredeInteressent);
            this.grpInteressent.Controls.Add(this.lblNameInteressent);
            this.grpInteressent.Controls.Add(this.lblVornameInteressent);
            this.grpInteressent.Controls.Add(this.lblAnredeInteressent);
            this.grpInteressent.Location = new System.Drawing.Point(19, 184);
            this.grpInteressent.Name = "grpInteressent";
            this.grpInteressent.Size = new System.Drawing.Size(368, 249);
            this.grpInteressent.TabIndex = 2;
            this.grpInteressent.Text = "Interessent";
            // 
            // chkFirmenkunde
            // 
            this.chkFirmenkunde.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkFirmenkunde.Location = new System.Drawing.Point(13, 147);
            this.chkFirmenkunde.Name = "chkFirmenkunde";
            this.chkFirmenkunde.Size = new System.Drawing.Size(163, 24);
            this.chkFirmenkunde.TabIndex = 9;
            this.chkFirmenkunde.Text = "Firmenkunde";
            this.chkFirmenkunde.CheckedChanged += new System.EventHandler(this.chkFirmenkunde_CheckedChanged);
            // 
            // chkVerheiratet
            // 
            this.chkVerheiratet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVerheiratet.Location = new System.Drawing.Point(13, 124);
            this.chkVerheiratet.Name = "chkVerheiratet";
            this.chkVerheiratet.Size = new System.Drawing.Size(163, 24);
            this.chkVerheiratet.TabIndex = 8;
            this.chkVerheiratet.Text = "Verheiratet/verpartnert";
            this.chkVerheiratet.CheckedChanged += new System.EventHandler(this.chkVerheiratet_CheckedChanged);
            // 
            // lblGeburtsdatumInteressent
            // 
            this.lblGeburtsdatumInteressent.AutoSize = true;
            this.lblGeburtsdatumInteressent.Location = new System.Drawing.Point(13, 101);
            this.lblGeburtsdatumInteressent.Name = "lblGeburtsdatumInteressent";
            this.lblGeburtsdatumInteressent.Size = new System.Drawing.Size(76, 14);
            this.lblGeburtsdatumInteressent.TabIndex = 6;
            this.lblGeburtsdatumInteressent.Text = "Geburtsdatum";
            // 
            // GeburtsdatumInteressent
            // 
            this.GeburtsdatumInteressent.DateTime = new System.DateTime(1980, 1, 1, 0, 0, 0, 0);
            this.GeburtsdatumInteressent.Location = new System.Drawing.Point(163, 98);
            this.GeburtsdatumInteressent.Name = "GeburtsdatumInteressent";
            this.GeburtsdatumInteressent.Size = new System.Drawing.Size(109, 21);
            this.GeburtsdatumInteressent.TabIndex = 7;
            this.GeburtsdatumInteressent.Tag = "";
            this.GeburtsdatumInteressent.Value = new System.DateTime(1980, 1, 1, 0, 0, 0, 0);
            this.GeburtsdatumInteressent.Validated += new System.EventHandler(this.GeburtsdatumInteressent_Validated);
            // 
            // txtNameInteressent
            // 
            this.txtNameInteressent.Location = new System.Drawing.Point(163, 72);
            this.txtNameInteressent.Name = "txtNameInteressent";
            this.txtNameInteressent.Size = new System.Drawing.Size(184, 21);
            this.txtNameInteressent.TabIndex = 5;
            this.txtNameInteressent.Tag = "";
            this.txtNameInteressent.Validated += new System.EventHandler(this.txtNameInteressent_Validated);
            // 
            // txtVornameInteressent
            // 
            this.txtVornameInteressent.Location = new System.Drawing.Point(163, 46);
            this.txtVornameInteressent.Name = "txtVornameInteressent";
            this.txtVornameInteressent.Size = new System.Drawing.Size(184, 21);
            this.txtVornameInteressent.TabIndex = 3;
            this.txtVornameInteressent.Tag = "";
            this.txtVornameInteressent.Validated += new System.EventHandler(this.txtVornameInteressent_Validated);
            // 
            // cmbAnredeInteressent
            // 
            this.cmbAnredeInteressent.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cmbAnredeInteressent.Location = new System.Drawing.Point(163, 19);
            this.cmbAnredeInteressent.Name = "cmbAnredeInteressent";
            this.cmbAnredeInteressent.Size = new System.Drawing.Size(72, 21);
            this.cmbAnredeInteressent.TabIndex = 1;
            this.cmbAnredeInteressent.ValueChanged += new System.EventHandler(this.cmbAnredeInteressent_SelectedIndexChanged);
            // 
            // lblNameInteressent
            // 
            this.lblNameInteressent.AutoSize = true;
            this.lblNameInteressent.Location = new System.Drawing.Point(13, 75);
            this.lblNameInteressent.Name = "lblNameInteressent";
            this.lblNameInteressent.Size = new System.Drawing.Size(34, 14);
            this.lblNameInteressent.TabIndex = 4;
            this.lblNameInteressent.Text = "Name";
            // 
            // lblVornameInteressent
            // 
            this.lblVornameInteressent.AutoSize = true;
            this.lblVornameInteressent.Location = new System.Drawing.Point(13, 49);
            this.lblVornameInteressent.Name = "lblVornameInteressent";
            this.lblVornameInteressent.Size = new System.Drawing.Size(50, 14);
            this.lblVornameInteressent.TabIndex = 2;
            this.lblVornameInteressent.Text = "Vorname";
            // 
            // lblAnredeInteressent
            // 
            this.lblAnredeInteressent.AutoSize = true;
            this.lblAnredeInteressent.Location = new System.Drawing.Point(13, 22);
            this.lblAnredeInteressent.Name = "lblAnredeInteressent";
            this.lblAnredeInteressent.Size = new System.Drawing.Size(41, 14);
            this.lblAnredeInteressent.TabIndex = 0;
            this.lblAnredeInteressent.Text = "Anrede";
            // 
            // lblHinweis
            // 
            this.lblHinweis.AutoSize = true;
            this.lblHinweis.BackColorInternal = System.Drawing.Color.White;
            this.lblHinweis.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblHinweis.ForeColor = System.Drawing.Color.Red;
            this.lblHinweis.Location = new System.Drawing.Point(5, 6);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(330, 16);
            this.lblHinweis.TabIndex = 33;
            this.lblHinweis.Tag = "ignore";
            this.lblHinweis.Text = "Bitte füllen Sie alle blau markierten Felder aus!";
            // 
            // richTextBox1
            // 
            this.richTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.richTextBox1.BackColor = System.Drawing.Color.White;
            this.richTextBox1.Location = new System.Drawing.Point(11, 19);
            this.richTextBox1.Name = "richTextBox1";
            this.richTextBox1.ReadOnly = true;
            this.richTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical;
            this.richTextBox1.Size = new System.Drawing.Size(344, 323);
            this.richTextBox1.TabIndex = 36;
            this.richTextBox1.TabStop = false;
            this.richTextBox1.Tag = "";
            this.richTextBox1.Text = "";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.richTextBox1);
            this.groupBox1.Location = new System.Drawing.Point(393, 14);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(368, 354);
            this.groupBox1.TabIndex = 37;
            this.groupBox1.Text = "Wichtiger Beratungshinweis";
            // 
            // bindingBundesland
            // 
            this.bindingBundesland.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // cbBundesland
            // 
            this.cbBundesland.DataSource = this.bindingBundesland;
            this.cbBundesland.DisplayMember = "Value";
            this.cbBundesland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBundesland.Location = new System.Drawing.Point(163, 204);
            this.cbBundesland.Name = "cbBundesland";
            this.cbBundesland.Size = new System.Drawing.Size(184, 21);
            this.cbBundesland.TabIndex = 39;
            this.cbBundesland.ValueMember = "Key";
            this.cbBundesland.ValueChanged += new System.EventHandler(this.cbBundesland_ValueChanged);
            // 
            // chkKirchensteuerpflichtig
            // 
            appearance1.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.chkKirchensteuerpflichtig.Appearance = appearance1;
            this.chkKirchensteuerpflichtig.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKirchensteuerpflichtig.Checked = true;
            this.chkKirchensteuerpflichtig.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkKirchensteuerpflichtig.Location = new System.Drawing.Point(13, 174);
            this.chkKirchensteuerpflichtig.Name = "chkKirchensteuerpflichtig";
            this.chkKirchensteuerpflichtig.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.chkKirchensteuerpflichtig.Size = new System.Drawing.Size(163, 24);
            this.chkKirchensteuerpflichtig.TabIndex = 38;
            this.chkKirchensteuerpflichtig.Text = "Kirchensteuerpflichtig";
            this.chkKirchensteuerpflichtig.CheckedChanged += new System.EventHandler(this.chkKirchensteuerpflichtig_CheckedChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(13, 208);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(141, 23);
            this.label3.TabIndex = 40;
            this.label3.Text = "Bundesland";
            // 
            // PersonenDaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpBerater);
            this.Controls.Add(this.grpInteressent);
            this.Controls.Add(this.groupBox1);
            this.Name = "PersonenDaten";
            this.Size = new System.Drawing.Size(784, 639);
            this.Load += new System.EventHandler(this.PersonenDaten_Load);
            ((System.ComponentModel.ISupportInitialize)(this.grpBerater)).EndInit();
            this.grpBerater.ResumeLayout(false);
            this.grpBerater.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFaxnummerBerater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtTelefonnummerBerater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameBerater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornameBerater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cmbAnredeBerater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpInteressent)).EndInit();
            this.grpInteressent.ResumeLayout(false);
            this.grpInteressent.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkFirmenkunde)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVerheiratet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtVornameInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cmbAnredeInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbBundesland)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKirchensteuerpflichtig)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox grpBerater;
        private Infragistics.Win.Misc.UltraLabel lblFaxNummerBerater;
        private Infragistics.Win.Misc.UltraLabel lblTelefonnummerBerater;
        private Infragistics.Win.Misc.UltraLabel lblNameBerater;
        private Infragistics.Win.Misc.UltraLabel lblVornameBerater;
        private Infragistics.Win.Misc.UltraLabel lblAnredeBerater;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtFaxnummerBerater;
        
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cmbAnredeBerater;
        private Infragistics.Win.Misc.UltraGroupBox grpInteressent;

        private Infragistics.Win.UltraWinEditors.UltraComboEditor cmbAnredeInteressent;
        private Infragistics.Win.Misc.UltraLabel lblNameInteressent;
        private Infragistics.Win.Misc.UltraLabel lblVornameInteressent;
        private Infragistics.Win.Misc.UltraLabel lblAnredeInteressent;
        private Infragistics.Win.Misc.UltraLabel lblGeburtsdatumInteressent;
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor GeburtsdatumInteressent;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVerheiratet;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtNameBerater;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtVornameBerater;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtNameInteressent;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtVornameInteressent;
        protected Infragistics.Win.Misc.UltraLabel lblHinweis;
        protected Infragistics.Win.Misc.UltraGroupBox groupBox1;
        protected System.Windows.Forms.RichTextBox richTextBox1;
        protected Infragistics.Win.UltraWinEditors.UltraTextEditor txtTelefonnummerBerater;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkFirmenkunde;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbBundesland;
        private System.Windows.Forms.BindingSource bindingBundesland;
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKirchensteuerpflichtig;
        protected Infragistics.Win.Misc.UltraLabel label3;
    }
}
