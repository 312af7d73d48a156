/*
 * Shows one client's income breakdown for the application's calculation year as read-only currency
 * fields: yearly gross, social insurance, taxes, yearly net and monthly net. Calling setData runs
 * DataUpdated, which builds a SteuerService from the client, reads the year's totals and fills
 * every field from them. The service lives in a field and is shared with the tax and child benefit
 * dialogs, so those dialogs show the figures behind the displayed numbers. The remaining buttons
 * open dialogs that take nothing from this panel.
 */
using System;
using System.Windows.Forms;
using Common_Core.Module;
using Common_Core.Model.Adapter.Steuer;
using ZaldeNor.Steuer.Input;
using Common_Core.Util;
using Common_UI.ApplicationFrames;

namespace Common_UI.DetailmaskeNettoEinkommen
{
	/// <summary>
	/// Read-only summary panel; its fields are filled only by DataUpdated, and the public
	/// properties only switch the visibility of two detail buttons.
	/// </summary>
	public class DetailmaskeNettoEinkommen : ApplicationImplementation.Base.UIBasisControl
	{

		/// <summary>
		/// Holds null until DataUpdated runs for the first time, and each later call replaces it
		/// with a new instance.
		/// </summary>
		private SteuerService service;

		private System.ComponentModel.IContainer components;
		public Common_UI.ButtonControls.DetailButton btnDetailSozialversicherung;
		public Common_UI.Components.Input.CurrencyInput neMonatsnettoeinkommen;
		public Common_UI.Components.Input.CurrencyInput neSteuern;
		public Common_UI.Components.Input.CurrencyInput neSozialversicherung;
		public Infragistics.Win.Misc.UltraLabel lblMonatsnettoeinkommen;
		public Infragistics.Win.Misc.UltraLabel lblSteuer;
		public Infragistics.Win.Misc.UltraLabel lblJahresnettoeinkommen;
		public Common_UI.Components.Input.CurrencyInput neJahresbruttoeinkommen;
		public Infragistics.Win.Misc.UltraLabel lblJahresBRutto;
		public Infragistics.Win.Misc.UltraLabel lblSozialversicherung;
		public Common_UI.Components.Input.CurrencyInput neJahresnettoeinkommen;
		public Common_UI.ButtonControls.DetailButton btnDetailSteuern;
		public Common_UI.ButtonControls.CalcButton btnRechnerSozialversicherung;
		public Common_UI.ButtonControls.DetailButton btnDetailNetto;

		#region Konstruktor

		/// <summary>
		/// Konstruktor
		/// </summary>
		public DetailmaskeNettoEinkommen()
		{
			//	Benötigt für die Windows Form-Designerunterstützung.
			InitializeComponent();

			// The colour scheme is applied only when DesignMode is false, so the designer keeps
			// the plain layout.
			if (!DesignMode)
			{
				//	Das Design des Controls an das gewählte Schema anpassen
				this.setVisualStyle();
			}
		}
		#endregion

		#region Methoden

		/// <summary>
		/// Anzeigen der Daten.
		/// </summary>
		public void setData()
		{
			// Every call rebuilds the service and recomputes all fields from the current client.
			this.DataUpdated();
		}

		/// <summary>
		/// Reaktion auf einen Datenwechsel, in der Regel wird eingetragener Kunde angezeigt.
		/// </summary>
		protected void DataUpdated()
		{
			// The tax input is built from the client held by the base control, so that client must
			// be set before setData is called.
			IInputSteuer input = new InputSteuer(this.Kunde);
			// The service is kept in a field so the tax and child benefit dialogs reuse this exact
			// calculation. It is only set once setData has run.
			service = new SteuerService(input);

			// All values are for the year of the application's calculation date, not the current
			// date.
			int jahr = Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

			// Gross is the sum of all of the client's incomes for that year, with no deductions
			// applied.
			neJahresbruttoeinkommen.Value = ModulEinkommen.getSummeAlleEinnahmen(Kunde, jahr);

			// The utility returns a monthly figure, which is why it is multiplied by 12 in both
			// places below.
			decimal dSozialversicherung = SozialversicherungsUtil.getSozialversicherungGesamt(Kunde, jahr);

			// The amount per month is multiplied by 12 so it matches the yearly gross and taxes.
			// For example, 500 per month gives 6000 per year.
			neSozialversicherung.Value = dSozialversicherung * 12;
			// The tax field shows the total from the service's output, the same value passed into
			// the net calculation below.
			neSteuern.Value = service.getOutput().getSteuerngesamt();
			// Net is computed from the same yearly tax total and yearly social insurance shown
			// above, so the displayed rows stay consistent with each other.
			decimal netto = ModulEinkommen.getNettoEinkommen(this.Kunde, jahr, service.getOutput().getSteuerngesamt(), dSozialversicherung * 12);
			neJahresnettoeinkommen.Value = netto;
			// Monthly net is yearly net divided by 12 in decimal arithmetic. For example, 30000
			// gives 2500.
			neMonatsnettoeinkommen.Value = netto / 12;

			// The child benefit explanation is offered only for clients with children.
			btnDetailNetto.Visible = Kunde.isHatKinder();
		}

