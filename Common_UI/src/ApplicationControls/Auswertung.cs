/*
 * Provides a three-tab evaluation view: an "Analyse" print page with content check boxes and print
 * option combos, an advisor protocol page and a tables page. DataUpdated refreshes the protocol
 * and table child controls through initAuswertung and then runs checkValidation. On load, the two
 * combos are bound to enum/text pairs and preset from the saved user settings. A click on the
 * preview button copies the combo choices and one entry per content check box into the shared
 * PrintSettings singleton. If any entry is ticked and the person data check returns OK, it opens a
 * modal document preview named after the customer. Subclasses extend it by overriding
 * initAuswertung, setPrintSettingsDetails and the load and click handlers.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinChart;

using Common_Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Types.Chart.Enums;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;

using Common_Core.UserConfig;

using Common_Print;
using Common_Print.Interfaces;

using Common_Base.Print;

using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;

namespace Common_UI.ApplicationControls
{
	/// <summary>
	/// validateControl hands back a new ValidationErgebnis without looking at any control, so this
	/// view adds nothing of its own to validation.
	/// </summary>
	public class Auswertung : Common_UI.ApplicationImplementation.Base.UIBasis
	{
		private System.ComponentModel.IContainer components;

		public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkPersEinkommen;
		public Infragistics.Win.UltraWinEditors.UltraCheckEditor chkDeckblatt;
		public Common_UI.ButtonControls.DetailButton btnDokumentAnsicht;

		public Infragistics.Win.Misc.UltraGroupBox grpInhalte;
		public Infragistics.Win.Misc.UltraGroupBox grpDruckoptionen;
		public Infragistics.Win.UltraWinEditors.UltraComboEditor cbDeckblatt;
		public Infragistics.Win.UltraWinEditors.UltraComboEditor cbDruckGrafiken;
		public Infragistics.Win.Misc.UltraLabel label2;
		public Infragistics.Win.Misc.UltraLabel label1;

		private string mDocumentPath = string.Empty;
		private string mDocumentName = string.Empty;
		public Common_UI.Auswertung.Beratungsprotokoll beratungsprotokoll1;
		/// <summary>
		/// Read only when the preview opens and passed on unchanged, so whatever generator is set
		/// at click time is the one used.
		/// </summary>
		private ITXTextGenerator mTextGenerator;
		private bool mUpdating = false;
		public Infragistics.Win.Misc.UltraLabel label6;
		/// <summary>
		/// Protected so subclasses can reach the tables control; initAuswertung refreshes it right
		/// after the protocol.
		/// </summary>
		protected Common_UI.Auswertung.AuswertungTabellenBase auswertungTabellen1;
		private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
		protected Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabBeratungsprotokoll;
		protected Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabTabellen;
		public Infragistics.Win.UltraWinTabControl.UltraTabControl utabCtrlAuswertung;
		public Infragistics.Win.UltraWinTabControl.UltraTabPageControl utabReport;

		public Auswertung()
		{
			InitializeComponent();

			setVisualStyle();

			// Only replaces the designer's Beratungsprotokoll when an application context exists
			// and a configured type is given; at design time the designer instance stays.
			if(AppContextProvider.getApplicationContext() != null && ConfigManager.getInstance().getApplicationDefinition().getBeratungsprotokollUI() != null) 
			{
				// The old instance is disposed first, which also takes it off the tab page, so
				// only the new one is added.
				beratungsprotokoll1.Dispose();
				// The cast throws InvalidCastException if the configured type is not a
				// Beratungsprotokoll. The designer settings such as location, size and document
				// title are not copied to the new instance.
				beratungsprotokoll1 = (Common_UI.Auswertung.Beratungsprotokoll)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getBeratungsprotokollUI());
				this.utabBeratungsprotokoll.Controls.Add(this.beratungsprotokoll1);
			}
		}

		public override void DataUpdated()
		{
			// DataUpdated can be re-entered while initAuswertung or checkValidation is running;
			// the flag drops those nested calls. If either throws, the flag stays set and later
			// updates are ignored.
			if(mUpdating)
				return;
			mUpdating = true;
			// Order matters: both children receive their data first, and only then does
			// checkValidation run.
			initAuswertung();
			checkValidation();
			mUpdating = false;

		}

		public ITXTextGenerator TextGenerator
		{
			get
			{
				return mTextGenerator;
			}
			set
			{
				mTextGenerator = value;
			}
		}

		public String DocumentPath
		{
			get 
			{
				return mDocumentPath;
			}
			set
			{
				mDocumentPath = value;
			}
		}

		public String DocumentName
		{
			get 
			{
				return mDocumentName;
			}
			set
			{
				mDocumentName = value;
			}
		}

		/// <summary>
		/// Overrides that add content should call this base method or refresh both children
		/// themselves, or the protocol and tables keep stale data.
		/// </summary>
		protected virtual void initAuswertung() 
		{ 
			beratungsprotokoll1.setData();
			auswertungTabellen1.setData();
		}

		public override Common_UI.ApplicationImplementation.Base.ValidationErgebnis validateControl()
		{
			return new Common_UI.ApplicationImplementation.Base.ValidationErgebnis();
		}

		/// <summary>
		/// Wired to the Load event in InitializeComponent, so it runs once when the control is
		/// first shown.
		/// </summary>
		protected virtual void Auswertung_Load(object sender, EventArgs e)
		{
			// Without an application context, e.g. in the designer, no settings can be read, so
			// the combos stay unbound.
			if (AppContextProvider.getApplicationContext() == null)
			{
				return;
			}
			// Checked after the context test; in either case the combos stay unbound and focus is
			// left unchanged.
			if (DesignMode == true)
			{
				return;
			}
			// Puts initial focus on the tab control rather than on the first combo.
			ActiveControl = utabCtrlAuswertung;

			//Combo-Datasourcen zuweisen
			cbDeckblatt.DisplayMember = "Value";
			cbDeckblatt.ValueMember = "Key";
			// DisplayMember and ValueMember are set before DataSource, so the binding uses the
			// text for display and the enum key as Value from the start.
			cbDeckblatt.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(DeckblattVariante));
			// Sets the saved cover page choice after binding so it matches a Key of the data
			// source.
			cbDeckblatt.Value = UserConfigManager.getInstance().getCustomSettings().getDeckblatt();

			cbDruckGrafiken.DisplayMember = "Value";
			cbDruckGrafiken.ValueMember = "Key";
			cbDruckGrafiken.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(GraphicsColor));
			cbDruckGrafiken.Value = UserConfigManager.getInstance().getCustomSettings().getGrafikfarbe();;
		}

		/// <summary>
		/// Hook for subclasses that add further group boxes; they can call
		/// getPrintSettingsDetailsFromGroupbox once per box. With the designer layout, the base
		/// version yields two entries, chkDeckblatt and chkPersEinkommen, both ticked by default.
		/// </summary>
		protected virtual void setPrintSettingsDetails()
		{
			getPrintSettingsDetailsFromGroupbox(grpInhalte);
		}

		/// <summary>
		/// Collects one PrintSettingsDetail per check box, keyed by control name, from the group
		/// box, from direct children of its controls, and from panels up to two levels deep; check
		/// boxes nested deeper are not collected.
		/// </summary>
		protected void getPrintSettingsDetailsFromGroupbox(Control grpBox)
		{
			foreach(Control c in grpBox.Controls)
			{
				if(c is UltraCheckEditor)
				{
					UltraCheckEditor checkEditor = (UltraCheckEditor)c;
					PrintSettingsDetail psd = new PrintSettingsDetail(c.Name, checkEditor.Checked);
					PrintSettings.getInstance().getPrintSettingsDetailListe().add(psd);
				}

				// An UltraPanel keeps its controls in ClientArea, so the generic Controls loop
				// below would not reach them.
				if(c is Infragistics.Win.Misc.UltraPanel)
				{
					Infragistics.Win.Misc.UltraPanel panel = (Infragistics.Win.Misc.UltraPanel)c;
					// Panels found inside a panel are handed to getPrintSettingsDetailFromPanel,
					// which reads only their own client area.
					foreach (Control cPanel in panel.ClientArea.Controls)
					{
						if(cPanel is Infragistics.Win.Misc.UltraPanel)
						{
							getPrintSettingsDetailFromPanel(cPanel);
						}
						else if(cPanel is UltraCheckEditor)
						{
							UltraCheckEditor checkEditor = (UltraCheckEditor)cPanel;
							PrintSettingsDetail psd = new PrintSettingsDetail(cPanel.Name, checkEditor.Checked);
							PrintSettings.getInstance().getPrintSettingsDetailListe().add(psd);
						}
					}
				}

				// Runs for every child, panels included, so a check box inside a nested group box
				// is still found one level down.
				foreach(Control cc in c.Controls)
				{
					if(cc is Infragistics.Win.Misc.UltraPanel)
					{
						getPrintSettingsDetailFromPanel(cc);
					}
					else if(cc is UltraCheckEditor)
					{
						UltraCheckEditor checkEditor = (UltraCheckEditor)cc;
						PrintSettingsDetail psd = new PrintSettingsDetail(cc.Name, checkEditor.Checked);
						PrintSettings.getInstance().getPrintSettingsDetailListe().add(psd);
					}
				}
			}
		}

		/// <summary>
		/// Collects only check boxes placed directly in the panel's client area; panels nested
		/// inside it are not searched.
		/// </summary>
		private void getPrintSettingsDetailFromPanel(Control c)
		{
			// The cast throws for anything but an UltraPanel; both callers test the type before
			// calling.
			Infragistics.Win.Misc.UltraPanel panel = (Infragistics.Win.Misc.UltraPanel)c;
			foreach (Control cPanel in panel.ClientArea.Controls)
			{
				
				if(cPanel is UltraCheckEditor)
				{
					UltraCheckEditor checkEditor = (UltraCheckEditor)cPanel;
					PrintSettingsDetail psd = new PrintSettingsDetail(cPanel.Name, checkEditor.Checked);
					PrintSettings.getInstance().getPrintSettingsDetailListe().add(psd);
				}
			}
		}

		/// <summary>
		/// Virtual so subclasses can set extra print options before or after the base steps.
		/// </summary>
		protected virtual void btnDokumentAnsicht_Click(object sender, EventArgs e)
		{
			// Both combos must hold a value; casting a null Value to the enum throws.
			PrintSettings.getInstance().setDeckblattVariante((DeckblattVariante)cbDeckblatt.Value);
			PrintSettings.getInstance().setGrafikfarbe((GraphicsColor)cbDruckGrafiken.Value);
			// The list is global and would keep earlier entries, so it is emptied before
			// collecting; otherwise every click would add a second copy of each check box.
			PrintSettings.getInstance().getPrintSettingsDetailListe().clear();
			//Übergeben an Print_Settings
			setPrintSettingsDetails();

			// Preview only opens when at least one collected entry is ticked; an empty list counts
			// as nothing ticked.
			bool selected = false;
			// The loop does not stop at the first ticked entry; the result is the same either way.
			foreach(PrintSettingsDetail psd in PrintSettings.getInstance().getPrintSettingsDetailListe())
			{
				if(psd.isChecked())
				{
					selected = true;
				}
			}

			if(selected)
			{
				// Any result other than OK ends the click silently, leaving the collected print
				// settings in place.
				if(DetailMaskePersonendaten.CheckPersonendaten(Kunde) == DialogResult.OK)
				{
					// The name joins surname, first name, programme name and calculation date with
					// underscores, e.g. Muster_Max_Rente_01.02.2024-style; empty parts still leave
					// their underscores.
					DocumentName = Kunde.getInteressent().getName() + "_" + Kunde.getInteressent().getVorname() + "_" + Kunde.getAktuellesProgramm().getProgrammName() + "_" + AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();
		
					// Lets pending paint messages run so the check dialog has closed on screen
					// before the preview opens.
					System.Windows.Forms.Application.DoEvents();
					DokumentenAnsichtDOC doc = new DokumentenAnsichtDOC("Analyse", TextGenerator, DocumentName, true, true);
					// Modal with this control as owner, so the handler returns only after the
					// preview is closed.
					doc.ShowDialog(this);
				}
			}
			else
			{
				// Shown when no entry is ticked; the collected, all-unticked list still stays in
				// PrintSettings until the next click clears it.
				new CustomMessageBox("Bitte wählen Sie mindestens einen Eintrag aus", "Hinweis").ShowDialog(this);
			}
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing && components != null)
			{
				// components is null when the designer created no container-held components, hence
				// the check.
				components.Dispose();
			}

			// beratungsprotokoll1 may be a runtime replacement not tracked by components, so it is
			// disposed explicitly.
			if(disposing)
			{
				this.beratungsprotokoll1.Dispose();
			}
		
			// The base call disposes the remaining child controls, including the tab control and
			// its pages.
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinTabControl.UltraTab AnalyseTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab utabBeratung = new Infragistics.Win.UltraWinTabControl.UltraTab();
			Infragistics.Win.UltraWinTabControl.UltraTab TabelleTab = new Infragistics.Win.UltraWinTabControl.UltraTab();
			this.utabReport = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.btnDokumentAnsicht = new Common_UI.ButtonControls.DetailButton();
			this.grpInhalte = new Infragistics.Win.Misc.UltraGroupBox();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.chkPersEinkommen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.chkDeckblatt = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
			this.grpDruckoptionen = new Infragistics.Win.Misc.UltraGroupBox();
			this.cbDeckblatt = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.cbDruckGrafiken = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.label1 = new Infragistics.Win.Misc.UltraLabel();
			this.utabBeratungsprotokoll = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.beratungsprotokoll1 = new Common_UI.Auswertung.Beratungsprotokoll();
			this.utabTabellen = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
			this.auswertungTabellen1 = new Common_UI.Auswertung.AuswertungTabellenBase();
			this.utabCtrlAuswertung = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
			this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
			this.utabReport.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).BeginInit();
			this.grpInhalte.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).BeginInit();
			this.grpDruckoptionen.SuspendLayout();
			this.utabBeratungsprotokoll.SuspendLayout();
			this.utabTabellen.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).BeginInit();
			this.utabCtrlAuswertung.SuspendLayout();
			this.SuspendLayout();
			// 
			// utabReport
			// 
			this.utabReport.Controls.Add(this.btnDokumentAnsicht);
			this.utabReport.Controls.Add(this.grpInhalte);
			this.utabReport.Controls.Add(this.grpDruckoptionen);
			this.utabReport.Location = new System.Drawing.Point(2, 24);
			this.utabReport.Name = "utabReport";
			this.utabReport.Size = new System.Drawing.Size(775, 532);
			// 
			// btnDokumentAnsicht
			// 
			appearance1.BackColor = System.Drawing.Color.Green;
			appearance1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
			appearance1.ForeColor = System.Drawing.Color.Green;
			this.btnDokumentAnsicht.Appearance = appearance1;
			this.btnDokumentAnsicht.BackColorInternal = System.Drawing.Color.White;
			this.btnDokumentAnsicht.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003;
			this.btnDokumentAnsicht.Location = new System.Drawing.Point(336, 487);
			this.btnDokumentAnsicht.Name = "btnDokumentAnsicht";
			this.btnDokumentAnsicht.Size = new System.Drawing.Size(162, 27);
			this.btnDokumentAnsicht.TabIndex = 13;
			this.btnDokumentAnsicht.TabStop = false;
			this.btnDokumentAnsicht.Tag = "detailButtonBig";
			this.btnDokumentAnsicht.Text = "Analyse anzeigen";
			this.btnDokumentAnsicht.Click += new System.EventHandler(this.btnDokumentAnsicht_Click);
			// 
			// grpInhalte
			// 
			this.grpInhalte.Controls.Add(this.label6);
			this.grpInhalte.Controls.Add(this.chkPersEinkommen);
			this.grpInhalte.Controls.Add(this.chkDeckblatt);
			this.grpInhalte.Location = new System.Drawing.Point(6, 6);
			this.grpInhalte.Name = "grpInhalte";
			this.grpInhalte.Size = new System.Drawing.Size(374, 400);
			this.grpInhalte.TabIndex = 0;
			this.grpInhalte.Text = "Allgemeines";
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(22, 352);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(306, 45);
			this.label6.TabIndex = 36;
			this.label6.Text = "Hier können Sie optional festlegen, welche Inhalte \r\nder Analyse Sie ausdrucken l" +
				"assen möchten.\r\n";
			// 
			// chkPersEinkommen
			// 
			this.chkPersEinkommen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkPersEinkommen.Checked = true;
			this.chkPersEinkommen.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkPersEinkommen.Location = new System.Drawing.Point(22, 55);
			this.chkPersEinkommen.Name = "chkPersEinkommen";
			this.chkPersEinkommen.Size = new System.Drawing.Size(307, 19);
			this.chkPersEinkommen.TabIndex = 3;
			this.chkPersEinkommen.Text = "Persönliche Daten und Einkommen";
			// 
			// chkDeckblatt
			// 
			this.chkDeckblatt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.chkDeckblatt.Checked = true;
			this.chkDeckblatt.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkDeckblatt.Location = new System.Drawing.Point(22, 29);
			this.chkDeckblatt.Name = "chkDeckblatt";
			this.chkDeckblatt.Size = new System.Drawing.Size(307, 19);
			this.chkDeckblatt.TabIndex = 2;
			this.chkDeckblatt.Text = "Deckblatt";
			// 
			// grpDruckoptionen
			// 
			this.grpDruckoptionen.Controls.Add(this.cbDeckblatt);
			this.grpDruckoptionen.Controls.Add(this.cbDruckGrafiken);
			this.grpDruckoptionen.Controls.Add(this.label2);
			this.grpDruckoptionen.Controls.Add(this.label1);
			this.grpDruckoptionen.Location = new System.Drawing.Point(6, 408);
			this.grpDruckoptionen.Name = "grpDruckoptionen";
			this.grpDruckoptionen.Size = new System.Drawing.Size(758, 74);
			this.grpDruckoptionen.TabIndex = 1;
			this.grpDruckoptionen.Text = "Druckoptionen";
			// 
			// cbDeckblatt
			// 
			this.cbDeckblatt.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbDeckblatt.Location = new System.Drawing.Point(539, 30);
			this.cbDeckblatt.Name = "cbDeckblatt";
			this.cbDeckblatt.Size = new System.Drawing.Size(200, 21);
			this.cbDeckblatt.TabIndex = 4;
			// 
			// cbDruckGrafiken
			// 
			this.cbDruckGrafiken.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
			this.cbDruckGrafiken.Location = new System.Drawing.Point(129, 30);
			this.cbDruckGrafiken.Name = "cbDruckGrafiken";
			this.cbDruckGrafiken.Size = new System.Drawing.Size(200, 21);
			this.cbDruckGrafiken.TabIndex = 3;
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(429, 30);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(97, 23);
			this.label2.TabIndex = 2;
			this.label2.Text = "Deckblatt";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(19, 30);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(97, 23);
			this.label1.TabIndex = 0;
			this.label1.Text = "Druck Grafiken";
			// 
			// utabBeratungsprotokoll
			// 
			this.utabBeratungsprotokoll.Controls.Add(this.beratungsprotokoll1);
			this.utabBeratungsprotokoll.Location = new System.Drawing.Point(-10000, -10000);
			this.utabBeratungsprotokoll.Name = "utabBeratungsprotokoll";
			this.utabBeratungsprotokoll.Size = new System.Drawing.Size(775, 532);
			// 
			// beratungsprotokoll1
			// 
			this.beratungsprotokoll1.BackColor = System.Drawing.Color.White;
			this.beratungsprotokoll1.DefaultDocumentName = "Beratungsprotokoll";
			this.beratungsprotokoll1.DocumentTitel = "Beratungsprotokoll";
			this.beratungsprotokoll1.Location = new System.Drawing.Point(4, 0);
			this.beratungsprotokoll1.Name = "beratungsprotokoll1";
			this.beratungsprotokoll1.Size = new System.Drawing.Size(764, 526);
			this.beratungsprotokoll1.Style = null;
			this.beratungsprotokoll1.TabIndex = 0;
			// 
			// utabTabellen
			// 
			this.utabTabellen.Controls.Add(this.auswertungTabellen1);
			this.utabTabellen.Location = new System.Drawing.Point(-10000, -10000);
			this.utabTabellen.Name = "utabTabellen";
			this.utabTabellen.Size = new System.Drawing.Size(775, 532);
			// 
			// auswertungTabellen1
			// 
			this.auswertungTabellen1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.auswertungTabellen1.Location = new System.Drawing.Point(0, 0);
			this.auswertungTabellen1.Name = "auswertungTabellen1";
			this.auswertungTabellen1.Size = new System.Drawing.Size(775, 532);
			this.auswertungTabellen1.Style = null;
			this.auswertungTabellen1.TabIndex = 0;
			// 
			// utabCtrlAuswertung
			// 
			this.utabCtrlAuswertung.Anchor = ((System.Windows.Forms.AnchorStyles)(((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
						| System.Windows.Forms.AnchorStyles.Left)
						| System.Windows.Forms.AnchorStyles.Right))));
			this.utabCtrlAuswertung.Controls.Add(this.ultraTabSharedControlsPage1);
			this.utabCtrlAuswertung.Controls.Add(this.utabReport);
			this.utabCtrlAuswertung.Controls.Add(this.utabBeratungsprotokoll);
			this.utabCtrlAuswertung.Controls.Add(this.utabTabellen);
			this.utabCtrlAuswertung.Location = new System.Drawing.Point(19, 14);
			this.utabCtrlAuswertung.Name = "utabCtrlAuswertung";
			this.utabCtrlAuswertung.SharedControlsPage = this.ultraTabSharedControlsPage1;
			this.utabCtrlAuswertung.Size = new System.Drawing.Size(779, 558);
			this.utabCtrlAuswertung.TabIndex = 1;

			// 
			// AnalyseTab
			// 
			AnalyseTab.Key = "utabReport";
			AnalyseTab.TabPage = this.utabReport;
			AnalyseTab.Text = "Analyse";

			// 
			// utabBeratung
			// 
			utabBeratung.Key = "utabBeratungsprotokoll";
			utabBeratung.TabPage = this.utabBeratungsprotokoll;
			utabBeratung.Text = "Vermittler-Protokoll";

			// 
			// TabelleTab
			// 
			TabelleTab.Key = "utabTabellen";
			TabelleTab.TabPage = this.utabTabellen;
			TabelleTab.Text = "Tabellen";

			this.utabCtrlAuswertung.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            	AnalyseTab,
				utabBeratung,
				TabelleTab
			});
			// 
			// ultraTabSharedControlsPage1
			// 
			this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
			this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
			this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(775, 532);
			// 
			// Auswertung
			// 
			this.Controls.Add(this.utabCtrlAuswertung);
			this.Name = "Auswertung";
			this.Size = new System.Drawing.Size(815, 611);
			this.Load += new System.EventHandler(this.Auswertung_Load);
			this.utabReport.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.grpInhalte)).EndInit();
			this.grpInhalte.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.chkPersEinkommen)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.chkDeckblatt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.grpDruckoptionen)).EndInit();
			this.grpDruckoptionen.ResumeLayout(false);
			this.utabBeratungsprotokoll.ResumeLayout(false);
			this.utabTabellen.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.utabCtrlAuswertung)).EndInit();
			this.utabCtrlAuswertung.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
