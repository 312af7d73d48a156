/*
 * A proxy-only settings dialog. The constructor gives the embedded control a clone of the proxy
 * settings; OK stores that clone in UserConfigManager and saves it through ProxySettingsUtil, and
 * Abbrechen only closes. Unlike OnlineUpdate, this dialog does not check for an application
 * context.
 */
using System;
using System.Windows.Forms;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Entities;
using Common_Core.UserConfig.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;

namespace Common_UI.ApplicationFrames
{
	/// <summary>
	/// Formular für die Proxy-Einstellungen. Wird in UserConfig gespeichert.
	/// </summary>
	public class ProxyEinstellungen : UIDetailmasken
	{
		public ProxyEinstellungen()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			// The clone lets the user's edits stay out of the shared settings until OK.
			this.proxyEinstellungen1.ProxySettings = (ProxySettings) UserConfigManager.getInstance().getProxySettings().Clone();

			setVisualStyle();
		}
		private void btnOk_Click(object sender, EventArgs e)
		{
			// The settings are set before they are saved, so the object written out is the edited
			// copy.
			UserConfigManager.getInstance().setProxySettings(proxyEinstellungen1.ProxySettings);
			ProxySettingsUtil.save(UserConfigManager.getInstance().getProxySettings());
			Close();
		}

		private void btnAbbrechen_Click(object sender, EventArgs e)
		{
			Close();
		}
		#region Dispose

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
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
			this.proxyEinstellungen1 = new Common_UI.CustomControls.ProxyEinstellungen();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.pnlHeader.SuspendLayout();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(447, 32);
			// 
			// lblTitel
			// 
			this.lblTitel.Size = new System.Drawing.Size(99, 13);
			this.lblTitel.Text = "Proxy-Einstellungen";
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(237, 244);
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(113, 244);
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// proxyEinstellungen1
			// 
			this.proxyEinstellungen1.Location = new System.Drawing.Point(18, 21);
			this.proxyEinstellungen1.Name = "proxyEinstellungen1";
			this.proxyEinstellungen1.Size = new System.Drawing.Size(398, 162);
			this.proxyEinstellungen1.TabIndex = 32;
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.proxyEinstellungen1);
			this.groupBox1.Location = new System.Drawing.Point(12, 49);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(423, 189);
			this.groupBox1.TabIndex = 33;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Proxy-Einstellungen";
			// 
			// ProxyEinstellungen
			// 
			this.ClientSize = new System.Drawing.Size(447, 273);
			this.Controls.Add(this.groupBox1);
			this.Name = "ProxyEinstellungen";
			this.Text = "Proxy-Einstellungen";
			this.Titel = "Proxy-Einstellungen";
			this.Controls.SetChildIndex(this.pnlHeader, 0);
			this.Controls.SetChildIndex(this.btnAbbrechen, 0);
			this.Controls.SetChildIndex(this.btnOk, 0);
			this.Controls.SetChildIndex(this.groupBox1, 0);
			this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		/// <summary>
		/// The type is fully qualified because the control shares its name with this form.
		/// </summary>
		private Common_UI.CustomControls.ProxyEinstellungen proxyEinstellungen1;
		private Infragistics.Win.Misc.UltraGroupBox groupBox1;
		#endregion
	}
}