		/// <summary>
		/// Detailbutton zur Anzeige der Sozialversicherung die im Brutto enthalten sind
		/// </summary>
		public bool showButtonDetailSozialversicherung
		{
			// Only toggles the button; no data is recomputed.
			set
			{
				this.btnDetailSozialversicherung.Visible = value;
			}
			get
			{
				// Control.Visible also reports false while this panel or a parent is hidden, so
				// the getter can differ from the last value set.
				return this.btnDetailSozialversicherung.Visible;
			}
		}

		/// <summary>
		/// Detailbutton zur Anzeige der Steuern die im Brutto enthalten sind
		/// </summary>
		public bool showButtonDetailSteuern
		{
			// Same behaviour as the social insurance button property, applied to the tax detail
			// button.
			set
			{
				this.btnDetailSteuern.Visible = value;
			}
			get
			{
				return this.btnDetailSteuern.Visible;
			}
		}

        /// <summary>
        /// Aufruf der Informationsmaske mit Sozialversicherungs-Raten
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
		private void btnDetailSozialversicherung_Click(object sender, EventArgs e)
		{
			// The dialog is constructed without arguments, so it receives no data from this panel.
			InfoSozialversicherungsDaten dialog = new InfoSozialversicherungsDaten();
			dialog.ShowDialog(this);
		}

        /// <summary>
        /// Aufruf der Informationsmaske mit Steuerdaten
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
		private void btnDetailSteuern_Click(object sender, EventArgs e)
		{
			// This passes the same service that produced the displayed tax total.
			InfoEinkommensSteuer dialog = new InfoEinkommensSteuer(this.service);
			// Passing this as owner keeps the dialog modal over the panel's window.
			dialog.ShowDialog(this);
		}

		/// <summary>
		/// This is virtual so derived panels can open a different calculator.
		/// </summary>
		protected virtual void btnRechnerSozialversicherung_Click(object sender, EventArgs e)
		{
			// Aufruf des Vorsorgeaufwendungenrechners
			VorsorgeaufwendungenRechner dialog = new VorsorgeaufwendungenRechner();
			// ShowDialog is called without an owner here, unlike the other buttons, so the dialog
			// is not tied to this panel's window.
			dialog.ShowDialog();
		}

		/// <summary>
        /// Aufruf der Informationsmaske mit Kindergelderläuterungen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
		private void btnDetailNetto_Click(object sender, EventArgs e)
		{
			// Uses the same service as the displayed figures, so the child benefit explanation
			// matches the net shown.
			InfoNettoKindergeld info = new InfoNettoKindergeld(this.service);
			info.ShowDialog(this);
		}

		/// <summary>
		/// Bereinigt alle verwendeten Ressourcen.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Owned components are released only on explicit disposal, not during finalization.
			if( disposing )
			{
				// The container is null until the designer code creates one.
				if (components != null) 
				{
					components.Dispose();
				}
			}
			// The base class is disposed on both paths, whether disposing is true or false.
			base.Dispose( disposing );
		}

