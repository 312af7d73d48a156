using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Beraterdaten
{
    partial class EingabeRegisterstelle
    {
        private System.ComponentModel.IContainer components = null;

       
        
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
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpRegisterstelle = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblRegistriernummerRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtRegisternummerRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblFaxRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtFaxRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblTelefonRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtTelefon1Registerstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblInternetRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtInternetRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblPostfachRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtPostfachRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblOrtRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtOrtRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblPLZRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtPLZRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtHausnummerRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblStrasseRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtStrasseRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblNameRegisterstelle = new Infragistics.Win.Misc.UltraLabel();
            this.txtNameRegisterstelle = new Infragistics.Win.UltraWinEditors.UltraTextEditor();

            this.grpRegisterstelle.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpRegisterstelle
            // 
            this.grpRegisterstelle.Controls.Add(this.lblRegistriernummerRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtRegisternummerRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblFaxRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtFaxRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblTelefonRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtTelefon1Registerstelle);
            this.grpRegisterstelle.Controls.Add(this.lblInternetRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtInternetRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblPostfachRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtPostfachRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblOrtRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtOrtRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblPLZRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtPLZRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtHausnummerRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblStrasseRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtStrasseRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.lblNameRegisterstelle);
            this.grpRegisterstelle.Controls.Add(this.txtNameRegisterstelle);
            this.grpRegisterstelle.Location = new System.Drawing.Point(15, 3);
            this.grpRegisterstelle.Name = "grpRegisterstelle";
            this.grpRegisterstelle.Size = new System.Drawing.Size(500, 260);
            this.grpRegisterstelle.TabIndex = 1;
            this.grpRegisterstelle.TabStop = false;
            this.grpRegisterstelle.Text = "Registerstelle (falls bekannt)";
            // 
            // lblRegistriernummerRegisterstelle
            // 
            this.lblRegistriernummerRegisterstelle.AutoSize = true;
            this.lblRegistriernummerRegisterstelle.Location = new System.Drawing.Point(18, 229);
            this.lblRegistriernummerRegisterstelle.Name = "lblRegistriernummerRegisterstelle";
            this.lblRegistriernummerRegisterstelle.Size = new System.Drawing.Size(83, 13);
            this.lblRegistriernummerRegisterstelle.TabIndex = 47;
            this.lblRegistriernummerRegisterstelle.Text = "Registernummer";
            this.lblRegistriernummerRegisterstelle.Click += new System.EventHandler(this.lblRegistriernummerRegisterstelle_Click);
            // 
            // txtRegisternummerRegisterstelle
            // 
            this.txtRegisternummerRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtRegisternummerRegisterstelle.Location = new System.Drawing.Point(172, 226);
            this.txtRegisternummerRegisterstelle.Name = "txtRegisternummerRegisterstelle";
            this.txtRegisternummerRegisterstelle.Size = new System.Drawing.Size(310, 20);
            this.txtRegisternummerRegisterstelle.TabIndex = 10;
            this.txtRegisternummerRegisterstelle.TextChanged += new System.EventHandler(this.txtRegisternummerRegisterstelle_TextChanged);
            this.txtRegisternummerRegisterstelle.Validated += new System.EventHandler(this.txtRegisternummerRegisterstelle_Validated);
            // 
            // lblFaxRegisterstelle
            // 
            this.lblFaxRegisterstelle.AutoSize = true;
            this.lblFaxRegisterstelle.Location = new System.Drawing.Point(18, 203);
            this.lblFaxRegisterstelle.Name = "lblFaxRegisterstelle";
            this.lblFaxRegisterstelle.Size = new System.Drawing.Size(24, 13);
            this.lblFaxRegisterstelle.TabIndex = 45;
            this.lblFaxRegisterstelle.Text = "Fax";
            // 
            // txtFaxRegisterstelle
            // 
            this.txtFaxRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtFaxRegisterstelle.Location = new System.Drawing.Point(172, 200);
            this.txtFaxRegisterstelle.Name = "txtFaxRegisterstelle";
            this.txtFaxRegisterstelle.Size = new System.Drawing.Size(310, 20);
            this.txtFaxRegisterstelle.TabIndex = 9;
            this.txtFaxRegisterstelle.Validated += new System.EventHandler(this.txtFaxRegisterstelle_Validated);
            // 
            // lblTelefonRegisterstelle
            // 
            this.lblTelefonRegisterstelle.AutoSize = true;
            this.lblTelefonRegisterstelle.Location = new System.Drawing.Point(18, 177);
            this.lblTelefonRegisterstelle.Name = "lblTelefonRegisterstelle";
            this.lblTelefonRegisterstelle.Size = new System.Drawing.Size(43, 13);
            this.lblTelefonRegisterstelle.TabIndex = 44;
            this.lblTelefonRegisterstelle.Text = "Telefon";
            // 
            // txtTelefon1Registerstelle
            // 
            this.txtTelefon1Registerstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtTelefon1Registerstelle.Location = new System.Drawing.Point(172, 174);
            this.txtTelefon1Registerstelle.Name = "txtTelefon1Registerstelle";
            this.txtTelefon1Registerstelle.Size = new System.Drawing.Size(310, 20);
            this.txtTelefon1Registerstelle.TabIndex = 8;
            this.txtTelefon1Registerstelle.Validated += new System.EventHandler(this.txtTelefon1Registerstelle_Validated);
            // 
            // lblInternetRegisterstelle
            // 
            this.lblInternetRegisterstelle.AutoSize = true;
            this.lblInternetRegisterstelle.Location = new System.Drawing.Point(18, 151);
            this.lblInternetRegisterstelle.Name = "lblInternetRegisterstelle";
            this.lblInternetRegisterstelle.Size = new System.Drawing.Size(43, 13);
            this.lblInternetRegisterstelle.TabIndex = 41;
            this.lblInternetRegisterstelle.Text = "Internet";
            // 
            // txtInternetRegisterstelle
            // 
            this.txtInternetRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtInternetRegisterstelle.Location = new System.Drawing.Point(172, 148);
            this.txtInternetRegisterstelle.Name = "txtInternetRegisterstelle";
            this.txtInternetRegisterstelle.Size = new System.Drawing.Size(310, 20);
            this.txtInternetRegisterstelle.TabIndex = 7;
            this.txtInternetRegisterstelle.Validated += new System.EventHandler(this.txtInternetRegisterstelle_Validated);
            // 
            // lblPostfachRegisterstelle
            // 
            this.lblPostfachRegisterstelle.AutoSize = true;
            this.lblPostfachRegisterstelle.Location = new System.Drawing.Point(18, 72);
            this.lblPostfachRegisterstelle.Name = "lblPostfachRegisterstelle";
            this.lblPostfachRegisterstelle.Size = new System.Drawing.Size(49, 13);
            this.lblPostfachRegisterstelle.TabIndex = 39;
            this.lblPostfachRegisterstelle.Text = "Postfach";
            // 
            // txtPostfachRegisterstelle
            // 
            this.txtPostfachRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtPostfachRegisterstelle.Location = new System.Drawing.Point(172, 70);
            this.txtPostfachRegisterstelle.Name = "txtPostfachRegisterstelle";
            this.txtPostfachRegisterstelle.Size = new System.Drawing.Size(310, 20);
            this.txtPostfachRegisterstelle.TabIndex = 2;
            this.txtPostfachRegisterstelle.Validated += new System.EventHandler(this.txtPostfachRegisterstelle_Validated);
            // 
            // lblOrtRegisterstelle
            // 
            this.lblOrtRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblOrtRegisterstelle.AutoSize = true;
            this.lblOrtRegisterstelle.Location = new System.Drawing.Point(247, 125);
            this.lblOrtRegisterstelle.Name = "lblOrtRegisterstelle";
            this.lblOrtRegisterstelle.Size = new System.Drawing.Size(21, 13);
            this.lblOrtRegisterstelle.TabIndex = 37;
            this.lblOrtRegisterstelle.Text = "Ort";
            // 
            // txtOrtRegisterstelle
            // 
            this.txtOrtRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtOrtRegisterstelle.Location = new System.Drawing.Point(276, 122);
            this.txtOrtRegisterstelle.Name = "txtOrtRegisterstelle";
            this.txtOrtRegisterstelle.Size = new System.Drawing.Size(206, 20);
            this.txtOrtRegisterstelle.TabIndex = 6;
            this.txtOrtRegisterstelle.Validated += new System.EventHandler(this.txtOrtRegisterstelle_Validated);
            // 
            // lblPLZRegisterstelle
            // 
            this.lblPLZRegisterstelle.AutoSize = true;
            this.lblPLZRegisterstelle.Location = new System.Drawing.Point(18, 125);
            this.lblPLZRegisterstelle.Name = "lblPLZRegisterstelle";
            this.lblPLZRegisterstelle.Size = new System.Drawing.Size(27, 13);
            this.lblPLZRegisterstelle.TabIndex = 36;
            this.lblPLZRegisterstelle.Text = "PLZ";
            // 
            // txtPLZRegisterstelle
            // 
            this.txtPLZRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtPLZRegisterstelle.Location = new System.Drawing.Point(172, 122);
            this.txtPLZRegisterstelle.Name = "txtPLZRegisterstelle";
            this.txtPLZRegisterstelle.Size = new System.Drawing.Size(69, 20);
            this.txtPLZRegisterstelle.TabIndex = 5;
            this.txtPLZRegisterstelle.Validated += new System.EventHandler(this.txtPLZRegisterstelle_Validated);
            // 
            // txtHausnummerRegisterstelle
            // 
            this.txtHausnummerRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtHausnummerRegisterstelle.Location = new System.Drawing.Point(436, 96);
            this.txtHausnummerRegisterstelle.Name = "txtHausnummerRegisterstelle";
            this.txtHausnummerRegisterstelle.Size = new System.Drawing.Size(46, 20);
            this.txtHausnummerRegisterstelle.TabIndex = 4;
            this.txtHausnummerRegisterstelle.Validated += new System.EventHandler(this.txtHausnummerRegisterstelle_Validated);
            // 
            // lblStrasseRegisterstelle
            // 
            this.lblStrasseRegisterstelle.AutoSize = true;
            this.lblStrasseRegisterstelle.Location = new System.Drawing.Point(18, 99);
            this.lblStrasseRegisterstelle.Name = "lblStrasseRegisterstelle";
            this.lblStrasseRegisterstelle.Size = new System.Drawing.Size(58, 13);
            this.lblStrasseRegisterstelle.TabIndex = 35;
            this.lblStrasseRegisterstelle.Text = "Straße, Nr.";
            // 
            // txtStrasseRegisterstelle
            // 
            this.txtStrasseRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtStrasseRegisterstelle.Location = new System.Drawing.Point(172, 96);
            this.txtStrasseRegisterstelle.Name = "txtStrasseRegisterstelle";
            this.txtStrasseRegisterstelle.Size = new System.Drawing.Size(256, 20);
            this.txtStrasseRegisterstelle.TabIndex = 3;
            this.txtStrasseRegisterstelle.Validated += new System.EventHandler(this.txtStrasseRegisterstelle_Validated);
            // 
            // lblNameRegisterstelle
            // 
            this.lblNameRegisterstelle.AutoSize = true;
            this.lblNameRegisterstelle.Location = new System.Drawing.Point(18, 47);
            this.lblNameRegisterstelle.Name = "lblNameRegisterstelle";
            this.lblNameRegisterstelle.Size = new System.Drawing.Size(35, 13);
            this.lblNameRegisterstelle.TabIndex = 32;
            this.lblNameRegisterstelle.Text = "Name";
            // 
            // txtNameRegisterstelle
            // 
            this.txtNameRegisterstelle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtNameRegisterstelle.Location = new System.Drawing.Point(172, 44);
            this.txtNameRegisterstelle.Name = "txtNameRegisterstelle";
            this.txtNameRegisterstelle.Size = new System.Drawing.Size(310, 20);
            this.txtNameRegisterstelle.TabIndex = 1;
            this.txtNameRegisterstelle.Validated += new System.EventHandler(this.txtNameRegisterstelle_Validated);
            // 
            // EingabeRegisterstelle
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpRegisterstelle);
            this.Name = "EingabeRegisterstelle";
            this.Padding = new System.Windows.Forms.Padding(15, 0, 15, 0);
            this.Size = new System.Drawing.Size(520, 270);
            this.grpRegisterstelle.ResumeLayout(false);
            this.grpRegisterstelle.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
        private UltraGroupBox grpRegisterstelle;
        protected UltraLabel lblPostfachRegisterstelle;
        protected UltraLabel lblOrtRegisterstelle;
        protected UltraLabel lblPLZRegisterstelle;
        protected UltraLabel lblStrasseRegisterstelle;
        protected UltraLabel lblNameRegisterstelle;
        protected UltraLabel lblInternetRegisterstelle;
        protected UltraLabel lblFaxRegisterstelle;
        protected UltraLabel lblTelefonRegisterstelle;
        protected UltraLabel lblRegistriernummerRegisterstelle;
        public UltraTextEditor txtNameRegisterstelle;
        public UltraTextEditor txtPostfachRegisterstelle;
        public UltraTextEditor txtOrtRegisterstelle;
        public UltraTextEditor txtPLZRegisterstelle;
        public UltraTextEditor txtHausnummerRegisterstelle;
        public UltraTextEditor txtStrasseRegisterstelle;
        public UltraTextEditor txtInternetRegisterstelle;
        public UltraTextEditor txtFaxRegisterstelle;
        public UltraTextEditor txtTelefon1Registerstelle;
        public UltraTextEditor txtRegisternummerRegisterstelle;
    }
}
