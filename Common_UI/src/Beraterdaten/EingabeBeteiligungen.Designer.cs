namespace Common_UI.Beraterdaten
{
    partial class EingabeBeteiligungen
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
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
            this.pnlCenter = new Infragistics.Win.Misc.UltraPanel();
            this.grpBeteiligungenMutterVersicherungsunternehmen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlMutterunternehmen = new Infragistics.Win.Misc.UltraPanel();
            this.rdbIndirekteBeteiligung = new System.Windows.Forms.RadioButton();
            this.rdbDirekteBeteiligung = new System.Windows.Forms.RadioButton();
            this.lblMutterVersicherungsunternehmen = new Infragistics.Win.Misc.UltraLabel();
            this.lblArtBeteiligung = new Infragistics.Win.Misc.UltraLabel();
            this.txtNameUnternehmen = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkUnternehmenStimmrecht = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkUnternehmenKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkMutterStimmrecht = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkMutterKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlBottom = new Infragistics.Win.Misc.UltraPanel();
            this.grpBeteiligungenAnVersicherungsunternehmen = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlNameVersicherungsunternehmen = new Infragistics.Win.Misc.UltraPanel();
            this.lblNameVersicherungsunternehmen = new Infragistics.Win.Misc.UltraLabel();
            this.txtNameVermittlungsFirmaVersicherungsunternehmen = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkVermittlungsFirmaStimmrecht = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkVermittlungsFirmaKapital = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeteiligungenMutterVersicherungsunternehmen)).BeginInit();
            this.grpBeteiligungenMutterVersicherungsunternehmen.SuspendLayout();
            this.pnlMutterunternehmen.ClientArea.SuspendLayout();
            this.pnlMutterunternehmen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameUnternehmen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnternehmenStimmrecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnternehmenKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkMutterStimmrecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkMutterKapital)).BeginInit();
            this.pnlBottom.ClientArea.SuspendLayout();
            this.pnlBottom.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeteiligungenAnVersicherungsunternehmen)).BeginInit();
            this.grpBeteiligungenAnVersicherungsunternehmen.SuspendLayout();
            this.pnlNameVersicherungsunternehmen.ClientArea.SuspendLayout();
            this.pnlNameVersicherungsunternehmen.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNameVermittlungsFirmaVersicherungsunternehmen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlungsFirmaStimmrecht)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlungsFirmaKapital)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlCenter
            // 
            // 
            // pnlCenter.ClientArea
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.grpBeteiligungenMutterVersicherungsunternehmen);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(15);
            this.pnlCenter.Size = new System.Drawing.Size(680, 283);
            this.pnlCenter.TabIndex = 0;
            // 
            // grpBeteiligungenMutterVersicherungsunternehmen
            // 
            this.grpBeteiligungenMutterVersicherungsunternehmen.Controls.Add(this.pnlMutterunternehmen);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Controls.Add(this.chkUnternehmenStimmrecht);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Controls.Add(this.chkUnternehmenKapital);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Controls.Add(this.chkMutterStimmrecht);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Controls.Add(this.chkMutterKapital);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Location = new System.Drawing.Point(15, 15);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Name = "grpBeteiligungenMutterVersicherungsunternehmen";
            this.grpBeteiligungenMutterVersicherungsunternehmen.Padding = new System.Windows.Forms.Padding(15, 20, 15, 20);
            this.grpBeteiligungenMutterVersicherungsunternehmen.Size = new System.Drawing.Size(650, 253);
            this.grpBeteiligungenMutterVersicherungsunternehmen.TabIndex = 1;
            this.grpBeteiligungenMutterVersicherungsunternehmen.Text = "Beteiligungen von Mutter-/ Versicherungsunternehmen";
            // 
            // pnlMutterunternehmen
            // 
            // 
            // pnlMutterunternehmen.ClientArea
            // 
            this.pnlMutterunternehmen.ClientArea.Controls.Add(this.rdbIndirekteBeteiligung);
            this.pnlMutterunternehmen.ClientArea.Controls.Add(this.rdbDirekteBeteiligung);
            this.pnlMutterunternehmen.ClientArea.Controls.Add(this.lblMutterVersicherungsunternehmen);
            this.pnlMutterunternehmen.ClientArea.Controls.Add(this.lblArtBeteiligung);
            this.pnlMutterunternehmen.ClientArea.Controls.Add(this.txtNameUnternehmen);
            this.pnlMutterunternehmen.Location = new System.Drawing.Point(18, 157);
            this.pnlMutterunternehmen.Name = "pnlMutterunternehmen";
            this.pnlMutterunternehmen.Size = new System.Drawing.Size(433, 88);
            this.pnlMutterunternehmen.TabIndex = 5;
            // 
            // rdbIndirekteBeteiligung
            // 
            this.rdbIndirekteBeteiligung.AutoSize = true;
            this.rdbIndirekteBeteiligung.Location = new System.Drawing.Point(126, 66);
            this.rdbIndirekteBeteiligung.Name = "rdbIndirekteBeteiligung";
            this.rdbIndirekteBeteiligung.Size = new System.Drawing.Size(59, 17);
            this.rdbIndirekteBeteiligung.TabIndex = 8;
            this.rdbIndirekteBeteiligung.Text = "indirekt";
            this.rdbIndirekteBeteiligung.CheckedChanged += new System.EventHandler(this.rdbIndirekteBeteiligung_CheckedChanged);
            // 
            // rdbDirekteBeteiligung
            // 
            this.rdbDirekteBeteiligung.AutoSize = true;
            this.rdbDirekteBeteiligung.Location = new System.Drawing.Point(126, 43);
            this.rdbDirekteBeteiligung.Name = "rdbDirekteBeteiligung";
            this.rdbDirekteBeteiligung.Size = new System.Drawing.Size(51, 17);
            this.rdbDirekteBeteiligung.TabIndex = 7;
            this.rdbDirekteBeteiligung.Text = "direkt";
            this.rdbDirekteBeteiligung.CheckedChanged += new System.EventHandler(this.rdbDirekteBeteiligung_CheckedChanged);
            // 
            // lblMutterVersicherungsunternehmen
            // 
            this.lblMutterVersicherungsunternehmen.AutoSize = true;
            this.lblMutterVersicherungsunternehmen.Location = new System.Drawing.Point(3, 0);
            this.lblMutterVersicherungsunternehmen.Name = "lblMutterVersicherungsunternehmen";
            this.lblMutterVersicherungsunternehmen.Size = new System.Drawing.Size(233, 13);
            this.lblMutterVersicherungsunternehmen.TabIndex = 0;
            this.lblMutterVersicherungsunternehmen.Text = "Name des Mutter-/ Versicherungsunternehmens";
            // 
            // lblArtBeteiligung
            // 
            this.lblArtBeteiligung.AutoSize = true;
            this.lblArtBeteiligung.Location = new System.Drawing.Point(3, 45);
            this.lblArtBeteiligung.Name = "lblArtBeteiligung";
            this.lblArtBeteiligung.Size = new System.Drawing.Size(93, 13);
            this.lblArtBeteiligung.TabIndex = 2;
            this.lblArtBeteiligung.Text = "Art der Beteiligung";
            // 
            // txtNameUnternehmen
            // 
            this.txtNameUnternehmen.Location = new System.Drawing.Point(3, 16);
            this.txtNameUnternehmen.Name = "txtNameUnternehmen";
            this.txtNameUnternehmen.Size = new System.Drawing.Size(368, 21);
            this.txtNameUnternehmen.TabIndex = 6;
            this.txtNameUnternehmen.Validated += new System.EventHandler(this.txtNameUnternehmen_Validated);
            // 
            // chkUnternehmenStimmrecht
            // 
            this.chkUnternehmenStimmrecht.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkUnternehmenStimmrecht.Location = new System.Drawing.Point(18, 127);
            this.chkUnternehmenStimmrecht.Name = "chkUnternehmenStimmrecht";
            this.chkUnternehmenStimmrecht.Size = new System.Drawing.Size(614, 24);
            this.chkUnternehmenStimmrecht.TabIndex = 4;
            this.chkUnternehmenStimmrecht.Text = "- Ein Versicherungsunternehmen besitzt mehr als 10% an Stimmrechten Ihres Vermitt" +
                "lungsunternehmens";
            this.chkUnternehmenStimmrecht.CheckedChanged += new System.EventHandler(this.chkUnternehmenStimmrecht_CheckedChanged);
            // 
            // chkUnternehmenKapital
            // 
            this.chkUnternehmenKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkUnternehmenKapital.Location = new System.Drawing.Point(18, 97);
            this.chkUnternehmenKapital.Name = "chkUnternehmenKapital";
            this.chkUnternehmenKapital.Size = new System.Drawing.Size(614, 24);
            this.chkUnternehmenKapital.TabIndex = 3;
            this.chkUnternehmenKapital.Text = "- Ein Versicherungsunternehmen besitzt mehr als 10% am Kapital Ihres Vermittlung" +
                "sunternehmens";
            this.chkUnternehmenKapital.CheckedChanged += new System.EventHandler(this.chkUnternehmenKapital_CheckedChanged);
            // 
            // chkMutterStimmrecht
            // 
            this.chkMutterStimmrecht.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkMutterStimmrecht.Location = new System.Drawing.Point(18, 67);
            this.chkMutterStimmrecht.Name = "chkMutterStimmrecht";
            this.chkMutterStimmrecht.Size = new System.Drawing.Size(614, 24);
            this.chkMutterStimmrecht.TabIndex = 2;
            this.chkMutterStimmrecht.Text = "- Ein Mutterunternehmen besitzt mehr als 10% an Stimmrechten Ihres Vermittlungsun" +
                "ternehmens";
            this.chkMutterStimmrecht.CheckedChanged += new System.EventHandler(this.chkMutterStimmrecht_CheckedChanged);
            // 
            // chkMutterKapital
            // 
            this.chkMutterKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkMutterKapital.Location = new System.Drawing.Point(18, 37);
            this.chkMutterKapital.Name = "chkMutterKapital";
            this.chkMutterKapital.Size = new System.Drawing.Size(614, 24);
            this.chkMutterKapital.TabIndex = 1;
            this.chkMutterKapital.Text = "- Ein Mutterunternehmen besitzt mehr als 10% am Kapital Ihres Vermittlungsunterne" +
                "hmens";
            this.chkMutterKapital.CheckedChanged += new System.EventHandler(this.chkMutterKapital_CheckedChanged);
            // 
            // pnlBottom
            // 
            // 
            // pnlBottom.ClientArea
            // 
            this.pnlBottom.ClientArea.Controls.Add(this.grpBeteiligungenAnVersicherungsunternehmen);
            this.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlBottom.Location = new System.Drawing.Point(0, 283);
            this.pnlBottom.Name = "pnlBottom";
            this.pnlBottom.Padding = new System.Windows.Forms.Padding(15);
            this.pnlBottom.Size = new System.Drawing.Size(680, 181);
            this.pnlBottom.TabIndex = 2;
            // 
            // grpBeteiligungenAnVersicherungsunternehmen
            // 
            this.grpBeteiligungenAnVersicherungsunternehmen.Controls.Add(this.pnlNameVersicherungsunternehmen);
            this.grpBeteiligungenAnVersicherungsunternehmen.Controls.Add(this.chkVermittlungsFirmaStimmrecht);
            this.grpBeteiligungenAnVersicherungsunternehmen.Controls.Add(this.chkVermittlungsFirmaKapital);
            this.grpBeteiligungenAnVersicherungsunternehmen.Location = new System.Drawing.Point(15, 15);
            this.grpBeteiligungenAnVersicherungsunternehmen.Name = "grpBeteiligungenAnVersicherungsunternehmen";
            this.grpBeteiligungenAnVersicherungsunternehmen.Padding = new System.Windows.Forms.Padding(15, 20, 15, 20);
            this.grpBeteiligungenAnVersicherungsunternehmen.Size = new System.Drawing.Size(650, 151);
            this.grpBeteiligungenAnVersicherungsunternehmen.TabIndex = 3;
            this.grpBeteiligungenAnVersicherungsunternehmen.Text = "Beteiligungen an Versicherungsunternehmen";
            // 
            // pnlNameVersicherungsunternehmen
            // 
            // 
            // pnlNameVersicherungsunternehmen.ClientArea
            // 
            this.pnlNameVersicherungsunternehmen.ClientArea.Controls.Add(this.lblNameVersicherungsunternehmen);
            this.pnlNameVersicherungsunternehmen.ClientArea.Controls.Add(this.txtNameVermittlungsFirmaVersicherungsunternehmen);
            this.pnlNameVersicherungsunternehmen.Location = new System.Drawing.Point(18, 96);
            this.pnlNameVersicherungsunternehmen.Name = "pnlNameVersicherungsunternehmen";
            this.pnlNameVersicherungsunternehmen.Size = new System.Drawing.Size(433, 47);
            this.pnlNameVersicherungsunternehmen.TabIndex = 5;
            // 
            // lblNameVersicherungsunternehmen
            // 
            this.lblNameVersicherungsunternehmen.AutoSize = true;
            this.lblNameVersicherungsunternehmen.Location = new System.Drawing.Point(3, 0);
            this.lblNameVersicherungsunternehmen.Name = "lblNameVersicherungsunternehmen";
            this.lblNameVersicherungsunternehmen.Size = new System.Drawing.Size(192, 13);
            this.lblNameVersicherungsunternehmen.TabIndex = 1;
            this.lblNameVersicherungsunternehmen.Text = "Name des Versicherungsunternehmens";
            // 
            // txtNameVermittlungsFirmaVersicherungsunternehmen
            // 
            this.txtNameVermittlungsFirmaVersicherungsunternehmen.Location = new System.Drawing.Point(3, 16);
            this.txtNameVermittlungsFirmaVersicherungsunternehmen.Name = "txtNameVermittlungsFirmaVersicherungsunternehmen";
            this.txtNameVermittlungsFirmaVersicherungsunternehmen.Size = new System.Drawing.Size(368, 21);
            this.txtNameVermittlungsFirmaVersicherungsunternehmen.TabIndex = 6;
            this.txtNameVermittlungsFirmaVersicherungsunternehmen.Validated += new System.EventHandler(this.txtNameVermittlungsFirmaVersicherungsunternehmen_Validated);
            // 
            // chkVermittlungsFirmaStimmrecht
            // 
            this.chkVermittlungsFirmaStimmrecht.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVermittlungsFirmaStimmrecht.Location = new System.Drawing.Point(18, 66);
            this.chkVermittlungsFirmaStimmrecht.Name = "chkVermittlungsFirmaStimmrecht";
            this.chkVermittlungsFirmaStimmrecht.Size = new System.Drawing.Size(614, 24);
            this.chkVermittlungsFirmaStimmrecht.TabIndex = 5;
            this.chkVermittlungsFirmaStimmrecht.Text = "- Ihre Vermittlungsfirma besitzt mehr als 10% an Stimmrechten eines Versicherungsu" +
                "nternehmens";
            this.chkVermittlungsFirmaStimmrecht.CheckedChanged += new System.EventHandler(this.chkVermittlungsFirmaStimmrecht_CheckedChanged);
            // 
            // chkVermittlungsFirmaKapital
            // 
            this.chkVermittlungsFirmaKapital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkVermittlungsFirmaKapital.Location = new System.Drawing.Point(18, 36);
            this.chkVermittlungsFirmaKapital.Name = "chkVermittlungsFirmaKapital";
            this.chkVermittlungsFirmaKapital.Size = new System.Drawing.Size(614, 24);
            this.chkVermittlungsFirmaKapital.TabIndex = 4;
            this.chkVermittlungsFirmaKapital.Text = "- Ihre Vermittlungsfirma besitzt mehr als 10% am Kapital eines Versicherungsuntern" +
                "ehmens";
            this.chkVermittlungsFirmaKapital.CheckedChanged += new System.EventHandler(this.chkVermittlungsFirmaKapital_CheckedChanged);
            // 
            // EingabeBeteiligungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.pnlCenter);
            this.Controls.Add(this.pnlBottom);
            this.Name = "EingabeBeteiligungen";
            this.Size = new System.Drawing.Size(680, 464);
            this.Load += new System.EventHandler(this.EingabeBeteiligungenLoad);
            this.pnlCenter.ClientArea.ResumeLayout(false);
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeteiligungenMutterVersicherungsunternehmen)).EndInit();
            this.grpBeteiligungenMutterVersicherungsunternehmen.ResumeLayout(false);
            this.pnlMutterunternehmen.ClientArea.ResumeLayout(false);
            this.pnlMutterunternehmen.ClientArea.PerformLayout();
            this.pnlMutterunternehmen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtNameUnternehmen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnternehmenStimmrecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkUnternehmenKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkMutterStimmrecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkMutterKapital)).EndInit();
            this.pnlBottom.ClientArea.ResumeLayout(false);
            this.pnlBottom.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpBeteiligungenAnVersicherungsunternehmen)).EndInit();
            this.grpBeteiligungenAnVersicherungsunternehmen.ResumeLayout(false);
            this.pnlNameVersicherungsunternehmen.ClientArea.ResumeLayout(false);
            this.pnlNameVersicherungsunternehmen.ClientArea.PerformLayout();
            this.pnlNameVersicherungsunternehmen.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtNameVermittlungsFirmaVersicherungsunternehmen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlungsFirmaStimmrecht)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkVermittlungsFirmaKapital)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraPanel pnlCenter;
        private Infragistics.Win.Misc.UltraPanel pnlBottom;
        private Infragistics.Win.Misc.UltraGroupBox grpBeteiligungenMutterVersicherungsunternehmen;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUnternehmenStimmrecht;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUnternehmenKapital;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkMutterStimmrecht;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkMutterKapital;
        private Infragistics.Win.Misc.UltraGroupBox grpBeteiligungenAnVersicherungsunternehmen;
        private Infragistics.Win.Misc.UltraLabel lblMutterVersicherungsunternehmen;
        private Infragistics.Win.Misc.UltraLabel lblArtBeteiligung;
        private Infragistics.Win.Misc.UltraPanel pnlNameVersicherungsunternehmen;
        private Infragistics.Win.Misc.UltraLabel lblNameVersicherungsunternehmen;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtNameVermittlungsFirmaVersicherungsunternehmen;
        public Infragistics.Win.UltraWinEditors.UltraTextEditor txtNameUnternehmen;
        public Infragistics.Win.Misc.UltraPanel pnlMutterunternehmen;
        public System.Windows.Forms.RadioButton rdbIndirekteBeteiligung;
        public System.Windows.Forms.RadioButton rdbDirekteBeteiligung;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlungsFirmaStimmrecht;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkVermittlungsFirmaKapital;
    }
}