		#region Vom Designer generierter Code
		/// <summary> 
		/// Erforderliche Methode für die Designerunterstützung. 
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance161 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance81 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
			this.neMonatsnettoeinkommen = new Common_UI.Components.Input.CurrencyInput();
			this.neSteuern = new Common_UI.Components.Input.CurrencyInput();
			this.neSozialversicherung = new Common_UI.Components.Input.CurrencyInput();
			this.lblMonatsnettoeinkommen = new Infragistics.Win.Misc.UltraLabel();
			this.lblSteuer = new Infragistics.Win.Misc.UltraLabel();
			this.lblJahresnettoeinkommen = new Infragistics.Win.Misc.UltraLabel();
			this.neJahresbruttoeinkommen = new Common_UI.Components.Input.CurrencyInput();
			this.lblJahresBRutto = new Infragistics.Win.Misc.UltraLabel();
			this.btnDetailSozialversicherung = new Common_UI.ButtonControls.DetailButton();
			this.lblSozialversicherung = new Infragistics.Win.Misc.UltraLabel();
			this.neJahresnettoeinkommen = new Common_UI.Components.Input.CurrencyInput();
			this.btnDetailSteuern = new Common_UI.ButtonControls.DetailButton();
			this.btnRechnerSozialversicherung = new Common_UI.ButtonControls.CalcButton();
			this.btnDetailNetto = new Common_UI.ButtonControls.DetailButton();
			((System.ComponentModel.ISupportInitialize)(this.neMonatsnettoeinkommen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSteuern)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neSozialversicherung)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neJahresbruttoeinkommen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neJahresnettoeinkommen)).BeginInit();
			this.SuspendLayout();
			// 
			// neMonatsnettoeinkommen
			// 
			this.neMonatsnettoeinkommen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			appearance161.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance161.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance161.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neMonatsnettoeinkommen.Appearance = appearance161;
			this.neMonatsnettoeinkommen.AutoSize = false;
			this.neMonatsnettoeinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neMonatsnettoeinkommen.Location = new System.Drawing.Point(262, 128);
			this.neMonatsnettoeinkommen.MaskInput = "{currency:-9.2}";
			this.neMonatsnettoeinkommen.Name = "neMonatsnettoeinkommen";
			this.neMonatsnettoeinkommen.PromptChar = ' ';
			this.neMonatsnettoeinkommen.ReadOnly = true;
			this.neMonatsnettoeinkommen.Size = new System.Drawing.Size(96, 22);
			this.neMonatsnettoeinkommen.TabIndex = 290;
			this.neMonatsnettoeinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neMonatsnettoeinkommen.TabStop = false;
			// 
			// neSteuern
			// 
			this.neSteuern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			appearance80.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance80.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance80.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neSteuern.Appearance = appearance80;
			this.neSteuern.AutoSize = false;
			this.neSteuern.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neSteuern.Location = new System.Drawing.Point(262, 64);
			this.neSteuern.MaskInput = "{currency:-9.2}";
			this.neSteuern.Name = "neSteuern";
			this.neSteuern.PromptChar = ' ';
			this.neSteuern.ReadOnly = true;
			this.neSteuern.Size = new System.Drawing.Size(96, 22);
			this.neSteuern.TabIndex = 289;
			this.neSteuern.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neSteuern.TabStop = false;
			// 
			// neSozialversicherung
			// 
			this.neSozialversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			appearance81.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance81.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance81.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neSozialversicherung.Appearance = appearance81;
			this.neSozialversicherung.AutoSize = false;
			this.neSozialversicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neSozialversicherung.Location = new System.Drawing.Point(262, 32);
			this.neSozialversicherung.MaskInput = "{currency:-9.2}";
			this.neSozialversicherung.Name = "neSozialversicherung";
			this.neSozialversicherung.PromptChar = ' ';
			this.neSozialversicherung.ReadOnly = true;
			this.neSozialversicherung.Size = new System.Drawing.Size(96, 22);
			this.neSozialversicherung.TabIndex = 288;
			this.neSozialversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neSozialversicherung.TabStop = false;
			// 
			// lblMonatsnettoeinkommen
			// 
			this.lblMonatsnettoeinkommen.Location = new System.Drawing.Point(3, 128);
			this.lblMonatsnettoeinkommen.Name = "lblMonatsnettoeinkommen";
			this.lblMonatsnettoeinkommen.Size = new System.Drawing.Size(158, 22);
			this.lblMonatsnettoeinkommen.TabIndex = 287;
			this.lblMonatsnettoeinkommen.Text = "Monatsnettoeinkommen";
			// 
			// lblSteuer
			// 
			this.lblSteuer.Location = new System.Drawing.Point(3, 64);
			this.lblSteuer.Name = "lblSteuer";
			this.lblSteuer.Size = new System.Drawing.Size(204, 22);
			this.lblSteuer.TabIndex = 286;
			this.lblSteuer.Text = "abzgl. Steuern";
			// 
			// lblJahresnettoeinkommen
			// 
			this.lblJahresnettoeinkommen.Location = new System.Drawing.Point(3, 96);
			this.lblJahresnettoeinkommen.Name = "lblJahresnettoeinkommen";
			this.lblJahresnettoeinkommen.Size = new System.Drawing.Size(158, 22);
			this.lblJahresnettoeinkommen.TabIndex = 285;
			this.lblJahresnettoeinkommen.Text = "Jahresnettoeinkommen";
			// 
			// neJahresbruttoeinkommen
			// 
			this.neJahresbruttoeinkommen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			appearance78.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance78.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance78.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neJahresbruttoeinkommen.Appearance = appearance78;
			this.neJahresbruttoeinkommen.AutoSize = false;
			this.neJahresbruttoeinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neJahresbruttoeinkommen.Location = new System.Drawing.Point(262, 0);
			this.neJahresbruttoeinkommen.MaskInput = "{currency:-9.2}";
			this.neJahresbruttoeinkommen.Name = "neJahresbruttoeinkommen";
			this.neJahresbruttoeinkommen.PromptChar = ' ';
			this.neJahresbruttoeinkommen.ReadOnly = true;
			this.neJahresbruttoeinkommen.Size = new System.Drawing.Size(96, 22);
			this.neJahresbruttoeinkommen.TabIndex = 284;
			this.neJahresbruttoeinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neJahresbruttoeinkommen.TabStop = false;
			// 
			// lblJahresBRutto
			// 
			this.lblJahresBRutto.Location = new System.Drawing.Point(3, 0);
			this.lblJahresBRutto.Name = "lblJahresBRutto";
			this.lblJahresBRutto.Size = new System.Drawing.Size(158, 22);
			this.lblJahresBRutto.TabIndex = 283;
			this.lblJahresBRutto.Text = "Jahresbruttoeinkommen";
			// 
			// btnDetailSozialversicherung
			// 
			this.btnDetailSozialversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnDetailSozialversicherung.BackColor = System.Drawing.Color.Green;
			this.btnDetailSozialversicherung.ForeColor = System.Drawing.Color.Green;
			this.btnDetailSozialversicherung.Location = new System.Drawing.Point(232, 32);
			this.btnDetailSozialversicherung.Name = "btnDetailSozialversicherung";
			this.btnDetailSozialversicherung.Size = new System.Drawing.Size(22, 22);
			this.btnDetailSozialversicherung.TabIndex = 291;
			this.btnDetailSozialversicherung.TabStop = false;
			this.btnDetailSozialversicherung.Tag = "detailButton";
			this.btnDetailSozialversicherung.Click += new System.EventHandler(this.btnDetailSozialversicherung_Click);
			// 
			// lblSozialversicherung
			// 
			this.lblSozialversicherung.Location = new System.Drawing.Point(3, 32);
			this.lblSozialversicherung.Margin = new System.Windows.Forms.Padding(0);
			this.lblSozialversicherung.Name = "lblSozialversicherung";
			this.lblSozialversicherung.Size = new System.Drawing.Size(204, 22);
			this.lblSozialversicherung.TabIndex = 292;
			this.lblSozialversicherung.Text = "abzgl. Sozialversicherung";
			// 
			// neJahresnettoeinkommen
			// 
			this.neJahresnettoeinkommen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			appearance79.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			appearance79.ForeColor = System.Drawing.SystemColors.ControlText;
			appearance79.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.neJahresnettoeinkommen.Appearance = appearance79;
			this.neJahresnettoeinkommen.AutoSize = false;
			this.neJahresnettoeinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
			this.neJahresnettoeinkommen.Location = new System.Drawing.Point(262, 96);
			this.neJahresnettoeinkommen.MaskInput = "{currency:-9.2}";
			this.neJahresnettoeinkommen.Name = "neJahresnettoeinkommen";
			this.neJahresnettoeinkommen.PromptChar = ' ';
			this.neJahresnettoeinkommen.ReadOnly = true;
			this.neJahresnettoeinkommen.Size = new System.Drawing.Size(96, 22);
			this.neJahresnettoeinkommen.TabIndex = 293;
			this.neJahresnettoeinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neJahresnettoeinkommen.TabStop = false;
			// 
			// btnDetailSteuern
			// 
			this.btnDetailSteuern.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnDetailSteuern.BackColor = System.Drawing.Color.Green;
			this.btnDetailSteuern.ForeColor = System.Drawing.Color.Green;
			this.btnDetailSteuern.Location = new System.Drawing.Point(232, 64);
			this.btnDetailSteuern.Name = "btnDetailSteuern";
			this.btnDetailSteuern.Size = new System.Drawing.Size(22, 22);
			this.btnDetailSteuern.TabIndex = 294;
			this.btnDetailSteuern.TabStop = false;
			this.btnDetailSteuern.Tag = "detailButton";
			this.btnDetailSteuern.Click += new System.EventHandler(this.btnDetailSteuern_Click);
			// 
			// btnRechnerSozialversicherung
			// 
			this.btnRechnerSozialversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnRechnerSozialversicherung.BackColor = System.Drawing.Color.Blue;
			this.btnRechnerSozialversicherung.ForeColor = System.Drawing.Color.Blue;
			this.btnRechnerSozialversicherung.Location = new System.Drawing.Point(208, 64);
			this.btnRechnerSozialversicherung.Name = "btnRechnerSozialversicherung";
			this.btnRechnerSozialversicherung.Size = new System.Drawing.Size(22, 22);
			this.btnRechnerSozialversicherung.TabIndex = 295;
			this.btnRechnerSozialversicherung.TabStop = false;
			this.btnRechnerSozialversicherung.Tag = "calcButton";
			this.btnRechnerSozialversicherung.Click += new System.EventHandler(this.btnRechnerSozialversicherung_Click);
			// 
			// btnDetailNetto
			// 
			this.btnDetailNetto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnDetailNetto.BackColor = System.Drawing.Color.Green;
			this.btnDetailNetto.ForeColor = System.Drawing.Color.Green;
			this.btnDetailNetto.Location = new System.Drawing.Point(232, 128);
			this.btnDetailNetto.Name = "btnDetailNetto";
			this.btnDetailNetto.Size = new System.Drawing.Size(22, 22);
			this.btnDetailNetto.TabIndex = 296;
			this.btnDetailNetto.TabStop = false;
			this.btnDetailNetto.Tag = "detailButton";
			this.btnDetailNetto.Click += new System.EventHandler(this.btnDetailNetto_Click);
			// 
			// DetailmaskeNettoEinkommen
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.btnDetailNetto);
			this.Controls.Add(this.btnRechnerSozialversicherung);
			this.Controls.Add(this.btnDetailSteuern);
			this.Controls.Add(this.neJahresnettoeinkommen);
			this.Controls.Add(this.lblSozialversicherung);
			this.Controls.Add(this.btnDetailSozialversicherung);
			this.Controls.Add(this.neMonatsnettoeinkommen);
			this.Controls.Add(this.neSteuern);
			this.Controls.Add(this.neSozialversicherung);
			this.Controls.Add(this.lblMonatsnettoeinkommen);
			this.Controls.Add(this.lblSteuer);
			this.Controls.Add(this.lblJahresnettoeinkommen);
			this.Controls.Add(this.neJahresbruttoeinkommen);
			this.Controls.Add(this.lblJahresBRutto);
			this.Name = "DetailmaskeNettoEinkommen";
			this.Size = new System.Drawing.Size(360, 152);
			((System.ComponentModel.ISupportInitialize)(this.neMonatsnettoeinkommen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neSteuern)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neSozialversicherung)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neJahresbruttoeinkommen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neJahresnettoeinkommen)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion

		#endregion
	}
}
