using Common_Base.Config.Entities.Types;
using Common_Core.UserConfig;
using Common_Core.UserConfig.Util;
using Common_Core.Util;
using Common_UI.ApplicationFrames;

namespace DrateMex.ApplicationFrames
{
	/// <summary>
	/// Modulinformations-Formular.
	/// </summary>
	public class ProgrammModulInfoBox : HTMLInfoBox
	{
		#region Events

		/// <summary>
		/// Event wenn mit "Starten" bestätigt wird.
		/// </summary>
		public event System.EventHandler StartCommand;
		#endregion
		#region Attributes

		/// <summary>
		/// Container für Komponenten im Formular.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Auswahl, ob die Kurzinfo weiterhin angezeigt wird.
		/// </summary>
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkShowInfo;

		/// <summary>
		/// Programm-Modul wird mit der Initialisierung gesetzt.
		/// </summary>
		private readonly ProgrammModul programmModul;
		#endregion
		#region Constructors

		/// <summary>
		/// Erstellt ein neues <see cref="ProgrammModulInfoBox"/>-Objekt.
		/// </summary>
		public ProgrammModulInfoBox()
		{
			// The base form is built first, so its buttons and header exist before they are
			// changed below.
			InitializeComponent();

			// Without an application context, the button image is not loaded and the designer
			// appearance stays.
			if (Common_Base.Application.AppContextProvider.getApplicationContext() == null)
			{
				return;
			}

			// btnAbbrechen serves as the "Starten" button in this form, so it gets the start
			// image.
			btnAbbrechen.Appearance.Image = ResourceHelper.getResourceImage("Starten.png");
		}

		/// <summary>
		/// Erstellt ein neues <see cref="ProgrammModulInfoBox"/>-Objekt.
		/// </summary>
		/// <param name="programmModul">Programm-Modul.</param>
		public ProgrammModulInfoBox(ProgrammModul programmModul) : this()
		{
			// Must be set before chkShowInfo.Checked below, because CheckedChanged reads
			// programmModul.
			this.programmModul = programmModul;
			// One identifier per module: "Info" followed by the module's own identifier.
			mIdentifier = "Info" + programmModul.getProgrammIdentifier();
			// Cleared here; the constructors with a label or window title overwrite it afterwards.
			Text = string.Empty;
			lblTitel.Text = string.Empty;

			// Setting Checked can raise CheckedChanged, which writes the same value back to the
			// settings.
			chkShowInfo.Checked = UserConfigManager.getInstance().getCustomSettings()
					.isShowKurzinfo(this.programmModul.getProgrammIdentifier());
		}

		/// <summary>
		/// Erstellt ein neues <see cref="ProgrammModulInfoBox"/>-Objekt. 
		/// </summary>
		/// <param name="programmModul">Programm-Modul.</param>
		/// <param name="label">ProgrammIdentifier.</param>
		public ProgrammModulInfoBox(ProgrammModul programmModul, string label) : this(programmModul)
		{
			Text = label;
			lblTitel.Text = label;
		}
		/// <summary>
		/// Erstellt ein neues <see cref="ProgrammModulInfoBox"/>-Objekt.
		/// </summary>
		/// <param name="programmModul">Programm-Modul.</param>
		/// <param name="label">ProgrammIdentifier.</param>
		/// <param name="windowLabel">Fensterüberschrift.</param>
		public ProgrammModulInfoBox(ProgrammModul programmModul, string label, string windowLabel) : this(programmModul, label)
		{
			Text = windowLabel;
		}

		/// <summary>
		/// Erstellt ein neues <see cref="ProgrammModulInfoBox"/>-Objekt.
		/// </summary>
		/// <param name="programmModul">Programm-Modul.</param>
		/// <param name="label">ProgrammIdentifier.</param>
		/// <param name="windowLabel">Fensterüberschrift.</param>
		/// <param name="width">Das Fensterbreite.</param>
		public ProgrammModulInfoBox(ProgrammModul programmModul, string label, string windowLabel, int width) : this(programmModul, label, windowLabel)
		{
			this.Width = width;
		}
		#endregion

		#region Methods
		/// <summary>
		/// Beim Klicken wird das Formular geschlossen und das <code>StartCommand</code>-Event wird ausgelöst. 
		/// </summary>
		private void btnAbbrechen_Click(object sender, System.EventArgs e)
		{
			// The form closes first. Settings are saved and the module started only when a handler
			// is subscribed.
			Close();

			if (StartCommand == null)
			{
				return;
			}

			CustomSettingsUtil.save(UserConfigManager.getInstance().getCustomSettings());
			// The module, not the form, is passed as sender, and no event arguments are given.
			StartCommand(programmModul, null);
		}

		/// <summary>
		/// Speichert den eingestellten Wert sofort.
		/// </summary>
		private void chkShowInfo_CheckedChanged(object sender, System.EventArgs e)
		{
			// Changes only the settings in memory; they are written when the module is started.
			UserConfigManager.getInstance().getCustomSettings()
					.setShowKurzinfo(chkShowInfo.Checked, programmModul.getProgrammIdentifier());
		}

		/// <summary>
		/// Die Formular-Dispose-Methode räumt alle von ihm verwendeten Ressourcen auf.
		/// </summary>
		/// <param name="disposing"><code lang="cs">true</code> wenn von ihr mit Dispose() verwaltete Ressourcen gelöscht werden sollen; andernfalls false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}

			base.Dispose(disposing);
		}
		#endregion

		#region GUI Code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.chkShowInfo = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.pnlHeader.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlHeader
			// 
			this.pnlHeader.Size = new System.Drawing.Size(484, 32);
			// 
			// btnAbbrechen
			// 
			this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnAbbrechen.Location = new System.Drawing.Point(142, 368);
			this.btnAbbrechen.Text = "Starten";
			this.btnAbbrechen.Visible = true;
			this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
			// 
			// btnOk
			// 
			this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
			this.btnOk.Location = new System.Drawing.Point(246, 368);
			// 
			// chkShowInfo
			// 
			this.chkShowInfo.AutoSize = true;
			this.chkShowInfo.Location = new System.Drawing.Point(64, 396);
			this.chkShowInfo.Name = "chkShowInfo";
			this.chkShowInfo.Size = new System.Drawing.Size(287, 17);
			this.chkShowInfo.TabIndex = 32;
			this.chkShowInfo.Text = "Kurzinfo zu diesem Beratungs-Tool nicht mehr anzeigen";
			this.chkShowInfo.CheckedChanged += new System.EventHandler(this.chkShowInfo_CheckedChanged);
			// 
			// ProgrammModulInfoBox
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.ClientSize = new System.Drawing.Size(484, 421);
			this.Controls.Add(this.chkShowInfo);
			this.Name = "ProgrammModulInfoBox";
			this.Text = "ProgrammModulInfoBox";
            this.Controls.SetChildIndex(this.chkShowInfo, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
			this.pnlHeader.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion
	}
}
