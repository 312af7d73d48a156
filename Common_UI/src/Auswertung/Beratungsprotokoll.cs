/*
 * Binds the scenario's Beratungsprotokoll model to a panel of Infragistics and WinForms controls,
 * and builds the protocol document from that model. fillGUI copies model values into the controls
 * and fillBeraterdaten copies them back. The Validated event writes back on its own, while adding,
 * editing or deleting a contract writes back first and then reloads, so pending control edits
 * survive the reload. Some edits skip this round trip: the address boxes write straight into the
 * customer's address, and cells of the persons grid write straight into the person list. Print,
 * Save and the document button each build a new DokumentenAnsichtDOC whose text generator reads
 * the same model object. Label texts and the document name depend on the current program
 * identifier.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using Common_Base.Application;
using Common_Base.Config;

using Common_Base_Calc.Types.Enums;

using Common_Core.Model;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;

using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

using Common_Print.TextGenerators;

using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Auswertung.Interfaces;
using Common_UI.Components.Grids;

using Infragistics.Win.UltraWinGrid;

namespace Common_UI.Auswertung
{
	/// <summary>
	/// UI-Klasse des Beratungsprotokolls. 
	/// </summary>
	public class Beratungsprotokoll : UIBasisControl, IAuswertungControl
	{
		#region Data

		/// <summary>
		/// The single model instance behind every control on this panel. fillBeraterdaten writes
		/// into it, and the text generator in getTXTextGenBeratungsprotokoll reads from it, so the
		/// document shows whatever was last written back here.
		/// </summary>
		readonly Common_Core.Model.SzenarioDaten.Beratungsprotokoll beratungsData;

		public Common_UI.ButtonControls.DetailButton btnDokumentAnsicht;

		internal Infragistics.Win.Misc.UltraGroupBox grpGesprächsanlasskunde;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtSonstigerAnlass;
		internal System.Windows.Forms.RadioButton rdBtnAnlassSonstiger;
		internal System.Windows.Forms.RadioButton rdBtnAnlassBeraterempf;
		internal System.Windows.Forms.RadioButton rdBtnAnlassKundenwunsch;
		internal Infragistics.Win.Misc.UltraGroupBox grpGrundBeratung;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtWeitererGrund;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkGrundWeiterer;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkGrundWunschAltersvorsorge;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkGrundRenteninfoBfA;
		internal Infragistics.Win.Misc.UltraGroupBox grpBeratungsort;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtSonstigerOrt;
		internal System.Windows.Forms.RadioButton rdBtnOrtSonstiger;
		internal System.Windows.Forms.RadioButton rdBtnOrtBerater;
		internal System.Windows.Forms.RadioButton rdBtnOrtInteressent;
		internal Infragistics.Win.Misc.UltraGroupBox grpAnwesende;
		internal System.Windows.Forms.NumericUpDown numAnzahlWeiterePersonen;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeiterePersonen;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkEhepartner;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkInteressent;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBerater;
		internal Infragistics.Win.Misc.UltraGroupBox grpEmpfohleneVertraege;
		protected Infragistics.Win.Misc.UltraButton btnNeu;
		protected Infragistics.Win.Misc.UltraButton btnBearbeiten;
		protected Infragistics.Win.Misc.UltraButton btnLoeschen;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtOrtInteressent;
		internal Infragistics.Win.Misc.UltraGroupBox grpKundenbedarf;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKundenbedarfKundenwunsch;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkKundenbedarfAnalyse;
		public Common_UI.ButtonControls.InfoButton btnGespraechsanlassInfo;
		public Common_UI.ButtonControls.InfoButton btnEmpfohleneVertraegeInfo;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtWeitererKundenwunsch;
		/// <summary>
		/// Shared label: both rdBtnOrtSonstiger_CheckedChanged and
		/// rdBtnOrtInteressent_CheckedChanged set its visibility, because txtSonstigerOrt and
		/// txtOrtInteressent sit at the same position in the group box.
		/// </summary>
		private Infragistics.Win.Misc.UltraLabel lblOrt;
		private Infragistics.Win.Misc.UltraLabel lblPLZInteressent;
		private Infragistics.Win.Misc.UltraLabel lblStrasseInteressent;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtStrasseInteressent;
		private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPLZInteressent;

		internal Infragistics.Win.Misc.UltraGroupBox grpRatUndBegruendung;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtWeitererRat;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkWeitererRat;
		internal Infragistics.Win.UltraWinEditors.UltraCheckEditor chkEmpfehlung;
		public Common_UI.ButtonControls.InfoButton btnKundenbedarfInfo;
		private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkUebergabeAnalyse;
		protected Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Common_UI.Components.Grids.MainGrid flxWeiterePersonen;
        private System.ComponentModel.IContainer components;
        private Common_UI.Components.Grids.MainGrid flxVertraege;
		/// <summary>
		/// Holds the initial value until the constructor replaces it, and is rebuilt again whenever
		/// the document dialog is created.
		/// </summary>
		private string defaultDocumentName = "Vermittler-Protokoll";
		/// <summary>
		/// Used as the document dialog's title and as the heading of all three info boxes.
		/// </summary>
		private string documentTitel = "Vermittler-Protokoll";

		#endregion

		#region Application Machine

		/// <summary>
		/// The designer layout is always built. Without an application context, no images are
		/// loaded, beratungsData stays null and the default name keeps its initial value.
		/// </summary>
		public Beratungsprotokoll()
		{
			this.InitializeComponent();

			if (Common_Base.Application.AppContextProvider.getApplicationContext() != null)
			{
				// -------------------------------------------------
				// Properties
				// -------------------------------------------------
				this.btnNeu.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("NeuerKunde.png");
				this.btnLoeschen.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Loeschen.png");
				this.btnBearbeiten.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Stift.png");

				// Takes the model object from the customer's current scenario rather than a copy,
				// so edits written back from this panel change that scenario directly.
				this.beratungsData = Kunde.getSzenario().getBeratungsprotokoll();

				// Produces a pattern such as "<Name>_<Vorname>_Vermittlerprotokoll_<short
				// calculation date>", taken from the interested party and the application's
				// calculation date.
				this.defaultDocumentName = Kunde.getInteressent().getName() + "_" 
					+ Kunde.getInteressent().getVorname()
					+ "_Vermittlerprotokoll_" 
					+ Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

				this.beratungsData = Kunde.getSzenario().getBeratungsprotokoll();
			}
		}

		#endregion

		#region Public Methods

		/// <summary>
		/// Entry point for reloading the panel from the model; it does nothing beyond fillGUI.
		/// </summary>
		public void setData()
		{
			this.fillGUI();
		}

		/// <summary>
		/// Read by getDokumentenAnsichtDOC when it passes the file name to the document dialog.
		/// </summary>
		public string DefaultDocumentName 
		{
			get 
			{
				return this.defaultDocumentName; 
			}
			set 
			{
				this.defaultDocumentName = value;
			}
		}

		public string DocumentTitel 
		{
			get 
			{
				return this.documentTitel; 
			}
			set 
			{
				this.documentTitel = value;
			}
		}

		/// <summary>
		/// Overwrites every control from the model, so any value not yet written back through
		/// fillBeraterdaten is lost. The contract buttons therefore call fillBeraterdaten before
		/// calling this.
		/// </summary>
		public override void fillGUI()
		{
			// Must run before chkEhepartner is loaded below. For an unmarried customer it clears
			// the model flag first, so the checkbox ends up unchecked and hidden.
			this.fillFamilienstand();

			this.chkBerater.Checked = this.beratungsData.isAnwesendBerater();
			this.chkInteressent.Checked = this.beratungsData.isAnwesendInteressent();
			this.chkEhepartner.Checked = this.beratungsData.isAnwesendEhepartner();
			this.chkWeiterePersonen.Checked = this.beratungsData.isAnwesendWeiterePersonen();
			if (!this.chkWeiterePersonen.Checked)
			{
				this.flxWeiterePersonen.Visible = false;
				this.numAnzahlWeiterePersonen.Visible = false;
			}
			// Setting Value raises ValueChanged when the number differs, which resizes the person
			// list and refills the grid. NumericUpDown throws if the value lies outside
			// Minimum..Maximum, and the designer leaves these at their defaults of 0 and 100.
			this.numAnzahlWeiterePersonen.Value = this.beratungsData.getAnzahlWeiterePersonen();


			// The three radio buttons share one group box and exclude each other. If the model
			// marks several places, the last one assigned true in this order stays checked; if it
			// marks none, all end unchecked.
			this.rdBtnOrtBerater.Checked = this.beratungsData.isOrtBerater();
			this.rdBtnOrtInteressent.Checked = this.getBeratungsData().isOrtInteressent();
			this.rdBtnOrtSonstiger.Checked = this.getBeratungsData().isOrtSonstiger();
			this.txtSonstigerOrt.Text = this.getBeratungsData().getTxtSonstigerOrt();

			this.rdBtnAnlassKundenwunsch.Checked = this.getBeratungsData().isAnlassKundenwunsch();
			this.rdBtnAnlassBeraterempf.Checked = this.getBeratungsData().isAnlassEmpfehlungBerater();
			this.rdBtnAnlassSonstiger.Checked = this.getBeratungsData().isAnlassSonstiger();
			this.txtSonstigerAnlass.Text = this.getBeratungsData().getTxtSonstigerAnlass();

			this.chkGrundRenteninfoBfA.Checked = this.getBeratungsData().isGrundBFAInfo();
			this.chkGrundWunschAltersvorsorge.Checked = this.getBeratungsData().isGrundWunschNachAV();
			this.chkGrundWeiterer.Checked = this.getBeratungsData().isGrundWeiterer();
			this.txtWeitererGrund.Text = this.getBeratungsData().getTxtWeitererGrund();

			this.fillGridVertraege();

			// An empty contract list hides the grid entirely, so the edit and delete buttons then
			// find no active row.
			if (this.getBeratungsData().getListVertraege().size() == 0)
			{
				this.flxVertraege.Visible = false;
			}
			else
			{
				this.flxVertraege.Visible = true;
			}
			// Setting these texts raises their TextChanged handlers, which write the same values
			// straight back into the customer's address.
			this.txtOrtInteressent.Text = Kunde.getAdresse().getOrt();
			this.txtStrasseInteressent.Text = Kunde.getAdresse().getStrasse();
			this.txtPLZInteressent.Text = Kunde.getAdresse().getPlz();

			this.txtWeitererKundenwunsch.Text = this.getBeratungsData().getKundenbedarfWeitererWunschText();
			this.chkEmpfehlung.Checked = this.getBeratungsData().isRatEmpfehlung();
			this.chkWeitererRat.Checked = this.getBeratungsData().isRatWeiterer();
			this.txtWeitererRat.Text = this.getBeratungsData().getRatWeitererText();
			this.chkKundenbedarfAnalyse.Checked = this.getBeratungsData().isKundenbedarfAnalyse();
			this.chkKundenbedarfKundenwunsch.Checked = this.getBeratungsData().isKundenbedarfWeitererWunsch();
			// Only captions change here; which model field each checkbox stands for stays the
			// same. For example "PVR" yields "Analyse des Versorgungsbedarfs und der
			// Versorgungssituation im Pflegefall", while "BIO" inserts an empty string and leaves
			// a trailing space.
			switch (Kunde.getAktuellesProgramm().getProgrammIdentifier())
			{
				case "RA":
				case "RALNODOR":
					this.chkKundenbedarfAnalyse.Text = String.Format("Analyse des Versorgungsbedarfs und der Versorgungssituation {0}", "im BU-Fall");
					break;
				case "PVR":
					this.chkKundenbedarfAnalyse.Text = String.Format("Analyse des Versorgungsbedarfs und der Versorgungssituation {0}", "im Pflegefall");
					break;
				case "WRR":
					this.chkKundenbedarfAnalyse.Text = "Finanzierung des Eigenheims mit Wohn-Riester-Förderung";
					this.chkGrundRenteninfoBfA.Text = "Wunsch Eigenkapital fürs Eigenheim aufzubauen";
					this.chkGrundWunschAltersvorsorge.Text = "anstehender Erwerb/ Baubeginn des eigenen Heims";
					this.chkEmpfehlung.Text = "Inanspruchnahme der Wohn-Riester-Förderung";
					break;
				case "BIO":
					this.chkKundenbedarfAnalyse.Text = String.Format("Analyse des Versorgungsbedarfs und der Versorgungssituation {0}", string.Empty);
					this.chkGrundWunschAltersvorsorge.Text = "Wunsch nach Absicherung biometrischer Risiken";
					break;
				default:
					this.chkKundenbedarfAnalyse.Text = String.Format("Analyse des Versorgungsbedarfs und der Versorgungssituation {0}", "im Alter");
					break;
			}
			this.chkUebergabeAnalyse.Checked = this.getBeratungsData().isUebergabeAnalyse();
		}


		/// <summary>
		/// A null customer or a married customer leaves everything untouched. Otherwise the
		/// partner-present flag is forced to false in the model and the checkbox is cleared and
		/// hidden.
		/// </summary>
		private void fillFamilienstand()
		{
			if (this.Kunde == null)
			{
				return;
			}
			else if (this.Kunde.isVerheiratet())
			{
				return;
			}
			else
			{
				this.getBeratungsData().setAnwesendEhepartner(false);
				this.chkEhepartner.Checked = false;
				this.chkEhepartner.Visible = false;
			}
		}


		/// <summary>
		/// Mirror of fillGUI, writing every control's state back into beratungsData. The names of
		/// additional persons and the interested party's address are not written here, because the
		/// grid and the text boxes store them as the user edits.
		/// </summary>
		private void fillBeraterdaten()
		{
			this.getBeratungsData().setAnwesendBerater(this.chkBerater.Checked);
			this.getBeratungsData().setAnwesendInteressent(this.chkInteressent.Checked);
			this.getBeratungsData().setAnwesendEhepartner(this.chkEhepartner.Checked);
			this.getBeratungsData().setAnwesendWeiterePersonen(this.chkWeiterePersonen.Checked);
			this.getBeratungsData().setAnzahlWeiterePersonen((int)this.numAnzahlWeiterePersonen.Value);

			this.getBeratungsData().setOrtInteressent(this.rdBtnOrtInteressent.Checked);
			this.getBeratungsData().setOrtBerater(this.rdBtnOrtBerater.Checked);
			this.getBeratungsData().setOrtSonstiger(this.rdBtnOrtSonstiger.Checked);
			this.getBeratungsData().setTxtSonstigerOrt(this.txtSonstigerOrt.Text);

			this.getBeratungsData().setAnlassKundenwunsch(this.rdBtnAnlassKundenwunsch.Checked);
			this.getBeratungsData().setAnlassEmpfehlungBerater(this.rdBtnAnlassBeraterempf.Checked);
			this.getBeratungsData().setAnlassSonstiger(this.rdBtnAnlassSonstiger.Checked);
			this.getBeratungsData().setTxtSonstigerAnlass(this.txtSonstigerAnlass.Text);

			this.getBeratungsData().setGrundBFAInfo(this.chkGrundRenteninfoBfA.Checked);
			this.getBeratungsData().setGrundWunschNachAV(this.chkGrundWunschAltersvorsorge.Checked);
			this.getBeratungsData().setGrundWeiterer(this.chkGrundWeiterer.Checked);
			this.getBeratungsData().setTxtWeitererGrund(this.txtWeitererGrund.Text);

			this.getBeratungsData().setKundenbedarfAnalyse(this.chkKundenbedarfAnalyse.Checked);
			this.getBeratungsData().setKundenbedarfWeitererWunsch(this.chkKundenbedarfKundenwunsch.Checked);
			this.getBeratungsData().setKundenbedarfWeitererWunschText(this.txtWeitererKundenwunsch.Text);
			this.getBeratungsData().setRatEmpfehlung(this.chkEmpfehlung.Checked);
			this.getBeratungsData().setRatWeiterer(this.chkWeitererRat.Checked);
			this.getBeratungsData().setRatWeitererText(this.txtWeitererRat.Text);
			this.getBeratungsData().setUebergabeAnalyse(this.chkUebergabeAnalyse.Checked);
		}


		/// <summary>
		/// When checked, the grid is shown only if the person list already has entries; the count
		/// field is always shown.
		/// </summary>
		private void chkWeiterePersonen_CheckedChanged(object sender, EventArgs e)
		{
			if (this.chkWeiterePersonen.Checked)
			{
				if (this.getBeratungsData().getListWeiterePersonen().size() > 0)
				{
					this.flxWeiterePersonen.Visible = true;
				}
				this.numAnzahlWeiterePersonen.Visible = true;
			}
			else
			{
				this.flxWeiterePersonen.Visible = false;
				this.numAnzahlWeiterePersonen.Visible = false;
			}
		}


		private void rdBtnOrtSonstiger_CheckedChanged(object sender, EventArgs e)
		{
			this.txtSonstigerOrt.Visible = this.rdBtnOrtSonstiger.Checked;
			this.lblOrt.Visible = this.rdBtnOrtSonstiger.Checked;
		}


		private void rdBtnAnlassSonstiger_CheckedChanged(object sender, EventArgs e)
		{
			this.txtSonstigerAnlass.Visible = this.rdBtnAnlassSonstiger.Checked;
		}


		private void chkGrundWeiterer_CheckedChanged(object sender, EventArgs e)
		{
			this.txtWeitererGrund.Visible = this.chkGrundWeiterer.Checked;
		}


		/// <summary>
		/// The decimal value is cast to int for resetListWeiterePersonen, and the grid is then
		/// rebuilt from the resized list. With a count of 0 the grid is hidden.
		/// </summary>
		private void numAnzahlWeiterePersonen_ValueChanged(object sender, EventArgs e)
		{
			this.flxWeiterePersonen.Visible = this.numAnzahlWeiterePersonen.Value > 0;
			// Liste der weiteren Personen auf richtige Groesse anpassen
			this.getBeratungsData().resetListWeiterePersonen((int)this.numAnzahlWeiterePersonen.Value);

			// Tabelle fullen
			this.fillGridPersonen();
		}


		/// <summary>
		/// The column keys "Vorname" and "Name" must match the keys used for CellActivation below
		/// and in flxWeiterePersonen_CellChange. Rows are added in list order, so a row's ListIndex
		/// points to the matching WeiterePerson.
		/// </summary>
		private void fillGridPersonen()
		{
			// Definion der Spalten fuer die Grid
			// -------------------------------------------
			IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();

			// Spalte erzeugen
			GridColumnDescription column = new GridColumnDescription("Vorname", typeof(string), 80, string.Empty, true, true, "Vorname", false);
			spalten.add(column);

			column = new GridColumnDescription("Name", typeof(string), 75, string.Empty, true, true, "Name", false);
			spalten.add(column);

			// Beschreibung der Zeilen wird angelegt
			// ----------------------------------------
			IListJN<object[]> listZeilendaten = new ListJN<object[]>(); 

			foreach (Common_Core.Model.Beraterdaten.WeiterePerson person in this.getBeratungsData().getListWeiterePersonen())
			{
				listZeilendaten.add(new object[] {  
					person.getVorname(),
					person.getName()
				});
			}

			// Tabelle wird gefüllt
			//----------------------
			flxWeiterePersonen.setData(spalten, listZeilendaten);

			// vordefinierte Formatierung anpassen
			// -----------------------------------
			this.flxWeiterePersonen.DisplayLayout.Override.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.Default;

			// Zellen markieren - erlaubt
			this.flxWeiterePersonen.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText;
			// editieren erlaubt
			this.flxWeiterePersonen.DisplayLayout.Bands[0].Columns["Vorname"].CellActivation = Activation.AllowEdit;
			this.flxWeiterePersonen.DisplayLayout.Bands[0].Columns["Name"].CellActivation = Activation.AllowEdit;
		}


		/// <summary>
		/// Rows follow the order of the contract list, which lets the edit and delete handlers use
		/// ActiveRow.ListIndex as the index into getListVertraege.
		/// </summary>
		private void fillGridVertraege()
		{
			// Definion der Spalten fuer die Grid
			// -------------------------------------------
			IListJN<GridColumnDescription> spalten = new ListJN<GridColumnDescription>();

			// Spalte erzeugen
			GridColumnDescription column = new GridColumnDescription("Vertrags-Nr", typeof(string), 100, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT);
			spalten.add(column);

			column = new GridColumnDescription("Bezeichnung", typeof(string), 160, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT);
			spalten.add(column);

			column = new GridColumnDescription("Anbieter", typeof(string), 160, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT);
			spalten.add(column);

			// Beschreibung der Zeilen wird angelegt
			// ----------------------------------------
			IListJN<object[]> listZeilendaten = new ListJN<object[]>(); 

			foreach (Vertrag vertrag in this.getBeratungsData().getListVertraege())
			{
				listZeilendaten.add(new object[] {  
					vertrag.getNummer(),
					vertrag.getBezeichnung(),
					vertrag.getAnbieter()
				});
			}

			// Tabelle wird gefüllt
			//----------------------
			flxVertraege.setData(spalten, listZeilendaten);	
		}


		/// <summary>
		/// Performs the customer data check first, then derives the file name, and passes the
		/// title, a new text generator and that name to the dialog.
		/// </summary>
		protected virtual DokumentenAnsichtDOC getDokumentenAnsichtDOC()
		{
			DetailMaskePersonendaten.CheckPersonendaten(this.Kunde);

			// The default name is rebuilt on every call, so a value set through
			// DefaultDocumentName earlier is overwritten here. Example for program "RALNODOR": Name +
			// "_" + Vorname + "_BU_Rechner_" + short calculation date.
			this.defaultDocumentName = this.Kunde.getInteressent().getName() + "_" + this.Kunde.getInteressent().getVorname();
			// "RA" falls into the default suffix here, although fillGUI treats it like "RALNODOR".
			switch (Kunde.getAktuellesProgramm().getProgrammIdentifier())
			{
				case "RALNODOR":
					this.defaultDocumentName += "_BU_Rechner_";
					break;
				case "WRR":
					this.defaultDocumentName += "_Wohn-Riester_";
					break;
				case "PVR":
					this.defaultDocumentName += "_Pflegeversicherung_";
					break;
				default:
					this.defaultDocumentName += "_Vermittlerprotokoll_";
					break;
			}
			this.defaultDocumentName += Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().toShortDateString();

			return new DokumentenAnsichtDOC(this.DocumentTitel, this.getTXTextGenBeratungsprotokoll(), this.DefaultDocumentName, false, false);
		}

		private TXTextGenBeratungsprotokoll getTXTextGenBeratungsprotokoll()
		{
			return new TXTextGenBeratungsprotokoll(this.getBeratungsData());
		}


		/// <summary>
		/// Always true, so Save is offered unconditionally.
		/// </summary>
		public bool IsSaveable
		{
			get
			{
				return true;
			}
		}

		/// <summary>
		/// Always true, so Print is offered unconditionally.
		/// </summary>
		public bool IsPrintable
		{
			get
			{
				return true;
			}
		}

		/// <summary>
		/// Returns the same instance on every call; the UI code and the text generator therefore
		/// share one object.
		/// </summary>
		public Common_Core.Model.SzenarioDaten.Beratungsprotokoll getBeratungsData()
		{
            return this.beratungsData;
		}

		/// <summary>
		/// Builds a new dialog from the model as it currently stands (for example after the last
		/// Validated write-back) and opens it in print mode.
		/// </summary>
		public void Print()
		{
			DokumentenAnsichtDOC dialog = this.getDokumentenAnsichtDOC();
			dialog.DialogMode = UIDialogMode.PRINT;
			dialog.ShowDialog();
		}

		/// <summary>
		/// Same as Print, except the dialog opens in save mode.
		/// </summary>
		public void Save()
		{
			DokumentenAnsichtDOC dialog = this.getDokumentenAnsichtDOC();
			dialog.DialogMode = UIDialogMode.SAVE;
			dialog.ShowDialog();
		}

		/// <summary>
		/// Fires when focus leaves the panel after validation succeeds, and persists the control
		/// states into the model.
		/// </summary>
		private void Beratungsprotokoll_Validated(object sender, EventArgs e)
		{
			this.fillBeraterdaten();
		}

		/// <summary>
		/// If no row is active, checkflxVertraegeRowSel either activates the only row or shows a
		/// hint; the null check that follows stops the hint case.
		/// </summary>
		private void btnBearbeiten_Click(object sender, EventArgs e)
		{
			this.checkflxVertraegeRowSel();

			if (this.flxVertraege.ActiveRow == null)
			{
				return;
			}

            // The dialog receives the stored contract object itself. Nothing is copied back in
            // this method, so on OK any changes must already be inside that object. Cancel returns
            // without refreshing the panel.
            using (ErfassungVertrag detailDlg = new ErfassungVertrag(this.getBeratungsData().getListVertraege().get(this.flxVertraege.ActiveRow.ListIndex)))
            {
                DialogResult result = detailDlg.ShowDialog(this);
                if (result != DialogResult.OK)
                {
                    return;
                }
            }
            // Writing back before reloading keeps unsaved edits in the other controls from being
            // overwritten by fillGUI.
            this.fillBeraterdaten();
            this.fillGUI();
        }

		private void btnNeu_Click(object sender, EventArgs e)
		{
            // Starts from an empty Vertrag, and the result is added to the list only when the
            // dialog returns OK.
            using (ErfassungVertrag detailDlg = new ErfassungVertrag(new Common_Core.Model.SzenarioDaten.Vertrag()))
            {
                DialogResult result = detailDlg.ShowDialog(this);
                if (result != DialogResult.OK)
                {
                    return;
                }
                // The dialog's Vertrag is read inside the using block, before the dialog is
                // disposed.
                this.getBeratungsData().getListVertraege().add(detailDlg.Vertrag);
            }

			this.fillBeraterdaten();
			this.fillGUI();
		}

		private void btnLoeschen_Click(object sender, EventArgs e)
		{
			this.checkflxVertraegeRowSel();

			if (this.flxVertraege.ActiveRow == null)
			{
				return;
			}

			// Looks up the contract at the active row's list position, then removes that object
			// from the list.
			this.getBeratungsData().getListVertraege().remove(this.getBeratungsData().getListVertraege().get(this.flxVertraege.ActiveRow.ListIndex));

			this.fillBeraterdaten();
			this.fillGUI();
		}


		/// <summary>
		/// Example: no active row and exactly one contract activates row 0, so edit and delete act
		/// on it silently. No active row with 0 contracts or with 2 or more shows the hint, and
		/// ActiveRow stays null.
		/// </summary>
		private void checkflxVertraegeRowSel()
		{
			if ((this.flxVertraege.ActiveRow == null) && (this.getBeratungsData().getListVertraege().size() == 1))
			{
				this.flxVertraege.Rows[0].Activate();
				return;
			}
			else if (this.flxVertraege.ActiveRow == null)
			{
				CustomMessageBox msg = new CustomMessageBox("Bitte wählen Sie einen Vertrag aus.", "Hinweis");
				msg.ShowDialog();			
			}
		}


		/// <summary>
		/// Shows or hides all six address controls together with the radio button; lblOrt is shared
		/// with the "other place" text box.
		/// </summary>
		private void rdBtnOrtInteressent_CheckedChanged(object sender, EventArgs e)
		{
			this.txtOrtInteressent.Visible = this.rdBtnOrtInteressent.Checked;
			this.lblOrt.Visible = this.rdBtnOrtInteressent.Checked;
			this.txtPLZInteressent.Visible = this.rdBtnOrtInteressent.Checked;
			this.lblPLZInteressent.Visible = this.rdBtnOrtInteressent.Checked;
			this.txtStrasseInteressent.Visible = this.rdBtnOrtInteressent.Checked;
			this.lblStrasseInteressent.Visible = this.rdBtnOrtInteressent.Checked;
		}

		/// <summary>
		/// Writes into the customer's address on every change, including the changes made by
		/// fillGUI.
		/// </summary>
		private void txtOrtInteressent_TextChanged(object sender, EventArgs e)
		{
			Kunde.getAdresse().setOrt(this.txtOrtInteressent.Text);
		}

		private void txtPLZInteressent_TextChanged(object sender, EventArgs e)
		{
			Kunde.getAdresse().setPlz(this.txtPLZInteressent.Text);
		}

		private void txtStrasseInteressent_TextChanged(object sender, EventArgs e)
		{
			Kunde.getAdresse().setStrasse(this.txtStrasseInteressent.Text);
		}

		/// <summary>
		/// The write-back comes first so the document reflects the current controls, in particular
		/// the chosen place.
		/// </summary>
		private void btnDokumentAnsicht_Click(object sender, EventArgs e)
		{
			// Beratungsprotokoll-Daten sichern (insbesondere wegen Ort des Beratungsgesprächs)
			this.fillBeraterdaten();

			// The document opens only when the adviser data reports its mandatory fields as
			// filled. Otherwise the user is offered a path to that data.
			bool pflichtFelderBefuellt = UserConfigManager.getInstance().getBeraterdaten().sindPflichtfelderBefuellt(false);

			if (pflichtFelderBefuellt == true)
			{
				// Dokumentenansicht anzeigen
				this.getDokumentenAnsichtDOC().ShowDialog();
			}
			else
			{
                DialogResult success = new CustomMessageBox(
                    "Zur Erstellung des gewünschten Dokuments ist zunächst die Erfassung Ihrer Beraterdaten (mindestens die " +
                    "Pflichtangaben) erforderlich. Ansonsten ist die Rechtssicherheit des gewünschten Dokuments nach " +
                    "Versicherungsvermittlergesetz nicht gewährleistet. " +
                    "\nBitte geben Sie Ihre allgemeinen Beraterdaten, Ihr Firmenlogo (soweit vorhanden), " +
                    "Ihren Vermittlerstatus, evtl. Beteiligungen und die Ombudsleute für evtl. Schlichtungsverfahren an.",
                    "Info: Zusätzliche Angaben erforderlich!", true, "Weiter zu den Beraterdaten").ShowDialog();
                // OK means the user chose to go to the adviser data.
                if (success == DialogResult.OK)
                {
                    BeraterDaten beraterdatenDlg = new BeraterDaten();
                    // If the application definition names its own adviser dialog class, the
                    // default dialog is disposed and replaced by an instance of that class. The
                    // cast throws if that class is not a BeraterDaten.
                    if (Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten() != null)
                    {
                        beraterdatenDlg.Dispose();

                        ClassReference classReference = Common_Base.Config.ConfigManager.getInstance().getApplicationDefinition().getBeraterdaten();
                        beraterdatenDlg = (BeraterDaten)ClassReference.instantiate(classReference);
                    }
                    beraterdatenDlg.ShowDialog(this);

                    // Checked again after the adviser dialog closes. If the fields are still
                    // incomplete, nothing opens and no further message appears.
                    pflichtFelderBefuellt = UserConfigManager.getInstance().getBeraterdaten().sindPflichtfelderBefuellt(false);
                    if (pflichtFelderBefuellt == true)
                    {
                        this.getDokumentenAnsichtDOC().ShowDialog();    
                    }
                }
            }
        }

		private void btnGespraechsanlassInfo_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoGespraechsanlass", this.documentTitel, "Info " + this.documentTitel);
		}


		private void btnEmpfohleneVertraegeInfo_Click(object sender, EventArgs e)
		{
			// Same as the other info buttons, but with an extra argument of 800.
			this.openInfoBox("InfoEmpfohleneVertraege", this.documentTitel, "Info " + this.documentTitel, 800);
		}


		private void chkKundenbedarfKundenwunsch_CheckedChanged(object sender, EventArgs e)
		{
			this.txtWeitererKundenwunsch.Visible = this.chkKundenbedarfKundenwunsch.Checked;
		}


		private void chkWeitererRat_CheckedChanged(object sender, EventArgs e)
		{
			this.txtWeitererRat.Visible = this.chkWeitererRat.Checked;
		}


		private void btnKundenbedarfInfo_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoBoxKundenbedarf", this.documentTitel, "Info " + this.documentTitel);
		}

		#endregion Public Methods

		#region Event Processing

		/// <summary>
		/// Writes the edited cell straight into the WeiterePerson at the row's ListIndex, so names
		/// are stored as they are typed. Text is read rather than Value because Text holds the
		/// content typed during editing.
		/// </summary>
		private void flxWeiterePersonen_CellChange(object sender, CellEventArgs e)
		{
			if (e.Cell.Column.Key == "Vorname")
			{
				string vorname = e.Cell.Row.Cells["Vorname"].Text;
				this.getBeratungsData().getListWeiterePersonen().get(e.Cell.Row.ListIndex).setVorname(vorname);
			}

			if (e.Cell.Column.Key == "Name")
			{
				string name = e.Cell.Row.Cells["Name"].Text;
				this.getBeratungsData().getListWeiterePersonen().get(e.Cell.Row.ListIndex).setName(name);
			}
		}

        #endregion

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Designer layout. It sets the defaults that apply before fillGUI runs: place "beim
        /// Berater", adviser and interested party checked, all free-text fields hidden. It also
        /// wires the CheckedChanged, TextChanged, CellChange, Click and Validated handlers that
        /// drive the logic above.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            this.grpGesprächsanlasskunde = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnGespraechsanlassInfo = new Common_UI.ButtonControls.InfoButton();
            this.txtSonstigerAnlass = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.rdBtnAnlassSonstiger = new System.Windows.Forms.RadioButton();
            this.rdBtnAnlassBeraterempf = new System.Windows.Forms.RadioButton();
            this.rdBtnAnlassKundenwunsch = new System.Windows.Forms.RadioButton();
            this.grpGrundBeratung = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtWeitererGrund = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkGrundWeiterer = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkGrundWunschAltersvorsorge = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkGrundRenteninfoBfA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpBeratungsort = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtPLZInteressent = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblOrt = new Infragistics.Win.Misc.UltraLabel();
            this.lblPLZInteressent = new Infragistics.Win.Misc.UltraLabel();
            this.lblStrasseInteressent = new Infragistics.Win.Misc.UltraLabel();
            this.txtStrasseInteressent = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtOrtInteressent = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtSonstigerOrt = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.rdBtnOrtBerater = new System.Windows.Forms.RadioButton();
            this.rdBtnOrtInteressent = new System.Windows.Forms.RadioButton();
            this.rdBtnOrtSonstiger = new System.Windows.Forms.RadioButton();
            this.grpAnwesende = new Infragistics.Win.Misc.UltraGroupBox();
            this.flxWeiterePersonen = new Common_UI.Components.Grids.MainGrid();
            this.numAnzahlWeiterePersonen = new System.Windows.Forms.NumericUpDown();
            this.chkWeiterePersonen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkEhepartner = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkInteressent = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkBerater = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpEmpfohleneVertraege = new Infragistics.Win.Misc.UltraGroupBox();
            this.flxVertraege = new Common_UI.Components.Grids.MainGrid();
            this.btnEmpfohleneVertraegeInfo = new Common_UI.ButtonControls.InfoButton();
            this.btnLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.btnNeu = new Infragistics.Win.Misc.UltraButton();
            this.btnDokumentAnsicht = new Common_UI.ButtonControls.DetailButton();
            this.grpKundenbedarf = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnKundenbedarfInfo = new Common_UI.ButtonControls.InfoButton();
            this.txtWeitererKundenwunsch = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkKundenbedarfKundenwunsch = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkKundenbedarfAnalyse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpRatUndBegruendung = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtWeitererRat = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.chkWeitererRat = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkEmpfehlung = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkUebergabeAnalyse = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            ((System.ComponentModel.ISupportInitialize)(this.grpGesprächsanlasskunde)).BeginInit();
            this.grpGesprächsanlasskunde.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtSonstigerAnlass)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpGrundBeratung)).BeginInit();
            this.grpGrundBeratung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWeitererGrund)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkGrundWeiterer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkGrundWunschAltersvorsorge)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkGrundRenteninfoBfA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeratungsort)).BeginInit();
            this.grpBeratungsort.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasseInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrtInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSonstigerOrt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnwesende)).BeginInit();
            this.grpAnwesende.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.flxWeiterePersonen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numAnzahlWeiterePersonen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeiterePersonen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEhepartner)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInteressent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBerater)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfohleneVertraege)).BeginInit();
            this.grpEmpfohleneVertraege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.flxVertraege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKundenbedarf)).BeginInit();
            this.grpKundenbedarf.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWeitererKundenwunsch)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKundenbedarfKundenwunsch)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKundenbedarfAnalyse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRatUndBegruendung)).BeginInit();
            this.grpRatUndBegruendung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWeitererRat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitererRat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEmpfehlung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkUebergabeAnalyse)).BeginInit();
            this.SuspendLayout();
            // 
            // grpGesprächsanlasskunde
            // 
            this.grpGesprächsanlasskunde.Controls.Add(this.btnGespraechsanlassInfo);
            this.grpGesprächsanlasskunde.Controls.Add(this.txtSonstigerAnlass);
            this.grpGesprächsanlasskunde.Controls.Add(this.rdBtnAnlassSonstiger);
            this.grpGesprächsanlasskunde.Controls.Add(this.rdBtnAnlassBeraterempf);
            this.grpGesprächsanlasskunde.Controls.Add(this.rdBtnAnlassKundenwunsch);
            this.grpGesprächsanlasskunde.Location = new System.Drawing.Point(393, 105);
            this.grpGesprächsanlasskunde.Name = "grpGesprächsanlasskunde";
            this.grpGesprächsanlasskunde.Size = new System.Drawing.Size(368, 109);
            this.grpGesprächsanlasskunde.TabIndex = 8;
            this.grpGesprächsanlasskunde.Text = "Gesprächsanlass";
            // 
            // btnGespraechsanlassInfo
            // 
            this.btnGespraechsanlassInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.btnGespraechsanlassInfo.Appearance = appearance1;
            this.btnGespraechsanlassInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnGespraechsanlassInfo.ForeColor = System.Drawing.Color.Red;
            this.btnGespraechsanlassInfo.Location = new System.Drawing.Point(338, 15);
            this.btnGespraechsanlassInfo.Name = "btnGespraechsanlassInfo";
            this.btnGespraechsanlassInfo.Size = new System.Drawing.Size(22, 22);
            this.btnGespraechsanlassInfo.TabIndex = 4;
            this.btnGespraechsanlassInfo.TabStop = false;
            this.btnGespraechsanlassInfo.Tag = "infoButton";
            this.btnGespraechsanlassInfo.Click += new System.EventHandler(this.btnGespraechsanlassInfo_Click);
            // 
            // txtSonstigerAnlass
            // 
            this.txtSonstigerAnlass.Location = new System.Drawing.Point(6, 83);
            this.txtSonstigerAnlass.Name = "txtSonstigerAnlass";
            this.txtSonstigerAnlass.Size = new System.Drawing.Size(328, 21);
            this.txtSonstigerAnlass.TabIndex = 1;
            this.txtSonstigerAnlass.Visible = false;
            // 
            // rdBtnAnlassSonstiger
            // 
            this.rdBtnAnlassSonstiger.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.rdBtnAnlassSonstiger.Location = new System.Drawing.Point(6, 59);
            this.rdBtnAnlassSonstiger.Name = "rdBtnAnlassSonstiger";
            this.rdBtnAnlassSonstiger.Size = new System.Drawing.Size(328, 24);
            this.rdBtnAnlassSonstiger.TabIndex = 3;
            this.rdBtnAnlassSonstiger.Text = "sonstiger Anlass";
            this.rdBtnAnlassSonstiger.CheckedChanged += new System.EventHandler(this.rdBtnAnlassSonstiger_CheckedChanged);
            // 
            // rdBtnAnlassBeraterempf
            // 
            this.rdBtnAnlassBeraterempf.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.rdBtnAnlassBeraterempf.Location = new System.Drawing.Point(6, 37);
            this.rdBtnAnlassBeraterempf.Name = "rdBtnAnlassBeraterempf";
            this.rdBtnAnlassBeraterempf.Size = new System.Drawing.Size(328, 24);
            this.rdBtnAnlassBeraterempf.TabIndex = 2;
            this.rdBtnAnlassBeraterempf.Text = "Gespräch kam auf Empfehlung des Beraters zustande";
            // 
            // rdBtnAnlassKundenwunsch
            // 
            this.rdBtnAnlassKundenwunsch.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.rdBtnAnlassKundenwunsch.Location = new System.Drawing.Point(6, 15);
            this.rdBtnAnlassKundenwunsch.Name = "rdBtnAnlassKundenwunsch";
            this.rdBtnAnlassKundenwunsch.Size = new System.Drawing.Size(328, 24);
            this.rdBtnAnlassKundenwunsch.TabIndex = 0;
            this.rdBtnAnlassKundenwunsch.TabStop = true;
            this.rdBtnAnlassKundenwunsch.Text = "Gespräch kam auf Wunsch des Kunden zustande";
            // 
            // grpGrundBeratung
            // 
            this.grpGrundBeratung.Controls.Add(this.txtWeitererGrund);
            this.grpGrundBeratung.Controls.Add(this.chkGrundWeiterer);
            this.grpGrundBeratung.Controls.Add(this.chkGrundWunschAltersvorsorge);
            this.grpGrundBeratung.Controls.Add(this.chkGrundRenteninfoBfA);
            this.grpGrundBeratung.Location = new System.Drawing.Point(13, 222);
            this.grpGrundBeratung.Name = "grpGrundBeratung";
            this.grpGrundBeratung.Size = new System.Drawing.Size(368, 114);
            this.grpGrundBeratung.TabIndex = 9;
            this.grpGrundBeratung.Text = "Grund für das Beratungsgespräch";
            // 
            // txtWeitererGrund
            // 
            this.txtWeitererGrund.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtWeitererGrund.Location = new System.Drawing.Point(13, 86);
            this.txtWeitererGrund.Name = "txtWeitererGrund";
            this.txtWeitererGrund.Size = new System.Drawing.Size(339, 21);
            this.txtWeitererGrund.TabIndex = 3;
            this.txtWeitererGrund.Visible = false;
            // 
            // chkGrundWeiterer
            // 
            this.chkGrundWeiterer.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkGrundWeiterer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkGrundWeiterer.Location = new System.Drawing.Point(13, 60);
            this.chkGrundWeiterer.Name = "chkGrundWeiterer";
            this.chkGrundWeiterer.Size = new System.Drawing.Size(339, 24);
            this.chkGrundWeiterer.TabIndex = 2;
            this.chkGrundWeiterer.Text = "weiterer / anderer Grund";
            this.chkGrundWeiterer.CheckedChanged += new System.EventHandler(this.chkGrundWeiterer_CheckedChanged);
            // 
            // chkGrundWunschAltersvorsorge
            // 
            this.chkGrundWunschAltersvorsorge.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkGrundWunschAltersvorsorge.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkGrundWunschAltersvorsorge.Location = new System.Drawing.Point(13, 38);
            this.chkGrundWunschAltersvorsorge.Name = "chkGrundWunschAltersvorsorge";
            this.chkGrundWunschAltersvorsorge.Size = new System.Drawing.Size(339, 24);
            this.chkGrundWunschAltersvorsorge.TabIndex = 1;
            this.chkGrundWunschAltersvorsorge.Text = "Wunsch nach Aufbau einer persönlichen Altersvorsorge";
            // 
            // chkGrundRenteninfoBfA
            // 
            this.chkGrundRenteninfoBfA.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkGrundRenteninfoBfA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkGrundRenteninfoBfA.Location = new System.Drawing.Point(13, 16);
            this.chkGrundRenteninfoBfA.Name = "chkGrundRenteninfoBfA";
            this.chkGrundRenteninfoBfA.Size = new System.Drawing.Size(339, 24);
            this.chkGrundRenteninfoBfA.TabIndex = 0;
            this.chkGrundRenteninfoBfA.Text = "Zusendung des gesetzlichen Rentenbescheids";
            // 
            // grpBeratungsort
            // 
            this.grpBeratungsort.Controls.Add(this.txtPLZInteressent);
            this.grpBeratungsort.Controls.Add(this.lblOrt);
            this.grpBeratungsort.Controls.Add(this.lblPLZInteressent);
            this.grpBeratungsort.Controls.Add(this.lblStrasseInteressent);
            this.grpBeratungsort.Controls.Add(this.txtStrasseInteressent);
            this.grpBeratungsort.Controls.Add(this.txtOrtInteressent);
            this.grpBeratungsort.Controls.Add(this.txtSonstigerOrt);
            this.grpBeratungsort.Controls.Add(this.rdBtnOrtBerater);
            this.grpBeratungsort.Controls.Add(this.rdBtnOrtInteressent);
            this.grpBeratungsort.Controls.Add(this.rdBtnOrtSonstiger);
            this.grpBeratungsort.Location = new System.Drawing.Point(393, 8);
            this.grpBeratungsort.Name = "grpBeratungsort";
            this.grpBeratungsort.Size = new System.Drawing.Size(368, 90);
            this.grpBeratungsort.TabIndex = 7;
            this.grpBeratungsort.Text = "Ort des Beratungsgesprächs";
            // 
            // txtPLZInteressent
            // 
            this.txtPLZInteressent.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtPLZInteressent.Location = new System.Drawing.Point(195, 41);
            this.txtPLZInteressent.Name = "txtPLZInteressent";
            this.txtPLZInteressent.Size = new System.Drawing.Size(78, 21);
            this.txtPLZInteressent.TabIndex = 4;
            this.txtPLZInteressent.Visible = false;
            this.txtPLZInteressent.TextChanged += new System.EventHandler(this.txtPLZInteressent_TextChanged);
            // 
            // lblOrt
            // 
            this.lblOrt.AutoSize = true;
            this.lblOrt.Location = new System.Drawing.Point(166, 68);
            this.lblOrt.Name = "lblOrt";
            this.lblOrt.Size = new System.Drawing.Size(20, 14);
            this.lblOrt.TabIndex = 7;
            this.lblOrt.Text = "Ort";
            this.lblOrt.Visible = false;
            // 
            // lblPLZInteressent
            // 
            this.lblPLZInteressent.AutoSize = true;
            this.lblPLZInteressent.Location = new System.Drawing.Point(160, 45);
            this.lblPLZInteressent.Name = "lblPLZInteressent";
            this.lblPLZInteressent.Size = new System.Drawing.Size(25, 14);
            this.lblPLZInteressent.TabIndex = 6;
            this.lblPLZInteressent.Text = "PLZ";
            this.lblPLZInteressent.Visible = false;
            // 
            // lblStrasseInteressent
            // 
            this.lblStrasseInteressent.AutoSize = true;
            this.lblStrasseInteressent.Location = new System.Drawing.Point(145, 20);
            this.lblStrasseInteressent.Name = "lblStrasseInteressent";
            this.lblStrasseInteressent.Size = new System.Drawing.Size(38, 14);
            this.lblStrasseInteressent.TabIndex = 5;
            this.lblStrasseInteressent.Text = "Straße";
            this.lblStrasseInteressent.Visible = false;
            // 
            // txtStrasseInteressent
            // 
            this.txtStrasseInteressent.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtStrasseInteressent.Location = new System.Drawing.Point(195, 17);
            this.txtStrasseInteressent.Name = "txtStrasseInteressent";
            this.txtStrasseInteressent.Size = new System.Drawing.Size(167, 21);
            this.txtStrasseInteressent.TabIndex = 3;
            this.txtStrasseInteressent.Visible = false;
            this.txtStrasseInteressent.TextChanged += new System.EventHandler(this.txtStrasseInteressent_TextChanged);
            // 
            // txtOrtInteressent
            // 
            this.txtOrtInteressent.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtOrtInteressent.Location = new System.Drawing.Point(195, 65);
            this.txtOrtInteressent.Name = "txtOrtInteressent";
            this.txtOrtInteressent.Size = new System.Drawing.Size(167, 21);
            this.txtOrtInteressent.TabIndex = 5;
            this.txtOrtInteressent.Visible = false;
            this.txtOrtInteressent.TextChanged += new System.EventHandler(this.txtOrtInteressent_TextChanged);
            // 
            // txtSonstigerOrt
            // 
            this.txtSonstigerOrt.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtSonstigerOrt.Location = new System.Drawing.Point(195, 65);
            this.txtSonstigerOrt.Name = "txtSonstigerOrt";
            this.txtSonstigerOrt.Size = new System.Drawing.Size(157, 21);
            this.txtSonstigerOrt.TabIndex = 1;
            this.txtSonstigerOrt.Visible = false;
            // 
            // rdBtnOrtBerater
            // 
            this.rdBtnOrtBerater.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.rdBtnOrtBerater.Checked = true;
            this.rdBtnOrtBerater.Location = new System.Drawing.Point(6, 40);
            this.rdBtnOrtBerater.Name = "rdBtnOrtBerater";
            this.rdBtnOrtBerater.Size = new System.Drawing.Size(132, 23);
            this.rdBtnOrtBerater.TabIndex = 1;
            this.rdBtnOrtBerater.TabStop = true;
            this.rdBtnOrtBerater.Text = "beim Berater";
            // 
            // rdBtnOrtInteressent
            // 
            this.rdBtnOrtInteressent.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.rdBtnOrtInteressent.Location = new System.Drawing.Point(6, 16);
            this.rdBtnOrtInteressent.Name = "rdBtnOrtInteressent";
            this.rdBtnOrtInteressent.Size = new System.Drawing.Size(132, 23);
            this.rdBtnOrtInteressent.TabIndex = 0;
            this.rdBtnOrtInteressent.Text = "beim Interessenten";
            this.rdBtnOrtInteressent.CheckedChanged += new System.EventHandler(this.rdBtnOrtInteressent_CheckedChanged);
            // 
            // rdBtnOrtSonstiger
            // 
            this.rdBtnOrtSonstiger.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.rdBtnOrtSonstiger.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.rdBtnOrtSonstiger.Location = new System.Drawing.Point(6, 65);
            this.rdBtnOrtSonstiger.Name = "rdBtnOrtSonstiger";
            this.rdBtnOrtSonstiger.Size = new System.Drawing.Size(132, 22);
            this.rdBtnOrtSonstiger.TabIndex = 2;
            this.rdBtnOrtSonstiger.Text = "sonstiger Ort";
            this.rdBtnOrtSonstiger.CheckedChanged += new System.EventHandler(this.rdBtnOrtSonstiger_CheckedChanged);
            // 
            // grpAnwesende
            // 
            this.grpAnwesende.Controls.Add(this.flxWeiterePersonen);
            this.grpAnwesende.Controls.Add(this.numAnzahlWeiterePersonen);
            this.grpAnwesende.Controls.Add(this.chkWeiterePersonen);
            this.grpAnwesende.Controls.Add(this.chkEhepartner);
            this.grpAnwesende.Controls.Add(this.chkInteressent);
            this.grpAnwesende.Controls.Add(this.chkBerater);
            this.grpAnwesende.Location = new System.Drawing.Point(13, 8);
            this.grpAnwesende.Name = "grpAnwesende";
            this.grpAnwesende.Size = new System.Drawing.Size(368, 90);
            this.grpAnwesende.TabIndex = 6;
            this.grpAnwesende.Text = "Anwesende beim Beratungsgespräch";
            // 
            // flxWeiterePersonen
            // 
            appearance2.BackColor = System.Drawing.SystemColors.Window;
            appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flxWeiterePersonen.DisplayLayout.Appearance = appearance2;
            ultraGridBand1.Expandable = false;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance3;
            appearance4.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance4;
            this.flxWeiterePersonen.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flxWeiterePersonen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flxWeiterePersonen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance5.BackColor = System.Drawing.Color.White;
            this.flxWeiterePersonen.DisplayLayout.EmptyRowSettings.CellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance6.BorderColor = System.Drawing.SystemColors.Window;
            this.flxWeiterePersonen.DisplayLayout.GroupByBox.Appearance = appearance6;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flxWeiterePersonen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance7;
            this.flxWeiterePersonen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flxWeiterePersonen.DisplayLayout.GroupByBox.Hidden = true;
            appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance8.BackColor2 = System.Drawing.SystemColors.Control;
            appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance8.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flxWeiterePersonen.DisplayLayout.GroupByBox.PromptAppearance = appearance8;
            this.flxWeiterePersonen.DisplayLayout.MaxColScrollRegions = 1;
            this.flxWeiterePersonen.DisplayLayout.MaxRowScrollRegions = 1;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flxWeiterePersonen.DisplayLayout.Override.ActiveCellAppearance = appearance9;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flxWeiterePersonen.DisplayLayout.Override.ActiveRowAppearance = appearance10;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.flxWeiterePersonen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flxWeiterePersonen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.flxWeiterePersonen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            this.flxWeiterePersonen.DisplayLayout.Override.CardAreaAppearance = appearance11;
            appearance12.BorderColor = System.Drawing.Color.Silver;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.flxWeiterePersonen.DisplayLayout.Override.CellAppearance = appearance12;
            this.flxWeiterePersonen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flxWeiterePersonen.DisplayLayout.Override.CellPadding = 0;
            appearance13.BackColor = System.Drawing.Color.White;
            this.flxWeiterePersonen.DisplayLayout.Override.FixedHeaderAppearance = appearance13;
            appearance14.BackColor = System.Drawing.Color.White;
            this.flxWeiterePersonen.DisplayLayout.Override.FixedRowAppearance = appearance14;
            this.flxWeiterePersonen.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance15.BackColor = System.Drawing.SystemColors.Control;
            appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance15.BorderColor = System.Drawing.SystemColors.Window;
            this.flxWeiterePersonen.DisplayLayout.Override.GroupByRowAppearance = appearance15;
            appearance16.TextHAlignAsString = "Left";
            this.flxWeiterePersonen.DisplayLayout.Override.HeaderAppearance = appearance16;
            this.flxWeiterePersonen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flxWeiterePersonen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flxWeiterePersonen.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance17.BackColor = System.Drawing.SystemColors.Window;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            this.flxWeiterePersonen.DisplayLayout.Override.RowAppearance = appearance17;
            this.flxWeiterePersonen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flxWeiterePersonen.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flxWeiterePersonen.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flxWeiterePersonen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flxWeiterePersonen.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance18.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flxWeiterePersonen.DisplayLayout.Override.TemplateAddRowAppearance = appearance18;
            this.flxWeiterePersonen.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flxWeiterePersonen.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flxWeiterePersonen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.flxWeiterePersonen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.flxWeiterePersonen.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.flxWeiterePersonen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.flxWeiterePersonen.Location = new System.Drawing.Point(183, 38);
            this.flxWeiterePersonen.Name = "flxWeiterePersonen";
            this.flxWeiterePersonen.UseOwnExport = false;
            this.flxWeiterePersonen.ShowContextMenuExportToExcel = false;
            this.flxWeiterePersonen.ShowContextMenuExportToPdf = false;
            this.flxWeiterePersonen.Size = new System.Drawing.Size(176, 46);
            this.flxWeiterePersonen.TabIndex = 5;
            this.flxWeiterePersonen.Text = "mainGrid1";
            this.flxWeiterePersonen.CellChange += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.flxWeiterePersonen_CellChange);
            // 
            // numAnzahlWeiterePersonen
            // 
            this.numAnzahlWeiterePersonen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.numAnzahlWeiterePersonen.Location = new System.Drawing.Point(317, 14);
            this.numAnzahlWeiterePersonen.Name = "numAnzahlWeiterePersonen";
            this.numAnzahlWeiterePersonen.Size = new System.Drawing.Size(40, 20);
            this.numAnzahlWeiterePersonen.TabIndex = 4;
            this.numAnzahlWeiterePersonen.Visible = false;
            this.numAnzahlWeiterePersonen.ValueChanged += new System.EventHandler(this.numAnzahlWeiterePersonen_ValueChanged);
            // 
            // chkWeiterePersonen
            // 
            this.chkWeiterePersonen.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.chkWeiterePersonen.Appearance = appearance19;
            this.chkWeiterePersonen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeiterePersonen.Location = new System.Drawing.Point(181, 14);
            this.chkWeiterePersonen.Name = "chkWeiterePersonen";
            this.chkWeiterePersonen.Size = new System.Drawing.Size(130, 24);
            this.chkWeiterePersonen.TabIndex = 3;
            this.chkWeiterePersonen.Text = "weitere Personen";
            this.chkWeiterePersonen.CheckedChanged += new System.EventHandler(this.chkWeiterePersonen_CheckedChanged);
            // 
            // chkEhepartner
            // 
            this.chkEhepartner.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkEhepartner.Location = new System.Drawing.Point(13, 60);
            this.chkEhepartner.Name = "chkEhepartner";
            this.chkEhepartner.Size = new System.Drawing.Size(128, 24);
            this.chkEhepartner.TabIndex = 2;
            this.chkEhepartner.Text = "Partner";
            // 
            // chkInteressent
            // 
            this.chkInteressent.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkInteressent.Checked = true;
            this.chkInteressent.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkInteressent.Location = new System.Drawing.Point(13, 38);
            this.chkInteressent.Name = "chkInteressent";
            this.chkInteressent.Size = new System.Drawing.Size(128, 24);
            this.chkInteressent.TabIndex = 1;
            this.chkInteressent.Text = "Interessent";
            // 
            // chkBerater
            // 
            this.chkBerater.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBerater.Checked = true;
            this.chkBerater.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkBerater.Location = new System.Drawing.Point(13, 14);
            this.chkBerater.Name = "chkBerater";
            this.chkBerater.Size = new System.Drawing.Size(128, 24);
            this.chkBerater.TabIndex = 0;
            this.chkBerater.Text = "Berater";
            // 
            // grpEmpfohleneVertraege
            // 
            this.grpEmpfohleneVertraege.Controls.Add(this.flxVertraege);
            this.grpEmpfohleneVertraege.Controls.Add(this.btnEmpfohleneVertraegeInfo);
            this.grpEmpfohleneVertraege.Controls.Add(this.btnLoeschen);
            this.grpEmpfohleneVertraege.Controls.Add(this.btnBearbeiten);
            this.grpEmpfohleneVertraege.Controls.Add(this.btnNeu);
            this.grpEmpfohleneVertraege.Location = new System.Drawing.Point(393, 342);
            this.grpEmpfohleneVertraege.Name = "grpEmpfohleneVertraege";
            this.grpEmpfohleneVertraege.Size = new System.Drawing.Size(368, 141);
            this.grpEmpfohleneVertraege.TabIndex = 10;
            this.grpEmpfohleneVertraege.Text = "Empfohlene Verträge";
            // 
            // flxVertraege
            // 
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flxVertraege.DisplayLayout.Appearance = appearance20;
            ultraGridBand2.Expandable = false;
            appearance21.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Header.Appearance = appearance21;
            appearance22.BackColor = System.Drawing.Color.White;
            ultraGridBand2.Override.FixedRowAppearance = appearance22;
            this.flxVertraege.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.flxVertraege.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flxVertraege.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance23.BackColor = System.Drawing.Color.White;
            this.flxVertraege.DisplayLayout.EmptyRowSettings.CellAppearance = appearance23;
            appearance24.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance24.BorderColor = System.Drawing.SystemColors.Window;
            this.flxVertraege.DisplayLayout.GroupByBox.Appearance = appearance24;
            appearance25.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flxVertraege.DisplayLayout.GroupByBox.BandLabelAppearance = appearance25;
            this.flxVertraege.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flxVertraege.DisplayLayout.GroupByBox.Hidden = true;
            appearance26.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance26.BackColor2 = System.Drawing.SystemColors.Control;
            appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance26.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flxVertraege.DisplayLayout.GroupByBox.PromptAppearance = appearance26;
            this.flxVertraege.DisplayLayout.MaxColScrollRegions = 1;
            this.flxVertraege.DisplayLayout.MaxRowScrollRegions = 1;
            appearance27.BackColor = System.Drawing.SystemColors.Window;
            appearance27.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flxVertraege.DisplayLayout.Override.ActiveCellAppearance = appearance27;
            appearance28.BackColor = System.Drawing.SystemColors.Window;
            appearance28.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flxVertraege.DisplayLayout.Override.ActiveRowAppearance = appearance28;
            this.flxVertraege.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.flxVertraege.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.flxVertraege.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.flxVertraege.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.flxVertraege.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.flxVertraege.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.flxVertraege.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.flxVertraege.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.flxVertraege.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flxVertraege.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.flxVertraege.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance29.BackColor = System.Drawing.SystemColors.Window;
            this.flxVertraege.DisplayLayout.Override.CardAreaAppearance = appearance29;
            appearance30.BorderColor = System.Drawing.Color.Silver;
            appearance30.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.flxVertraege.DisplayLayout.Override.CellAppearance = appearance30;
            this.flxVertraege.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flxVertraege.DisplayLayout.Override.CellPadding = 0;
            appearance31.BackColor = System.Drawing.Color.White;
            this.flxVertraege.DisplayLayout.Override.FixedHeaderAppearance = appearance31;
            appearance32.BackColor = System.Drawing.Color.White;
            this.flxVertraege.DisplayLayout.Override.FixedRowAppearance = appearance32;
            this.flxVertraege.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance33.BackColor = System.Drawing.SystemColors.Control;
            appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance33.BorderColor = System.Drawing.SystemColors.Window;
            this.flxVertraege.DisplayLayout.Override.GroupByRowAppearance = appearance33;
            appearance34.TextHAlignAsString = "Left";
            this.flxVertraege.DisplayLayout.Override.HeaderAppearance = appearance34;
            this.flxVertraege.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flxVertraege.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flxVertraege.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance35.BackColor = System.Drawing.SystemColors.Window;
            appearance35.BorderColor = System.Drawing.Color.Silver;
            this.flxVertraege.DisplayLayout.Override.RowAppearance = appearance35;
            this.flxVertraege.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flxVertraege.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flxVertraege.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flxVertraege.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flxVertraege.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance36.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flxVertraege.DisplayLayout.Override.TemplateAddRowAppearance = appearance36;
            this.flxVertraege.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flxVertraege.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flxVertraege.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.flxVertraege.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.flxVertraege.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.flxVertraege.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.flxVertraege.Location = new System.Drawing.Point(13, 21);
            this.flxVertraege.Name = "flxVertraege";
            this.flxVertraege.UseOwnExport = false;
            this.flxVertraege.ShowContextMenuExportToExcel = false;
            this.flxVertraege.ShowContextMenuExportToPdf = false;
            this.flxVertraege.Size = new System.Drawing.Size(346, 81);
            this.flxVertraege.TabIndex = 6;
            this.flxVertraege.Text = "mainGrid1";
            // 
            // btnEmpfohleneVertraegeInfo
            // 
            this.btnEmpfohleneVertraegeInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance37.BackColor = System.Drawing.Color.Red;
            appearance37.ForeColor = System.Drawing.Color.Red;
            this.btnEmpfohleneVertraegeInfo.Appearance = appearance37;
            this.btnEmpfohleneVertraegeInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnEmpfohleneVertraegeInfo.ForeColor = System.Drawing.Color.Red;
            this.btnEmpfohleneVertraegeInfo.Location = new System.Drawing.Point(338, 108);
            this.btnEmpfohleneVertraegeInfo.Name = "btnEmpfohleneVertraegeInfo";
            this.btnEmpfohleneVertraegeInfo.Size = new System.Drawing.Size(22, 22);
            this.btnEmpfohleneVertraegeInfo.TabIndex = 5;
            this.btnEmpfohleneVertraegeInfo.TabStop = false;
            this.btnEmpfohleneVertraegeInfo.Tag = "infoButton";
            this.btnEmpfohleneVertraegeInfo.Click += new System.EventHandler(this.btnEmpfohleneVertraegeInfo_Click);
            // 
            // btnLoeschen
            // 
            this.btnLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance38.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnLoeschen.Appearance = appearance38;
            this.btnLoeschen.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnLoeschen.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnLoeschen.Location = new System.Drawing.Point(243, 108);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new System.Drawing.Size(89, 25);
            this.btnLoeschen.TabIndex = 4;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Löschen";
            this.btnLoeschen.Click += new System.EventHandler(this.btnLoeschen_Click);
            // 
            // btnBearbeiten
            // 
            this.btnBearbeiten.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance39.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnBearbeiten.Appearance = appearance39;
            this.btnBearbeiten.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnBearbeiten.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnBearbeiten.Location = new System.Drawing.Point(133, 108);
            this.btnBearbeiten.Name = "btnBearbeiten";
            this.btnBearbeiten.Size = new System.Drawing.Size(104, 25);
            this.btnBearbeiten.TabIndex = 3;
            this.btnBearbeiten.Tag = "buttonDefault";
            this.btnBearbeiten.Text = "Bearbeiten";
            this.btnBearbeiten.Click += new System.EventHandler(this.btnBearbeiten_Click);
            // 
            // btnNeu
            // 
            this.btnNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance40.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnNeu.Appearance = appearance40;
            this.btnNeu.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnNeu.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnNeu.Location = new System.Drawing.Point(13, 108);
            this.btnNeu.Name = "btnNeu";
            this.btnNeu.Size = new System.Drawing.Size(114, 25);
            this.btnNeu.TabIndex = 2;
            this.btnNeu.Tag = "buttonDefault";
            this.btnNeu.Text = "Neu";
            this.btnNeu.Click += new System.EventHandler(this.btnNeu_Click);
            // 
            // btnDokumentAnsicht
            // 
            this.btnDokumentAnsicht.Anchor = System.Windows.Forms.AnchorStyles.Top;
            appearance41.BackColor = System.Drawing.Color.Green;
            appearance41.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            appearance41.ForeColor = System.Drawing.Color.Green;
            this.btnDokumentAnsicht.Appearance = appearance41;
            this.btnDokumentAnsicht.BackColorInternal = System.Drawing.Color.White;
            this.btnDokumentAnsicht.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnDokumentAnsicht.ForeColor = System.Drawing.Color.Green;
            this.btnDokumentAnsicht.Location = new System.Drawing.Point(278, 489);
            this.btnDokumentAnsicht.Name = "btnDokumentAnsicht";
            this.btnDokumentAnsicht.Size = new System.Drawing.Size(218, 27);
            this.btnDokumentAnsicht.Tag = "detailButtonBig";
            this.btnDokumentAnsicht.TabIndex = 12;
            this.btnDokumentAnsicht.Text = "Vermittler-Protokoll anzeigen";
            this.btnDokumentAnsicht.TabStop = false;
            this.btnDokumentAnsicht.Click += new System.EventHandler(this.btnDokumentAnsicht_Click);
            // 
            // grpKundenbedarf
            // 
            this.grpKundenbedarf.Controls.Add(this.btnKundenbedarfInfo);
            this.grpKundenbedarf.Controls.Add(this.txtWeitererKundenwunsch);
            this.grpKundenbedarf.Controls.Add(this.chkKundenbedarfKundenwunsch);
            this.grpKundenbedarf.Controls.Add(this.chkKundenbedarfAnalyse);
            this.grpKundenbedarf.Location = new System.Drawing.Point(393, 222);
            this.grpKundenbedarf.Name = "grpKundenbedarf";
            this.grpKundenbedarf.Size = new System.Drawing.Size(368, 114);
            this.grpKundenbedarf.TabIndex = 12;
            this.grpKundenbedarf.Text = "Kundenbedarf";
            // 
            // btnKundenbedarfInfo
            // 
            this.btnKundenbedarfInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance42.BackColor = System.Drawing.Color.Red;
            appearance42.ForeColor = System.Drawing.Color.Red;
            this.btnKundenbedarfInfo.Appearance = appearance42;
            this.btnKundenbedarfInfo.BackColorInternal = System.Drawing.Color.Red;
            this.btnKundenbedarfInfo.ForeColor = System.Drawing.Color.Red;
            this.btnKundenbedarfInfo.Location = new System.Drawing.Point(338, 29);
            this.btnKundenbedarfInfo.Name = "btnKundenbedarfInfo";
            this.btnKundenbedarfInfo.Size = new System.Drawing.Size(22, 22);
            this.btnKundenbedarfInfo.TabIndex = 5;
            this.btnKundenbedarfInfo.TabStop = false;
            this.btnKundenbedarfInfo.Tag = "infoButton";
            this.btnKundenbedarfInfo.Click += new System.EventHandler(this.btnKundenbedarfInfo_Click);
            // 
            // txtWeitererKundenwunsch
            // 
            this.txtWeitererKundenwunsch.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtWeitererKundenwunsch.Location = new System.Drawing.Point(11, 86);
            this.txtWeitererKundenwunsch.Name = "txtWeitererKundenwunsch";
            this.txtWeitererKundenwunsch.Size = new System.Drawing.Size(321, 21);
            this.txtWeitererKundenwunsch.TabIndex = 4;
            this.txtWeitererKundenwunsch.Visible = false;
            // 
            // chkKundenbedarfKundenwunsch
            // 
            this.chkKundenbedarfKundenwunsch.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkKundenbedarfKundenwunsch.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKundenbedarfKundenwunsch.Location = new System.Drawing.Point(11, 60);
            this.chkKundenbedarfKundenwunsch.Name = "chkKundenbedarfKundenwunsch";
            this.chkKundenbedarfKundenwunsch.Size = new System.Drawing.Size(321, 24);
            this.chkKundenbedarfKundenwunsch.TabIndex = 1;
            this.chkKundenbedarfKundenwunsch.Text = "weiterer /anderer Kundenbedarf";
            this.chkKundenbedarfKundenwunsch.CheckedChanged += new System.EventHandler(this.chkKundenbedarfKundenwunsch_CheckedChanged);
            // 
            // chkKundenbedarfAnalyse
            // 
            this.chkKundenbedarfAnalyse.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkKundenbedarfAnalyse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkKundenbedarfAnalyse.Location = new System.Drawing.Point(11, 21);
            this.chkKundenbedarfAnalyse.Name = "chkKundenbedarfAnalyse";
            this.chkKundenbedarfAnalyse.Size = new System.Drawing.Size(321, 41);
            this.chkKundenbedarfAnalyse.TabIndex = 0;
            this.chkKundenbedarfAnalyse.Text = "Analyse des Versorgungsbedarfs und der Versorgungssituation";
            // 
            // grpRatUndBegruendung
            // 
            this.grpRatUndBegruendung.Controls.Add(this.txtWeitererRat);
            this.grpRatUndBegruendung.Controls.Add(this.chkWeitererRat);
            this.grpRatUndBegruendung.Controls.Add(this.chkEmpfehlung);
            this.grpRatUndBegruendung.Location = new System.Drawing.Point(13, 342);
            this.grpRatUndBegruendung.Name = "grpRatUndBegruendung";
            this.grpRatUndBegruendung.Size = new System.Drawing.Size(368, 141);
            this.grpRatUndBegruendung.TabIndex = 13;
            this.grpRatUndBegruendung.Text = "Rat und Begründung";
            // 
            // txtWeitererRat
            // 
            this.txtWeitererRat.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtWeitererRat.Location = new System.Drawing.Point(11, 77);
            this.txtWeitererRat.Name = "txtWeitererRat";
            this.txtWeitererRat.Size = new System.Drawing.Size(341, 21);
            this.txtWeitererRat.TabIndex = 4;
            this.txtWeitererRat.Visible = false;
            // 
            // chkWeitererRat
            // 
            this.chkWeitererRat.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkWeitererRat.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkWeitererRat.Location = new System.Drawing.Point(11, 51);
            this.chkWeitererRat.Name = "chkWeitererRat";
            this.chkWeitererRat.Size = new System.Drawing.Size(341, 24);
            this.chkWeitererRat.TabIndex = 1;
            this.chkWeitererRat.Text = "weiterer Rat";
            this.chkWeitererRat.CheckedChanged += new System.EventHandler(this.chkWeitererRat_CheckedChanged);
            // 
            // chkEmpfehlung
            // 
            this.chkEmpfehlung.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkEmpfehlung.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkEmpfehlung.Location = new System.Drawing.Point(11, 21);
            this.chkEmpfehlung.Name = "chkEmpfehlung";
            this.chkEmpfehlung.Size = new System.Drawing.Size(341, 24);
            this.chkEmpfehlung.TabIndex = 0;
            this.chkEmpfehlung.Text = "Empfehlung zur Schließung der Versorgungslücke";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.chkUebergabeAnalyse);
            this.groupBox1.Location = new System.Drawing.Point(13, 105);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(368, 109);
            this.groupBox1.TabIndex = 14;
            this.groupBox1.Text = "Beratungsanalyse";
            // 
            // chkUebergabeAnalyse
            // 
            this.chkUebergabeAnalyse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkUebergabeAnalyse.Location = new System.Drawing.Point(13, 15);
            this.chkUebergabeAnalyse.Name = "chkUebergabeAnalyse";
            this.chkUebergabeAnalyse.Size = new System.Drawing.Size(339, 24);
            this.chkUebergabeAnalyse.TabIndex = 0;
            this.chkUebergabeAnalyse.Text = "Aushändigung der Analyse zur durchgeführten Beratung";
            // 
            // Beratungsprotokoll
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpRatUndBegruendung);
            this.Controls.Add(this.grpBeratungsort);
            this.Controls.Add(this.grpKundenbedarf);
            this.Controls.Add(this.btnDokumentAnsicht);
            this.Controls.Add(this.grpGesprächsanlasskunde);
            this.Controls.Add(this.grpGrundBeratung);
            this.Controls.Add(this.grpAnwesende);
            this.Controls.Add(this.grpEmpfohleneVertraege);
            this.Name = "Beratungsprotokoll";
            this.Size = new System.Drawing.Size(774, 526);
            this.Validated += new System.EventHandler(this.Beratungsprotokoll_Validated);
            ((System.ComponentModel.ISupportInitialize)(this.grpGesprächsanlasskunde)).EndInit();
            this.grpGesprächsanlasskunde.ResumeLayout(false);
            this.grpGesprächsanlasskunde.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtSonstigerAnlass)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpGrundBeratung)).EndInit();
            this.grpGrundBeratung.ResumeLayout(false);
            this.grpGrundBeratung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWeitererGrund)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkGrundWeiterer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkGrundWunschAltersvorsorge)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkGrundRenteninfoBfA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpBeratungsort)).EndInit();
            this.grpBeratungsort.ResumeLayout(false);
            this.grpBeratungsort.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtPLZInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtStrasseInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrtInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSonstigerOrt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpAnwesende)).EndInit();
            this.grpAnwesende.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.flxWeiterePersonen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numAnzahlWeiterePersonen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeiterePersonen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEhepartner)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkInteressent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkBerater)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpEmpfohleneVertraege)).EndInit();
            this.grpEmpfohleneVertraege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.flxVertraege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpKundenbedarf)).EndInit();
            this.grpKundenbedarf.ResumeLayout(false);
            this.grpKundenbedarf.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWeitererKundenwunsch)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKundenbedarfKundenwunsch)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkKundenbedarfAnalyse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpRatUndBegruendung)).EndInit();
            this.grpRatUndBegruendung.ResumeLayout(false);
            this.grpRatUndBegruendung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWeitererRat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkWeitererRat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chkEmpfehlung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.chkUebergabeAnalyse)).EndInit();
            this.ResumeLayout(false);
        }
		#endregion
    }
}
