/*
 * A dialog for editing the online-update and proxy settings through an embedded
 * OnlineAktualisierung control. The constructor hands the control clones of both settings objects
 * from UserConfigManager, so edits change only the copies. OK writes both copies back to the
 * manager and saves each through its util class; Abbrechen closes and the copies are dropped.
 * Neither button sets DialogResult, so a modal caller gets Cancel in both cases.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Entities;
using Common_Core.UserConfig.Util;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Formular für den Online-Update (auch Proxy). Wird in UserConfig gespeichert.
    /// </summary>
    public class OnlineUpdate : UIDetailmasken
    {
        #region Constructors, Destructors

        /// <summary>
        /// Standard-Konstruktor. Erzeugt eine neue Instanz des Formulars.
        /// Setzt die benötigten Grafikeinstellungen.
        /// </summary>
        public OnlineUpdate()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
	        // Without an application context the constructor stops here: the control gets no
	        // settings and setVisualStyle is skipped.
	        if (AppContextProvider.getApplicationContext() == null)
	        {
		        return;
	        }
        	// Cloning keeps the shared settings unchanged until OK, so closing with Abbrechen
        	// needs no undo.
        	onlineAktualisierung1.CustomSettings =
        		(CustomSettings) UserConfigManager.getInstance().getCustomSettings().Clone();
        	onlineAktualisierung1.ProxySettings =
				(ProxySettings) UserConfigManager.getInstance().getProxySettings().Clone();
            setVisualStyle();
        }

        #endregion

        #region Event Handling

        /// <summary>
        /// OK-Button-Handler. Speichert die Einstellungen und beendet.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
			// The manager is updated first, and then its current object is saved, which is the one
			// just set.
			UserConfigManager.getInstance().setCustomSettings(onlineAktualisierung1.CustomSettings);
			CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
			UserConfigManager.getInstance().setProxySettings(onlineAktualisierung1.ProxySettings);
			ProxySettingsUtil.save(UserConfigManager.getInstance().getProxySettings());
            Close();
        }

        /// <summary>
        /// Abbrechen-Button-Handler. Beendet das Formular.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion
        #region Dispose

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

	    #endregion

        #region Vom Windows Form-Designer generierter Code
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
			this.onlineAktualisierung1 = new Common_UI.CustomControls.OnlineAktualisierung();
			this.pnlHeader.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(537, 32);
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(75, 13);
			this.lblTitel.Text = "Online-Update";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(287, 333);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(150, 333);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// onlineAktualisierung1
			// 
			this.onlineAktualisierung1.Location = new System.Drawing.Point(14, 45);
			this.onlineAktualisierung1.Name = "onlineAktualisierung1";
			this.onlineAktualisierung1.Size = new System.Drawing.Size(511, 285);
			this.onlineAktualisierung1.TabIndex = 7;
			// 
			// OnlineUpdate
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(537, 371);
			this.Controls.Add(this.onlineAktualisierung1);
			this.Name = "OnlineUpdate";
			this.Text = "Online-Update";
			this.Titel = "Online-Update";
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.onlineAktualisierung1, 0);
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.ResumeLayout(false);

        }
		/// <summary>
		/// Declared internal, so other code in the assembly can reach the embedded control.
		/// </summary>
		internal Common_UI.CustomControls.OnlineAktualisierung onlineAktualisierung1;
        #endregion
    }
}
