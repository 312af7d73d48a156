namespace Common_UI.CustomControls
{
    partial class ProxyEinstellungen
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


        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtUser;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPassword;
        private Common_UI.Components.Input.IntegerInput txtProxyPort;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProxyAdresse;
        private Infragistics.Win.Misc.UltraLabel lblPort;
        private Infragistics.Win.Misc.UltraLabel lblAdresse;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUseProxy;
        private Infragistics.Win.Misc.UltraLabel lblUser;
        private Infragistics.Win.Misc.UltraLabel lblPassword;

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            this.txtProxyPort = new Common_UI.Components.Input.IntegerInput();
            this.txtProxyAdresse = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblPort = new Infragistics.Win.Misc.UltraLabel();
            this.lblAdresse = new Infragistics.Win.Misc.UltraLabel();
            this.chkUseProxy = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.txtUser = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblUser = new Infragistics.Win.Misc.UltraLabel();
            this.txtPassword = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblPassword = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.txtProxyPort)).BeginInit();
            this.SuspendLayout();
            // 
            // txtProxyPort
            // 
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.txtProxyPort.Appearance = appearance14;
            this.txtProxyPort.AutoSize = false;
            this.txtProxyPort.Location = new System.Drawing.Point(341, 29);
            this.txtProxyPort.MaxValue = 65535;
            this.txtProxyPort.MinValue = 0;
            this.txtProxyPort.Name = "txtProxyPort";
            this.txtProxyPort.PromptChar = ' ';
            this.txtProxyPort.Size = new System.Drawing.Size(48, 20);
            this.txtProxyPort.TabIndex = 13;
            this.txtProxyPort.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.txtProxyPort.Visible = false;
            this.txtProxyPort.Validated += new System.EventHandler(this.txtProxyPort_Validated);
            // 
            // txtProxyAdresse
            // 
            this.txtProxyAdresse.Location = new System.Drawing.Point(84, 29);
            this.txtProxyAdresse.Name = "txtProxyAdresse";
            this.txtProxyAdresse.Size = new System.Drawing.Size(168, 20);
            this.txtProxyAdresse.TabIndex = 11;
            this.txtProxyAdresse.Visible = false;
            this.txtProxyAdresse.Validated += new System.EventHandler(this.txtProxyAdresse_Validated);
            // 
            // lblPort
            // 
            this.lblPort.Location = new System.Drawing.Point(256, 29);
            this.lblPort.Name = "lblPort";
            this.lblPort.Size = new System.Drawing.Size(78, 22);
            this.lblPort.TabIndex = 12;
            this.lblPort.Text = "Port (HTTP)";
            this.lblPort.Visible = false;
            // 
            // lblAdresse
            // 
            this.lblAdresse.Location = new System.Drawing.Point(3, 29);
            this.lblAdresse.Name = "lblAdresse";
            this.lblAdresse.Size = new System.Drawing.Size(68, 22);
            this.lblAdresse.TabIndex = 10;
            this.lblAdresse.Text = "Adresse";
            this.lblAdresse.Visible = false;
            // 
            // chkUseProxy
            // 
            this.chkUseProxy.Location = new System.Drawing.Point(3, 3);
            this.chkUseProxy.Name = "chkUseProxy";
            this.chkUseProxy.Size = new System.Drawing.Size(362, 22);
            this.chkUseProxy.TabIndex = 9;
            this.chkUseProxy.Text = "Verbindung ins Internet über Proxy-Server";
            this.chkUseProxy.CheckedChanged += new System.EventHandler(this.chkUseProxy_CheckedChanged);
            // 
            // txtUser
            // 
            this.txtUser.Location = new System.Drawing.Point(84, 55);
            this.txtUser.Name = "txtUser";
            this.txtUser.Size = new System.Drawing.Size(168, 20);
            this.txtUser.TabIndex = 15;
            this.txtUser.Visible = false;
            this.txtUser.Validated += new System.EventHandler(this.txtUser_Validated);
            // 
            // lblUser
            // 
            this.lblUser.Location = new System.Drawing.Point(3, 55);
            this.lblUser.Name = "lblUser";
            this.lblUser.Size = new System.Drawing.Size(68, 22);
            this.lblUser.TabIndex = 14;
            this.lblUser.Text = "User";
            this.lblUser.Visible = false;
            // 
            // txtPassword
            // 
            this.txtPassword.Location = new System.Drawing.Point(84, 81);
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.PasswordChar = '*';
            this.txtPassword.Size = new System.Drawing.Size(168, 20);
            this.txtPassword.TabIndex = 17;
            this.txtPassword.Visible = false;
            this.txtPassword.Validated += new System.EventHandler(this.txtPassword_Validated);
            // 
            // lblPassword
            // 
            this.lblPassword.Location = new System.Drawing.Point(3, 81);
            this.lblPassword.Name = "lblPassword";
            this.lblPassword.Size = new System.Drawing.Size(68, 22);
            this.lblPassword.TabIndex = 16;
            this.lblPassword.Text = "Passwort";
            this.lblPassword.Visible = false;
            // 
            // ProxyEinstellungen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.txtPassword);
            this.Controls.Add(this.lblPassword);
            this.Controls.Add(this.txtUser);
            this.Controls.Add(this.lblUser);
            this.Controls.Add(this.txtProxyPort);
            this.Controls.Add(this.txtProxyAdresse);
            this.Controls.Add(this.lblPort);
            this.Controls.Add(this.lblAdresse);
            this.Controls.Add(this.chkUseProxy);
            this.Name = "ProxyEinstellungen";
            this.Size = new System.Drawing.Size(401, 115);
            ((System.ComponentModel.ISupportInitialize)(this.txtProxyPort)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion


    }
}
