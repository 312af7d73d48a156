/*
 * Connects a questionnaire of seven answer groups and a five-option strategy group to the
 * scenario's investment-wish object, in both directions. DataUpdated calls fillGUI, which reloads
 * the strategy labels and the model reference, sets every radio group from its stored status while
 * the updating flag is on, and passes the resulting ratings to the layered model. Clicks by the
 * user raise CheckedChanged handlers, which turn the checked buttons into a status, write it
 * straight to the model and enable Reset. Reset_Click writes unanswered states and a default
 * strategy, then refills. The other buttons open info boxes or modal dialogs built from the
 * scenario.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_Print.Components.VorsorgeHaus;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Schichtenmodell;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_UI.ApplicationControls;

namespace Common_UI.ApplicationControls
{
	/// <summary>
	/// Screen for the seven investment-wish questions and the risk strategy. It writes every answer
	/// straight into the scenario's Anlagewuensche object and shows the resulting suitability per
	/// product type in the layered model.
	/// </summary>
	public class AnlagewuenscheMaske : UIBasis
	{
		/// <summary>
		/// Set only by fillGUI. Every CheckedChanged handler and Reset_Click use it without a null
		/// check, so fillGUI must have run before the user can change a button.
		/// </summary>
		protected Anlagewuensche anlagewuensche;

		/// <summary>
		/// Set while fillGUI pushes model values into the radio buttons. The CheckedChanged
		/// handlers return early while it is set, so loading a value does not write back into the
		/// model or enable Reset.
		/// </summary>
		protected bool updating;

		/// <summary>
		/// True only inside Reset_Click. While set, the question handlers ignore events, and the
		/// status setters clear both buttons whatever the stored answer is.
		/// </summary>
		protected bool resetMode;

		/// <summary>
		/// Owns the flow layout manager created in InitializeComponent and is disposed with this
		/// control in Dispose.
		/// </summary>
		private System.ComponentModel.IContainer components;

		protected UltraPanel pnlTop;

		protected UltraLabel Label16;

		protected UltraLabel Label15;

		protected UltraLabel Label14;

		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGeeignet;

		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbBedingtGeeignet;

		protected Infragistics.Win.UltraWinEditors.UltraPictureBox pcbUngeeignet;

		/// <summary>
		/// Starts disabled, as set in InitializeComponent. Any user change, or any loaded answer
		/// for questions 2 to 7, turns it on, and only Reset_Click turns it off again.
		/// </summary>
		protected UltraButton Reset;

		protected UltraPanel panel1;

		protected UltraButton btnProduktAuswahl;

		/// <summary>
		/// Receives the mandatory-pension text and five suitability ratings on each fillGUI;
		/// nothing else in this class writes to it.
		/// </summary>
		private Schichtenmodell schichtenmodell1;

		protected UltraButton btnDetailauswertung;

		protected UltraGroupBox grpAnlagestrategie;

		protected Common_UI.ButtonControls.InfoButton btnInfoAnlagestrategie;

		private UltraPanel flowLayoutPanel1;

		/// <summary>
		/// The texts of the five strategy buttons set in the designer show only until the first
		/// fillGUI replaces them with labels from the user configuration.
		/// </summary>
		protected System.Windows.Forms.RadioButton rdbKonservativ;

		protected System.Windows.Forms.RadioButton rdbSicherheitsorientiert;

		protected System.Windows.Forms.RadioButton rdbErtragsorientiert;

		protected System.Windows.Forms.RadioButton rdbWachstumsOrientiert;

		protected System.Windows.Forms.RadioButton rdbChancenOrientiert;

		protected UltraLabel label18;

		protected UltraGroupBox GroupBox7;

		public Common_UI.ButtonControls.InfoButton btnArbeitgeberInfo;

		protected UltraLabel Label9;

		protected System.Windows.Forms.RadioButton rdbFrage7_1;

		protected System.Windows.Forms.RadioButton rdbFrage7_2;

		protected UltraGroupBox GroupBox1;

		protected System.Windows.Forms.RadioButton rdbFrage1_2;

		protected System.Windows.Forms.RadioButton rdbFrage1_1;

		public Common_UI.ButtonControls.InfoButton btnLeistungenRuhestandInfo;

		protected UltraLabel Label3;

		protected System.Windows.Forms.RadioButton rdbFrage1_3;

		protected UltraGroupBox GroupBox5;

		public Common_UI.ButtonControls.InfoButton btnHartzVIInfo;

		protected UltraLabel Label7;

		protected System.Windows.Forms.RadioButton rdbFrage5_1;

		protected System.Windows.Forms.RadioButton rdbFrage5_2;

		protected UltraGroupBox GroupBox6;

		public Common_UI.ButtonControls.InfoButton btnFoerderungenInfo;

		protected UltraLabel Label8;

		protected System.Windows.Forms.RadioButton rdbFrage6_1;

		protected System.Windows.Forms.RadioButton rdbFrage6_2;

		protected UltraGroupBox GroupBox3;

		public Common_UI.ButtonControls.InfoButton btnVererbbarkeitInfo;

		protected UltraLabel Label5;

		protected System.Windows.Forms.RadioButton rdbFrage3_1;

		protected System.Windows.Forms.RadioButton rdbFrage3_2;

		protected UltraGroupBox GroupBox4;

		public Common_UI.ButtonControls.InfoButton btnVerfuegbarkeitInfo;

		protected System.Windows.Forms.RadioButton rdbFrage4_1;

		protected System.Windows.Forms.RadioButton rdbFrage4_2;

		protected UltraLabel Label6;

		protected UltraGroupBox GroupBox2;

		public Common_UI.ButtonControls.InfoButton btnTodesfallInfo;

		protected UltraLabel Label4;

		protected System.Windows.Forms.RadioButton rdbFrage2_1;

		protected System.Windows.Forms.RadioButton rdbFrage2_2;

		protected UltraLabel label2;

		private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;

		/// <summary>
		/// Hiding the group only changes visibility. fillGUI still sets the hidden buttons, and the
		/// stored strategy is left as it is.
		/// </summary>
		public bool ShowAnlagestrategie
		{
			get
			{
				return grpAnlagestrategie.Visible;
			}
			set
			{
				grpAnlagestrategie.Visible = value;
			}
		}

		public AnlagewuenscheMaske()
		{
			// Must come first, because the lines after it use btnProduktAuswahl and other controls
			// that InitializeComponent creates.
			InitializeComponent();
			// The product-selection image is loaded only when an application context exists. In
			// the designer there is none, and the resource lookup is not attempted there.
			if (AppContextProvider.getApplicationContext() != null)
			{
				btnProduktAuswahl.Appearance.Image = ResourceHelper.getResourceImage("Auswahl.png");
			}
			// Called after InitializeComponent, so the child controls built there already exist
			// when these base-class setups run.
			registerKeyEventHandler(this);
			setVisualStyle();
		}

		public override void DataUpdated()
		{
			// Refill first, so that validation afterwards runs against the object fillGUI has just
			// read from the current scenario.
			fillGUI();
			checkValidation();
		}

		/// <summary>
		/// Reentrant calls do nothing: a CheckedChanged event raised while the buttons are being
		/// set would otherwise start a nested refill.
		/// </summary>
		public void fillGUI()
		{
			if (!updating)
			{
				updating = true;
				// All five labels come from the same configuration object through the same
				// singleton chain, one class per button in order from konservativ to
				// chancenorientiert.
				rdbKonservativ.Text = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen()
					.getKlasse1Anlagestrategie();
				rdbSicherheitsorientiert.Text = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen()
					.getKlasse2Anlagestrategie();
				rdbErtragsorientiert.Text = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen()
					.getKlasse3Anlagestrategie();
				rdbWachstumsOrientiert.Text = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen()
					.getKlasse4Anlagestrategie();
				rdbChancenOrientiert.Text = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen()
					.getKlasse5Anlagestrategie();
				// Re-fetched on every fill, so after the scenario is replaced the handlers write
				// into the current object and not into the one from an earlier load.
				anlagewuensche = Kunde.getSzenario().getAnlagewuensche();
				// The three legend images sit next to the legend labels: red beside "nicht
				// empfehlenswert", yellow beside "eingeschränkt empfehlenswert" and green beside
				// "empfehlenswert".
				pcbUngeeignet.Image = ResourceHelper.getResourceImage("KastenRot.png");
				pcbBedingtGeeignet.Image = ResourceHelper.getResourceImage("KastenGelb.png");
				pcbGeeignet.Image = ResourceHelper.getResourceImage("KastenGruen.png");
				// Each Checked assignment below raises the matching CheckedChanged handler, which
				// returns at once because updating is set. Question 1 uses the three-option
				// setter, question 6 the yes/no setter, and the rest the two-level setter.
				setRadioButtonStatusRenteKapitalRenteUndKapital(anlagewuensche.getFrage1(), rdbFrage1_1, rdbFrage1_2, rdbFrage1_3);
				setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage2(), rdbFrage2_1, rdbFrage2_2);
				setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage3(), rdbFrage3_1, rdbFrage3_2);
				setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage4(), rdbFrage4_1, rdbFrage4_2);
				setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage5(), rdbFrage5_1, rdbFrage5_2);
				setRadioButtonStatusJaNein(anlagewuensche.getFrage6(), rdbFrage6_1, rdbFrage6_2);
				setRadioButtonStatusSehrWichtigWenigerWichtig(anlagewuensche.getFrage7(), rdbFrage7_1, rdbFrage7_2);
				// Runs after the seven questions. Its handler also checks updating, so selecting
				// the stored strategy here writes nothing back and leaves Reset as it was.
				setAnlageMentalitaet();
				// Detailed evaluation stays disabled until at least one question has an answer,
				// including right after a reset.
				btnDetailauswertung.Enabled = anlagewuensche.isEineFrageBeantwortet();
				// The five ratings below are read from the model as they are stored; this control
				// does not compute them from the answers.
				schichtenmodell1.SetGesetzlicheRenteText(Kunde.getInteressent().getPflichtversorgung());
				schichtenmodell1.SetEignung(anlagewuensche.getPrivateVersorgung(), EnumVorsorgeprodukt.privateRente);
				schichtenmodell1.SetEignung(anlagewuensche.getRiesterRente(), EnumVorsorgeprodukt.riesterRente);
				schichtenmodell1.SetEignung(anlagewuensche.getBetrieblichAlterversorgung(),
					EnumVorsorgeprodukt.betrieblicheAltersvorsorge);
				schichtenmodell1.SetEignung(anlagewuensche.getBasisrente(), EnumVorsorgeprodukt.basisRente);
				// Investment products are always shown with the fixed rating Eignung.unsicher,
				// whatever the answers are. The other four ratings come from the model.
				schichtenmodell1.SetEignung(Eignung.unsicher, EnumVorsorgeprodukt.investment);
				// This is not in a finally block. If anything above throws, updating stays true
				// and every later fill and question event is ignored.
				updating = false;
			}
		}

		/// <summary>
		/// Any status other than the three named ones, such as nichtBeantwortet, leaves all three
		/// buttons unchecked. Unlike the two-option setters, this one neither looks at resetMode
		/// nor enables Reset.
		/// </summary>
		private void setRadioButtonStatusRenteKapitalRenteUndKapital(Anlagewuensche.STATUS frage, System.Windows.Forms.RadioButton rdbFrage1,
			System.Windows.Forms.RadioButton rdbFrage2, System.Windows.Forms.RadioButton rdbFrage3)
		{
			// Sets all three buttons from one status. For example, RenteUndKapital gives false,
			// true, false, so only the middle button "Rente und Kapital" is checked.
			rdbFrage1.Checked = frage == Anlagewuensche.STATUS.Rente;
			rdbFrage2.Checked = frage == Anlagewuensche.STATUS.RenteUndKapital;
			rdbFrage3.Checked = frage == Anlagewuensche.STATUS.Kapital;
		}

		/// <summary>
		/// Only checks a button and never unchecks one. If the strategy matches none of the five
		/// values, the previous selection stays visible.
		/// </summary>
		private void setAnlageMentalitaet()
		{
			// Compares against the five values in fixed order and reads the getter again for each
			// comparison, so at most five calls are made.
			if (anlagewuensche.getAnlagestrategie() == Anlagestrategie.konservativ)
			{
				rdbKonservativ.Checked = true;
			}
			else if (anlagewuensche.getAnlagestrategie() == Anlagestrategie.sicherheitsorientiert)
			{
				rdbSicherheitsorientiert.Checked = true;
			}
			else if (anlagewuensche.getAnlagestrategie() == Anlagestrategie.ertragsOrientiert)
			{
				rdbErtragsorientiert.Checked = true;
			}
			else if (anlagewuensche.getAnlagestrategie() == Anlagestrategie.wachstumsorientiert)
			{
				rdbWachstumsOrientiert.Checked = true;
			}
			else if (anlagewuensche.getAnlagestrategie() == Anlagestrategie.chancenOrientiert)
			{
				rdbChancenOrientiert.Checked = true;
			}
		}

		/// <summary>
		/// Enables Reset only when an answer is shown. An unanswered status leaves Reset in its
		/// current state rather than disabling it.
		/// </summary>
		private void setRadioButtonStatusSehrWichtigWenigerWichtig(Anlagewuensche.STATUS status, System.Windows.Forms.RadioButton rdb1,
			System.Windows.Forms.RadioButton rdb2)
		{
			// The else branch is the only path that clears both buttons, which the user cannot do
			// by clicking. For example, WenigerWichtig with resetMode off checks rdb2, clears rdb1
			// and enables Reset, while nichtBeantwortet clears both and leaves Reset alone.
			if (status == Anlagewuensche.STATUS.SehrWichtig && !resetMode)
			{
				rdb1.Checked = true;
				rdb2.Checked = false;
				Reset.Enabled = true;
			}
			else if (status == Anlagewuensche.STATUS.WenigerWichtig && !resetMode)
			{
				rdb1.Checked = false;
				rdb2.Checked = true;
				Reset.Enabled = true;
			}
			else
			{
				rdb1.Checked = false;
				rdb2.Checked = false;
			}
		}

		/// <summary>
		/// Used only for question 6. It follows the same pattern as the two-level setter, with Ja
		/// mapped to the first button and Nein to the second.
		/// </summary>
		private void setRadioButtonStatusJaNein(Anlagewuensche.STATUS status, System.Windows.Forms.RadioButton rdb1,
			System.Windows.Forms.RadioButton rdb2)
		{
			if (status == Anlagewuensche.STATUS.Ja && !resetMode)
			{
				rdb1.Checked = true;
				rdb2.Checked = false;
				Reset.Enabled = true;
			}
			else if (status == Anlagewuensche.STATUS.Nein && !resetMode)
			{
				rdb1.Checked = false;
				rdb2.Checked = true;
				Reset.Enabled = true;
			}
			else
			{
				rdb1.Checked = false;
				rdb2.Checked = false;
			}
		}

		/// <summary>
		/// This screen places no constraint on the answers. Every combination, including all
		/// unanswered, is valid.
		/// </summary>
		public override ValidationErgebnis validateControl()
		{
			return new ValidationErgebnis();
		}

		/// <summary>
		/// All three buttons of GroupBox1 share this handler. The checks run in button order, so
		/// Rente wins over RenteUndKapital, which wins over Kapital. If none is checked,
		/// nichtBeantwortet is stored.
		/// </summary>
		private void Frage1_CheckedChanged(object sender, System.EventArgs e)
		{
			if (updating || resetMode)
			{
				return;
			}
			// When one button becomes checked, the button losing its check raises this event as
			// well. Both calls read the group's final state, so they store the same value.
			if (rdbFrage1_1.Checked)
			{
				anlagewuensche.setFrage1(Anlagewuensche.STATUS.Rente);
			}
			else if (rdbFrage1_2.Checked)
			{
				anlagewuensche.setFrage1(Anlagewuensche.STATUS.RenteUndKapital);
			}
			else if (rdbFrage1_3.Checked)
			{
				anlagewuensche.setFrage1(Anlagewuensche.STATUS.Kapital);
			}
			else
			{
				anlagewuensche.setFrage1(Anlagewuensche.STATUS.nichtBeantwortet);
			}
			// Enabled even when the value just stored is nichtBeantwortet, because any user event
			// counts as a change.
			Reset.Enabled = true;
		}

		/// <summary>
		/// Shared by both buttons of GroupBox2, for the question about capital returned on death.
		/// The first button means SehrWichtig and the second WenigerWichtig.
		/// </summary>
		private void Frage2_CheckedChanged(object sender, System.EventArgs e)
		{
			if (updating || resetMode)
			{
				return;
			}
			// An answer counts only when exactly one of the pair is checked. Both checked or
			// neither checked is stored as nichtBeantwortet.
			if (rdbFrage2_1.Checked && !rdbFrage2_2.Checked)
			{
				anlagewuensche.setFrage2(Anlagewuensche.STATUS.SehrWichtig);
			}
			else if (!rdbFrage2_1.Checked && rdbFrage2_2.Checked)
			{
				anlagewuensche.setFrage2(Anlagewuensche.STATUS.WenigerWichtig);
			}
			else
			{
				anlagewuensche.setFrage2(Anlagewuensche.STATUS.nichtBeantwortet);
			}
			Reset.Enabled = true;
		}

		/// <summary>
		/// Same mapping as question 2, for both buttons of GroupBox3.
		/// </summary>
		private void Frage3_CheckedChanged(object sender, System.EventArgs e)
		{
			if (updating || resetMode)
			{
				return;
			}
			if (rdbFrage3_1.Checked && !rdbFrage3_2.Checked)
			{
				anlagewuensche.setFrage3(Anlagewuensche.STATUS.SehrWichtig);
			}
			else if (!rdbFrage3_1.Checked && rdbFrage3_2.Checked)
			{
				anlagewuensche.setFrage3(Anlagewuensche.STATUS.WenigerWichtig);
			}
			else
			{
				anlagewuensche.setFrage3(Anlagewuensche.STATUS.nichtBeantwortet);
			}
			Reset.Enabled = true;
		}

		/// <summary>
		/// Same logic as questions 2 and 3, written as one positive guard instead of an early
		/// return. Any change to one handler's rules has to be made in all six of them.
		/// </summary>
		private void Frage4_CheckedChanged(object sender, System.EventArgs e)
		{
			if (!updating && !resetMode)
			{
				if (rdbFrage4_1.Checked && !rdbFrage4_2.Checked)
				{
					anlagewuensche.setFrage4(Anlagewuensche.STATUS.SehrWichtig);
				}
				else if (!rdbFrage4_1.Checked && rdbFrage4_2.Checked)
				{
					anlagewuensche.setFrage4(Anlagewuensche.STATUS.WenigerWichtig);
				}
				else
				{
					anlagewuensche.setFrage4(Anlagewuensche.STATUS.nichtBeantwortet);
				}
				Reset.Enabled = true;
			}
		}

		/// <summary>
		/// Same mapping as question 2, for GroupBox5.
		/// </summary>
		private void Frage5_CheckedChanged(object sender, System.EventArgs e)
		{
			if (updating || resetMode)
			{
				return;
			}
			if (rdbFrage5_1.Checked && !rdbFrage5_2.Checked)
			{
				anlagewuensche.setFrage5(Anlagewuensche.STATUS.SehrWichtig);
			}
			else if (!rdbFrage5_1.Checked && rdbFrage5_2.Checked)
			{
				anlagewuensche.setFrage5(Anlagewuensche.STATUS.WenigerWichtig);
			}
			else
			{
				anlagewuensche.setFrage5(Anlagewuensche.STATUS.nichtBeantwortet);
			}
			Reset.Enabled = true;
		}

		/// <summary>
		/// Question 6 stores Ja and Nein instead of the importance levels. The first button is
		/// "ja", the second "nein".
		/// </summary>
		private void Frage6_CheckedChanged(object sender, System.EventArgs e)
		{
			if (!updating && !resetMode)
			{
				if (rdbFrage6_1.Checked && !rdbFrage6_2.Checked)
				{
					anlagewuensche.setFrage6(Anlagewuensche.STATUS.Ja);
				}
				else if (!rdbFrage6_1.Checked && rdbFrage6_2.Checked)
				{
					anlagewuensche.setFrage6(Anlagewuensche.STATUS.Nein);
				}
				else
				{
					anlagewuensche.setFrage6(Anlagewuensche.STATUS.nichtBeantwortet);
				}
				Reset.Enabled = true;
			}
		}

		/// <summary>
		/// Same mapping as question 2, for GroupBox7, the last question group.
		/// </summary>
		private void Frage7_CheckedChanged(object sender, System.EventArgs e)
		{
			if (!updating && !resetMode)
			{
				if (rdbFrage7_1.Checked && !rdbFrage7_2.Checked)
				{
					anlagewuensche.setFrage7(Anlagewuensche.STATUS.SehrWichtig);
				}
				else if (!rdbFrage7_1.Checked && rdbFrage7_2.Checked)
				{
					anlagewuensche.setFrage7(Anlagewuensche.STATUS.WenigerWichtig);
				}
				else
				{
					anlagewuensche.setFrage7(Anlagewuensche.STATUS.nichtBeantwortet);
				}
				Reset.Enabled = true;
			}
		}

		private void Reset_Click(object sender, System.EventArgs e)
		{
			// resetMode must be set before the model changes, so that any events raised by the
			// data layer are not fed back in. It is cleared before fillGUI, so the refill shows
			// the stored state and not just blank buttons.
			resetMode = true;
			// The model is written directly. The buttons still show the old answers until the
			// fillGUI call at the end brings them in line.
			anlagewuensche.setFrage1(Anlagewuensche.STATUS.nichtBeantwortet);
			anlagewuensche.setFrage2(Anlagewuensche.STATUS.nichtBeantwortet);
			anlagewuensche.setFrage3(Anlagewuensche.STATUS.nichtBeantwortet);
			anlagewuensche.setFrage4(Anlagewuensche.STATUS.nichtBeantwortet);
			anlagewuensche.setFrage5(Anlagewuensche.STATUS.nichtBeantwortet);
			anlagewuensche.setFrage6(Anlagewuensche.STATUS.nichtBeantwortet);
			anlagewuensche.setFrage7(Anlagewuensche.STATUS.nichtBeantwortet);
			// The strategy is not cleared. It goes back to ertragsOrientiert, so a strategy is
			// still selected after a reset.
			anlagewuensche.setAnlagestrategie(Anlagestrategie.ertragsOrientiert);
			// Disabled here on purpose. The setters only enable Reset for answered questions, and
			// fillGUI leaves it off because all answers are now unanswered.
			Reset.Enabled = false;
			resetMode = false;
			fillGUI();
		}

		/// <summary>
		/// Shared by all five strategy buttons. If none is checked, nothing is stored, but Reset is
		/// still enabled.
		/// </summary>
		private void Anlagestrategie_CheckedChanged(object sender, System.EventArgs e)
		{
			// This handler ignores resetMode, unlike the question handlers. Any strategy change
			// outside fillGUI enables Reset.
			if (!updating)
			{
				if (rdbKonservativ.Checked)
				{
					anlagewuensche.setAnlagestrategie(Anlagestrategie.konservativ);
				}
				else if (rdbSicherheitsorientiert.Checked)
				{
					anlagewuensche.setAnlagestrategie(Anlagestrategie.sicherheitsorientiert);
				}
				else if (rdbErtragsorientiert.Checked)
				{
					anlagewuensche.setAnlagestrategie(Anlagestrategie.ertragsOrientiert);
				}
				else if (rdbWachstumsOrientiert.Checked)
				{
					anlagewuensche.setAnlagestrategie(Anlagestrategie.wachstumsorientiert);
				}
				else if (rdbChancenOrientiert.Checked)
				{
					anlagewuensche.setAnlagestrategie(Anlagestrategie.chancenOrientiert);
				}
				Reset.Enabled = true;
			}
		}

		/// <summary>
		/// Creates a new dialog on each click and shows it modally with this control as owner. The
		/// strategy is not read or changed here.
		/// </summary>
		private void btnInfoAnlagestrategie_Click(object sender, System.EventArgs e)
		{
			InfoChancenRisiken infoChancenRisiken = new InfoChancenRisiken();
			infoChancenRisiken.ShowDialog(this);
		}

		/// <summary>
		/// Runs on the control's Load event, which InitializeComponent wires up.
		/// </summary>
		private void Anlagewuensche_Load(object sender, System.EventArgs e)
		{
			// Initial focus goes to the first question's group rather than to the first tab stop.
			base.ActiveControl = GroupBox1;
		}

		/// <summary>
		/// The seven info handlers all pass the same title and an empty third argument to the
		/// base-class openInfoBox. Only the first key differs.
		/// </summary>
		private void btnLeistungenRuhestandInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoLeistungenRuhestand", "Anlagewünsche", string.Empty);
		}

		private void btnTodesfallInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoTodesfallabsicherung", "Anlagewünsche", string.Empty);
		}

		private void btnVererbbarkeitInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoVererbbarkeit", "Anlagewünsche", string.Empty);
		}

		private void btnVerfuegbarkeitInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoVerfuegbarkeit", "Anlagewünsche", string.Empty);
		}

		private void btnHartzVIInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoHartzIV_Schutz", "Anlagewünsche", string.Empty);
		}

		private void btnFoerderungenInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoStaatl_Foerderung", "Anlagewünsche", string.Empty);
		}

		private void btnArbeitgeberInfo_Click(object sender, System.EventArgs e)
		{
			openInfoBox("InfoUnabhaengigkeit", "Anlagewünsche", string.Empty);
		}

		/// <summary>
		/// Reads both recommendation objects from the scenario on each click, so the dialog gets
		/// the current values and not ones cached by this control.
		/// </summary>
		private void btnProduktAuswahl_Click(object sender, System.EventArgs e)
		{
			// The cast assumes the customer's scenario is an AVCommonSzenario. With any other
			// scenario type this throws InvalidCastException.
			AVCommonSzenario aVCommonSzenario = (AVCommonSzenario)Kunde.getSzenario();
			// The twelve arguments are the eight pension-product routes from the pension
			// recommendation, then the four capital-product routes from the capital
			// recommendation, in that order.
			ProduktAuswahl produktAuswahl = new ProduktAuswahl(aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegRiester(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungswegKlassischeRente(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVUnterstuetzungskasse(),
				aVCommonSzenario.getEmpfehlungRentenProdukte().getVersorgungsWegBAVDirektzusage(),
				aVCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegAktienFonds(),
				aVCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegRentenFonds(),
				aVCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegImmobilienFonds(),
				aVCommonSzenario.getEmpfehlungKapitalProdukte().getVersorgungsWegKlassischeLebensversicherung());
			// Blocks until the dialog closes. The dirty flag below is set only after that.
			produktAuswahl.ShowDialog(this);
			// The recommendation is marked dirty after every dialog close, even when nothing was
			// changed or the dialog was cancelled. This way dependent results are always
			// recomputed.
			aVCommonSzenario.getEmpfehlungRentenProdukte().setDirty(true);
		}

		/// <summary>
		/// Takes no arguments from this control or the scenario. Its button stays disabled until
		/// fillGUI finds at least one answered question.
		/// </summary>
		private void btnDetailauswertung_Click(object sender, System.EventArgs e)
		{
			Detailauswertung detailauswertung = new Detailauswertung();
			// No owner is passed, unlike the other dialogs, so this window is not parented to this
			// control's form.
			detailauswertung.ShowDialog();
		}

		/// <summary>
		/// Disposes the components container, which holds the flow layout manager, before the base
		/// class disposes the child controls.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Builds the control tree. Each question sits in its own group box, so WinForms keeps the
		/// radio buttons exclusive within that box, and the five strategy buttons share
		/// flowLayoutPanel1 as their exclusive group. Every button of one question is wired to the
		/// same handler, and the strategy buttons all use Anlagestrategie_CheckedChanged. The
		/// question boxes are stacked at y 8, 41, 74, 107, 140, 173 and 206, with the strategy
		/// group at 239 and the result panel at 301. The flow layout manager arranges the strategy
		/// buttons with a vertical gap of 2.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Appearance appearance = new Appearance();
			Appearance appearance2 = new Appearance();
			Appearance appearance3 = new Appearance();
			Appearance appearance4 = new Appearance();
			Appearance appearance5 = new Appearance();
			Appearance appearance6 = new Appearance();
			Appearance appearance7 = new Appearance();
			Appearance appearance8 = new Appearance();
			Appearance appearance9 = new Appearance();
			Appearance appearance10 = new Appearance();
			Appearance appearance11 = new Appearance();
			this.pnlTop = new Infragistics.Win.Misc.UltraPanel();
			this.grpAnlagestrategie = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnInfoAnlagestrategie = new Common_UI.ButtonControls.InfoButton();
			this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
			this.rdbKonservativ = new System.Windows.Forms.RadioButton();
			this.rdbSicherheitsorientiert = new System.Windows.Forms.RadioButton();
			this.rdbErtragsorientiert = new System.Windows.Forms.RadioButton();
			this.rdbWachstumsOrientiert = new System.Windows.Forms.RadioButton();
			this.rdbChancenOrientiert = new System.Windows.Forms.RadioButton();
			this.label18 = new Infragistics.Win.Misc.UltraLabel();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.btnDetailauswertung = new Infragistics.Win.Misc.UltraButton();
			this.schichtenmodell1 = new Common_UI.Components.Schichtenmodell.Schichtenmodell();
			this.btnProduktAuswahl = new Infragistics.Win.Misc.UltraButton();
			this.Reset = new Infragistics.Win.Misc.UltraButton();
			this.pcbUngeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbBedingtGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.pcbGeeignet = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
			this.Label14 = new Infragistics.Win.Misc.UltraLabel();
			this.Label15 = new Infragistics.Win.Misc.UltraLabel();
			this.Label16 = new Infragistics.Win.Misc.UltraLabel();
			this.GroupBox7 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnArbeitgeberInfo = new Common_UI.ButtonControls.InfoButton();
			this.Label9 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbFrage7_1 = new System.Windows.Forms.RadioButton();
			this.rdbFrage7_2 = new System.Windows.Forms.RadioButton();
			this.GroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.rdbFrage1_2 = new System.Windows.Forms.RadioButton();
			this.rdbFrage1_1 = new System.Windows.Forms.RadioButton();
			this.btnLeistungenRuhestandInfo = new Common_UI.ButtonControls.InfoButton();
			this.Label3 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbFrage1_3 = new System.Windows.Forms.RadioButton();
			this.GroupBox5 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnHartzVIInfo = new Common_UI.ButtonControls.InfoButton();
			this.Label7 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbFrage5_1 = new System.Windows.Forms.RadioButton();
			this.rdbFrage5_2 = new System.Windows.Forms.RadioButton();
			this.GroupBox6 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnFoerderungenInfo = new Common_UI.ButtonControls.InfoButton();
			this.Label8 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbFrage6_1 = new System.Windows.Forms.RadioButton();
			this.rdbFrage6_2 = new System.Windows.Forms.RadioButton();
			this.GroupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnVererbbarkeitInfo = new Common_UI.ButtonControls.InfoButton();
			this.Label5 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbFrage3_1 = new System.Windows.Forms.RadioButton();
			this.rdbFrage3_2 = new System.Windows.Forms.RadioButton();
			this.GroupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnVerfuegbarkeitInfo = new Common_UI.ButtonControls.InfoButton();
			this.rdbFrage4_1 = new System.Windows.Forms.RadioButton();
			this.rdbFrage4_2 = new System.Windows.Forms.RadioButton();
			this.Label6 = new Infragistics.Win.Misc.UltraLabel();
			this.GroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnTodesfallInfo = new Common_UI.ButtonControls.InfoButton();
			this.Label4 = new Infragistics.Win.Misc.UltraLabel();
			this.rdbFrage2_1 = new System.Windows.Forms.RadioButton();
			this.rdbFrage2_2 = new System.Windows.Forms.RadioButton();
			this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager((System.ComponentModel.IContainer)this.components);
			this.pnlTop.ClientArea.SuspendLayout();
			this.pnlTop.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.grpAnlagestrategie).BeginInit();
			this.grpAnlagestrategie.SuspendLayout();
			this.flowLayoutPanel1.ClientArea.SuspendLayout();
			this.flowLayoutPanel1.SuspendLayout();
			this.panel1.ClientArea.SuspendLayout();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox7).BeginInit();
			this.GroupBox7.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox1).BeginInit();
			this.GroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox5).BeginInit();
			this.GroupBox5.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox6).BeginInit();
			this.GroupBox6.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox3).BeginInit();
			this.GroupBox3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox4).BeginInit();
			this.GroupBox4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox2).BeginInit();
			this.GroupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.ultraFlowLayoutManager1).BeginInit();
			base.SuspendLayout();
			this.pnlTop.AutoSize = true;
			this.pnlTop.BackColorInternal = System.Drawing.Color.White;
			this.pnlTop.ClientArea.Controls.Add(this.grpAnlagestrategie);
			this.pnlTop.ClientArea.Controls.Add(this.panel1);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox7);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox1);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox5);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox6);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox3);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox4);
			this.pnlTop.ClientArea.Controls.Add(this.GroupBox2);
			this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlTop.Location = new System.Drawing.Point(0, 0);
			this.pnlTop.Name = "pnlTop";
			this.pnlTop.Padding = new System.Windows.Forms.Padding(5);
			this.pnlTop.Size = new System.Drawing.Size(810, 580);
			this.pnlTop.TabIndex = 42;
			this.pnlTop.Tag = "ignore";
			this.grpAnlagestrategie.Controls.Add(this.btnInfoAnlagestrategie);
			this.grpAnlagestrategie.Controls.Add(this.flowLayoutPanel1);
			this.grpAnlagestrategie.Controls.Add(this.label18);
			this.grpAnlagestrategie.Location = new System.Drawing.Point(8, 239);
			this.grpAnlagestrategie.Name = "grpAnlagestrategie";
			this.grpAnlagestrategie.Size = new System.Drawing.Size(792, 37);
			this.grpAnlagestrategie.TabIndex = 114;
			this.grpAnlagestrategie.Tag = "ignore";
			appearance.BackColor = System.Drawing.Color.Red;
			appearance.ForeColor = System.Drawing.Color.Red;
			this.btnInfoAnlagestrategie.Appearance = appearance;
			this.btnInfoAnlagestrategie.BackColorInternal = System.Drawing.Color.Red;
			this.btnInfoAnlagestrategie.ForeColor = System.Drawing.Color.Red;
			this.btnInfoAnlagestrategie.Location = new System.Drawing.Point(118, 9);
			this.btnInfoAnlagestrategie.Name = "btnInfoAnlagestrategie";
			this.btnInfoAnlagestrategie.Size = new System.Drawing.Size(22, 22);
			this.btnInfoAnlagestrategie.TabIndex = 336;
			this.btnInfoAnlagestrategie.TabStop = false;
			this.btnInfoAnlagestrategie.Tag = "infoButton";
			this.btnInfoAnlagestrategie.Click += new System.EventHandler(btnInfoAnlagestrategie_Click);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbKonservativ);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbSicherheitsorientiert);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbErtragsorientiert);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbWachstumsOrientiert);
			this.flowLayoutPanel1.ClientArea.Controls.Add(this.rdbChancenOrientiert);
			this.flowLayoutPanel1.Location = new System.Drawing.Point(145, 9);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(639, 22);
			this.flowLayoutPanel1.TabIndex = 23;
			this.flowLayoutPanel1.Tag = "ignore";
			this.rdbKonservativ.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.rdbKonservativ.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbKonservativ.Location = new System.Drawing.Point(6, 2);
			this.rdbKonservativ.Name = "rdbKonservativ";
			this.rdbKonservativ.Size = new System.Drawing.Size(105, 18);
			this.rdbKonservativ.TabIndex = 24;
			this.rdbKonservativ.TabStop = true;
			this.rdbKonservativ.Tag = "small";
			this.rdbKonservativ.Text = "konservativ";
			this.rdbKonservativ.CheckedChanged += new System.EventHandler(Anlagestrategie_CheckedChanged);
			this.rdbSicherheitsorientiert.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.rdbSicherheitsorientiert.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbSicherheitsorientiert.Location = new System.Drawing.Point(116, 2);
			this.rdbSicherheitsorientiert.Name = "rdbSicherheitsorientiert";
			this.rdbSicherheitsorientiert.Size = new System.Drawing.Size(135, 18);
			this.rdbSicherheitsorientiert.TabIndex = 25;
			this.rdbSicherheitsorientiert.Tag = "small";
			this.rdbSicherheitsorientiert.Text = "sicherheitsorientiert";
			this.rdbSicherheitsorientiert.CheckedChanged += new System.EventHandler(Anlagestrategie_CheckedChanged);
			this.rdbErtragsorientiert.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.rdbErtragsorientiert.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbErtragsorientiert.Location = new System.Drawing.Point(256, 2);
			this.rdbErtragsorientiert.Name = "rdbErtragsorientiert";
			this.rdbErtragsorientiert.Size = new System.Drawing.Size(130, 18);
			this.rdbErtragsorientiert.TabIndex = 26;
			this.rdbErtragsorientiert.TabStop = true;
			this.rdbErtragsorientiert.Tag = "small";
			this.rdbErtragsorientiert.Text = "ertragsorientiert";
			this.rdbErtragsorientiert.CheckedChanged += new System.EventHandler(Anlagestrategie_CheckedChanged);
			this.rdbWachstumsOrientiert.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.rdbWachstumsOrientiert.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbWachstumsOrientiert.Location = new System.Drawing.Point(391, 2);
			this.rdbWachstumsOrientiert.Name = "rdbWachstumsOrientiert";
			this.rdbWachstumsOrientiert.Size = new System.Drawing.Size(123, 18);
			this.rdbWachstumsOrientiert.TabIndex = 27;
			this.rdbWachstumsOrientiert.Tag = "small";
			this.rdbWachstumsOrientiert.Text = "wachstumsorientiert";
			this.rdbWachstumsOrientiert.CheckedChanged += new System.EventHandler(Anlagestrategie_CheckedChanged);
			this.rdbChancenOrientiert.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.rdbChancenOrientiert.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbChancenOrientiert.Location = new System.Drawing.Point(519, 2);
			this.rdbChancenOrientiert.Name = "rdbChancenOrientiert";
			this.rdbChancenOrientiert.Size = new System.Drawing.Size(114, 18);
			this.rdbChancenOrientiert.TabIndex = 28;
			this.rdbChancenOrientiert.Tag = "small";
			this.rdbChancenOrientiert.Text = "chancenorientiert";
			this.rdbChancenOrientiert.CheckedChanged += new System.EventHandler(Anlagestrategie_CheckedChanged);
			this.label18.Location = new System.Drawing.Point(6, 14);
			this.label18.Name = "label18";
			this.label18.Size = new System.Drawing.Size(143, 16);
			this.label18.TabIndex = 14;
			this.label18.Tag = "small";
			this.label18.Text = "Ihre Anlagestrategie?";
			this.panel1.AutoSize = true;
			this.panel1.ClientArea.Controls.Add(this.label2);
			this.panel1.ClientArea.Controls.Add(this.btnDetailauswertung);
			this.panel1.ClientArea.Controls.Add(this.schichtenmodell1);
			this.panel1.ClientArea.Controls.Add(this.btnProduktAuswahl);
			this.panel1.ClientArea.Controls.Add(this.Reset);
			this.panel1.ClientArea.Controls.Add(this.pcbUngeeignet);
			this.panel1.ClientArea.Controls.Add(this.pcbBedingtGeeignet);
			this.panel1.ClientArea.Controls.Add(this.pcbGeeignet);
			this.panel1.ClientArea.Controls.Add(this.Label14);
			this.panel1.ClientArea.Controls.Add(this.Label15);
			this.panel1.ClientArea.Controls.Add(this.Label16);
			this.panel1.Location = new System.Drawing.Point(19, 301);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(784, 276);
			this.panel1.TabIndex = 80;
			this.panel1.Tag = "ignore";
			this.label2.BackColorInternal = System.Drawing.Color.White;
			this.label2.Location = new System.Drawing.Point(608, 75);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(122, 16);
			this.label2.TabIndex = 108;
			this.label2.Tag = "small";
			this.label2.Text = "Ergebnis:";
			appearance2.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnDetailauswertung.Appearance = appearance2;
			this.btnDetailauswertung.BackColorInternal = System.Drawing.Color.White;
			this.btnDetailauswertung.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			this.btnDetailauswertung.Location = new System.Drawing.Point(610, 193);
			this.btnDetailauswertung.Name = "btnDetailauswertung";
			this.btnDetailauswertung.Size = new System.Drawing.Size(171, 24);
			this.btnDetailauswertung.TabIndex = 106;
			this.btnDetailauswertung.Tag = "buttonDefault";
			this.btnDetailauswertung.Text = "Detailauswertung";
			this.btnDetailauswertung.Click += new System.EventHandler(btnDetailauswertung_Click);
			this.schichtenmodell1.BackColor = System.Drawing.Color.Transparent;
			this.schichtenmodell1.BorderShadowColor = System.Drawing.Color.Empty;
			this.schichtenmodell1.ColorKopf = System.Drawing.Color.FromArgb(105, 105, 105);
			this.schichtenmodell1.ColorSchichten = System.Drawing.Color.Gray;
			this.schichtenmodell1.FontEbenen = new System.Drawing.Font("Arial", 8.25f, System.Drawing.FontStyle.Bold);
			this.schichtenmodell1.FontKopf = new System.Drawing.Font("Arial", 8.25f, System.Drawing.FontStyle.Bold);
			this.schichtenmodell1.FontSchichten = new System.Drawing.Font("Arial", 8.25f, System.Drawing.FontStyle.Bold);
			this.schichtenmodell1.Location = new System.Drawing.Point(4, 3);
			this.schichtenmodell1.Name = "schichtenmodell1";
			this.schichtenmodell1.SchichtentextAusrichtung = System.Drawing.StringFormatFlags.NoWrap;
			this.schichtenmodell1.Size = new System.Drawing.Size(602, 264);
			this.schichtenmodell1.TabIndex = 105;
			this.schichtenmodell1.Tag = "ignore";
			this.schichtenmodell1.TextColorEbenen = System.Drawing.Color.Black;
			this.schichtenmodell1.TextColorKopf = System.Drawing.Color.White;
			this.schichtenmodell1.TextColorSchichten = System.Drawing.Color.White;
			this.schichtenmodell1.VerhaeltnisSchichtTextZuBreite = 2.0;
			this.schichtenmodell1.ZweiteSchichtAufteilen = true;
			appearance3.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.btnProduktAuswahl.Appearance = appearance3;
			this.btnProduktAuswahl.BackColorInternal = System.Drawing.Color.White;
			this.btnProduktAuswahl.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			this.btnProduktAuswahl.Location = new System.Drawing.Point(610, 243);
			this.btnProduktAuswahl.Name = "btnProduktAuswahl";
			this.btnProduktAuswahl.Size = new System.Drawing.Size(171, 24);
			this.btnProduktAuswahl.TabIndex = 103;
			this.btnProduktAuswahl.Tag = "buttonDefault";
			this.btnProduktAuswahl.Text = "Produktauswahl";
			this.btnProduktAuswahl.Click += new System.EventHandler(btnProduktAuswahl_Click);
			appearance4.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
			this.Reset.Appearance = appearance4;
			this.Reset.BackColorInternal = System.Drawing.Color.White;
			this.Reset.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
			this.Reset.Enabled = false;
			this.Reset.Location = new System.Drawing.Point(610, 3);
			this.Reset.Name = "Reset";
			this.Reset.Size = new System.Drawing.Size(171, 24);
			this.Reset.TabIndex = 30;
			this.Reset.Tag = "buttonDefault";
			this.Reset.Text = "Angaben zurücksetzen";
			this.Reset.Click += new System.EventHandler(Reset_Click);
			this.pcbUngeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.pcbUngeeignet.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbUngeeignet.Location = new System.Drawing.Point(611, 99);
			this.pcbUngeeignet.Name = "pcbUngeeignet";
			this.pcbUngeeignet.Size = new System.Drawing.Size(24, 24);
			this.pcbUngeeignet.TabIndex = 61;
			this.pcbBedingtGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.pcbBedingtGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbBedingtGeeignet.Location = new System.Drawing.Point(611, 131);
			this.pcbBedingtGeeignet.Name = "pcbBedingtGeeignet";
			this.pcbBedingtGeeignet.Size = new System.Drawing.Size(24, 24);
			this.pcbBedingtGeeignet.TabIndex = 62;
			this.pcbGeeignet.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.pcbGeeignet.BorderShadowColor = System.Drawing.Color.Empty;
			this.pcbGeeignet.Location = new System.Drawing.Point(611, 163);
			this.pcbGeeignet.Name = "pcbGeeignet";
			this.pcbGeeignet.Size = new System.Drawing.Size(24, 24);
			this.pcbGeeignet.TabIndex = 63;
			this.Label14.BackColorInternal = System.Drawing.Color.White;
			this.Label14.Location = new System.Drawing.Point(641, 103);
			this.Label14.Name = "Label14";
			this.Label14.Size = new System.Drawing.Size(122, 16);
			this.Label14.TabIndex = 58;
			this.Label14.Tag = "small";
			this.Label14.Text = "nicht empfehlenswert";
			this.Label15.BackColorInternal = System.Drawing.Color.White;
			this.Label15.Location = new System.Drawing.Point(641, 127);
			this.Label15.Name = "Label15";
			this.Label15.Size = new System.Drawing.Size(133, 31);
			this.Label15.TabIndex = 59;
			this.Label15.Tag = "small";
			this.Label15.Text = "eingeschränkt empfehlenswert";
			this.Label16.BackColorInternal = System.Drawing.Color.White;
			this.Label16.Location = new System.Drawing.Point(641, 166);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(122, 16);
			this.Label16.TabIndex = 60;
			this.Label16.Tag = "small";
			this.Label16.Text = "empfehlenswert";
			this.GroupBox7.Controls.Add(this.btnArbeitgeberInfo);
			this.GroupBox7.Controls.Add(this.Label9);
			this.GroupBox7.Controls.Add(this.rdbFrage7_1);
			this.GroupBox7.Controls.Add(this.rdbFrage7_2);
			this.GroupBox7.Location = new System.Drawing.Point(8, 206);
			this.GroupBox7.Name = "GroupBox7";
			this.GroupBox7.Size = new System.Drawing.Size(792, 32);
			this.GroupBox7.TabIndex = 113;
			this.GroupBox7.Tag = "ignore";
			this.btnArbeitgeberInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance5.BackColor = System.Drawing.Color.Red;
			appearance5.ForeColor = System.Drawing.Color.Red;
			this.btnArbeitgeberInfo.Appearance = appearance5;
			this.btnArbeitgeberInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnArbeitgeberInfo.ForeColor = System.Drawing.Color.Red;
			this.btnArbeitgeberInfo.Location = new System.Drawing.Point(764, 8);
			this.btnArbeitgeberInfo.Name = "btnArbeitgeberInfo";
			this.btnArbeitgeberInfo.Size = new System.Drawing.Size(22, 22);
			this.btnArbeitgeberInfo.TabIndex = 22;
			this.btnArbeitgeberInfo.TabStop = false;
			this.btnArbeitgeberInfo.Tag = "infoButton";
			this.btnArbeitgeberInfo.Click += new System.EventHandler(btnArbeitgeberInfo_Click);
			this.Label9.AutoSize = true;
			this.Label9.Location = new System.Drawing.Point(8, 12);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(516, 14);
			this.Label9.TabIndex = 14;
			this.Label9.Tag = "small";
			this.Label9.Text = "Wie wichtig ist es für Sie, Ihre Altersvorsorge unabhängig von Ihrem Arbeitgeber gestalten zu können? ";
			this.rdbFrage7_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage7_1.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage7_1.Name = "rdbFrage7_1";
			this.rdbFrage7_1.Size = new System.Drawing.Size(92, 18);
			this.rdbFrage7_1.TabIndex = 20;
			this.rdbFrage7_1.TabStop = true;
			this.rdbFrage7_1.Tag = "small";
			this.rdbFrage7_1.Text = "sehr wichtig";
			this.rdbFrage7_1.CheckedChanged += new System.EventHandler(Frage7_CheckedChanged);
			this.rdbFrage7_2.AutoSize = true;
			this.rdbFrage7_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage7_2.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage7_2.Name = "rdbFrage7_2";
			this.rdbFrage7_2.Size = new System.Drawing.Size(97, 17);
			this.rdbFrage7_2.TabIndex = 21;
			this.rdbFrage7_2.Tag = "small";
			this.rdbFrage7_2.Text = "weniger wichtig";
			this.rdbFrage7_2.CheckedChanged += new System.EventHandler(Frage7_CheckedChanged);
			this.GroupBox1.Controls.Add(this.rdbFrage1_2);
			this.GroupBox1.Controls.Add(this.rdbFrage1_1);
			this.GroupBox1.Controls.Add(this.btnLeistungenRuhestandInfo);
			this.GroupBox1.Controls.Add(this.Label3);
			this.GroupBox1.Controls.Add(this.rdbFrage1_3);
			this.GroupBox1.Location = new System.Drawing.Point(8, 8);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(792, 32);
			this.GroupBox1.TabIndex = 107;
			this.GroupBox1.Tag = "ignore";
			this.rdbFrage1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage1_2.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage1_2.Name = "rdbFrage1_2";
			this.rdbFrage1_2.Size = new System.Drawing.Size(109, 17);
			this.rdbFrage1_2.TabIndex = 12;
			this.rdbFrage1_2.TabStop = true;
			this.rdbFrage1_2.Tag = "small";
			this.rdbFrage1_2.Text = "Rente und Kapital";
			this.rdbFrage1_2.CheckedChanged += new System.EventHandler(Frage1_CheckedChanged);
			this.rdbFrage1_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage1_1.Location = new System.Drawing.Point(400, 10);
			this.rdbFrage1_1.Name = "rdbFrage1_1";
			this.rdbFrage1_1.Size = new System.Drawing.Size(68, 18);
			this.rdbFrage1_1.TabIndex = 2;
			this.rdbFrage1_1.TabStop = true;
			this.rdbFrage1_1.Tag = "small";
			this.rdbFrage1_1.Text = "Rente";
			this.rdbFrage1_1.CheckedChanged += new System.EventHandler(Frage1_CheckedChanged);
			this.btnLeistungenRuhestandInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance6.BackColor = System.Drawing.Color.Red;
			appearance6.ForeColor = System.Drawing.Color.Red;
			this.btnLeistungenRuhestandInfo.Appearance = appearance6;
			this.btnLeistungenRuhestandInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnLeistungenRuhestandInfo.ForeColor = System.Drawing.Color.Red;
			this.btnLeistungenRuhestandInfo.Location = new System.Drawing.Point(764, 8);
			this.btnLeistungenRuhestandInfo.Name = "btnLeistungenRuhestandInfo";
			this.btnLeistungenRuhestandInfo.Size = new System.Drawing.Size(22, 22);
			this.btnLeistungenRuhestandInfo.TabIndex = 11;
			this.btnLeistungenRuhestandInfo.TabStop = false;
			this.btnLeistungenRuhestandInfo.Tag = "infoButton";
			this.btnLeistungenRuhestandInfo.Click += new System.EventHandler(btnLeistungenRuhestandInfo_Click);
			this.Label3.AutoSize = true;
			this.Label3.Location = new System.Drawing.Point(8, 12);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(298, 14);
			this.Label3.TabIndex = 10;
			this.Label3.Tag = "small";
			this.Label3.Text = "Welche Art der Leistungen im Ruhestand bevorzugen Sie? ";
			this.rdbFrage1_3.AutoSize = true;
			this.rdbFrage1_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage1_3.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage1_3.Name = "rdbFrage1_3";
			this.rdbFrage1_3.Size = new System.Drawing.Size(56, 17);
			this.rdbFrage1_3.TabIndex = 3;
			this.rdbFrage1_3.Tag = "small";
			this.rdbFrage1_3.Text = "Kapital";
			this.rdbFrage1_3.CheckedChanged += new System.EventHandler(Frage1_CheckedChanged);
			this.GroupBox5.Controls.Add(this.btnHartzVIInfo);
			this.GroupBox5.Controls.Add(this.Label7);
			this.GroupBox5.Controls.Add(this.rdbFrage5_1);
			this.GroupBox5.Controls.Add(this.rdbFrage5_2);
			this.GroupBox5.Location = new System.Drawing.Point(8, 140);
			this.GroupBox5.Name = "GroupBox5";
			this.GroupBox5.Size = new System.Drawing.Size(792, 32);
			this.GroupBox5.TabIndex = 111;
			this.GroupBox5.Tag = "ignore";
			this.btnHartzVIInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance7.BackColor = System.Drawing.Color.Red;
			appearance7.ForeColor = System.Drawing.Color.Red;
			this.btnHartzVIInfo.Appearance = appearance7;
			this.btnHartzVIInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnHartzVIInfo.ForeColor = System.Drawing.Color.Red;
			this.btnHartzVIInfo.Location = new System.Drawing.Point(764, 8);
			this.btnHartzVIInfo.Name = "btnHartzVIInfo";
			this.btnHartzVIInfo.Size = new System.Drawing.Size(22, 22);
			this.btnHartzVIInfo.TabIndex = 16;
			this.btnHartzVIInfo.TabStop = false;
			this.btnHartzVIInfo.Tag = "infoButton";
			this.btnHartzVIInfo.Click += new System.EventHandler(btnHartzVIInfo_Click);
			this.Label7.AutoSize = true;
			this.Label7.Location = new System.Drawing.Point(8, 12);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(335, 14);
			this.Label7.TabIndex = 14;
			this.Label7.Tag = "small";
			this.Label7.Text = "Wie wichtig ist Ihnen, dass Ihre Altersvorsorge Hartz IV-sicher ist?";
			this.rdbFrage5_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage5_1.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage5_1.Name = "rdbFrage5_1";
			this.rdbFrage5_1.Size = new System.Drawing.Size(92, 18);
			this.rdbFrage5_1.TabIndex = 14;
			this.rdbFrage5_1.TabStop = true;
			this.rdbFrage5_1.Tag = "small";
			this.rdbFrage5_1.Text = "sehr wichtig";
			this.rdbFrage5_1.CheckedChanged += new System.EventHandler(Frage5_CheckedChanged);
			this.rdbFrage5_2.AutoSize = true;
			this.rdbFrage5_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage5_2.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage5_2.Name = "rdbFrage5_2";
			this.rdbFrage5_2.Size = new System.Drawing.Size(97, 17);
			this.rdbFrage5_2.TabIndex = 15;
			this.rdbFrage5_2.Tag = "small";
			this.rdbFrage5_2.Text = "weniger wichtig";
			this.rdbFrage5_2.CheckedChanged += new System.EventHandler(Frage5_CheckedChanged);
			this.GroupBox6.Controls.Add(this.btnFoerderungenInfo);
			this.GroupBox6.Controls.Add(this.Label8);
			this.GroupBox6.Controls.Add(this.rdbFrage6_1);
			this.GroupBox6.Controls.Add(this.rdbFrage6_2);
			this.GroupBox6.Location = new System.Drawing.Point(8, 173);
			this.GroupBox6.Name = "GroupBox6";
			this.GroupBox6.Size = new System.Drawing.Size(792, 32);
			this.GroupBox6.TabIndex = 112;
			this.GroupBox6.Tag = "ignore";
			this.btnFoerderungenInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance8.BackColor = System.Drawing.Color.Red;
			appearance8.ForeColor = System.Drawing.Color.Red;
			this.btnFoerderungenInfo.Appearance = appearance8;
			this.btnFoerderungenInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnFoerderungenInfo.ForeColor = System.Drawing.Color.Red;
			this.btnFoerderungenInfo.Location = new System.Drawing.Point(764, 8);
			this.btnFoerderungenInfo.Name = "btnFoerderungenInfo";
			this.btnFoerderungenInfo.Size = new System.Drawing.Size(22, 22);
			this.btnFoerderungenInfo.TabIndex = 19;
			this.btnFoerderungenInfo.TabStop = false;
			this.btnFoerderungenInfo.Tag = "infoButton";
			this.btnFoerderungenInfo.Click += new System.EventHandler(btnFoerderungenInfo_Click);
			this.Label8.AutoSize = true;
			this.Label8.Location = new System.Drawing.Point(8, 12);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(523, 14);
			this.Label8.TabIndex = 14;
			this.Label8.Tag = "small";
			this.Label8.Text = "Ist Ihnen das Ausschöpfen staatlicher Förderungen (Steuerersparnis, Zulagen) wichtiger als Flexibilität?";
			this.rdbFrage6_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage6_1.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage6_1.Name = "rdbFrage6_1";
			this.rdbFrage6_1.Size = new System.Drawing.Size(92, 18);
			this.rdbFrage6_1.TabIndex = 17;
			this.rdbFrage6_1.TabStop = true;
			this.rdbFrage6_1.Tag = "small";
			this.rdbFrage6_1.Text = "ja";
			this.rdbFrage6_1.CheckedChanged += new System.EventHandler(Frage6_CheckedChanged);
			this.rdbFrage6_2.AutoSize = true;
			this.rdbFrage6_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage6_2.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage6_2.Name = "rdbFrage6_2";
			this.rdbFrage6_2.Size = new System.Drawing.Size(44, 17);
			this.rdbFrage6_2.TabIndex = 18;
			this.rdbFrage6_2.Tag = "small";
			this.rdbFrage6_2.Text = "nein";
			this.rdbFrage6_2.CheckedChanged += new System.EventHandler(Frage6_CheckedChanged);
			this.GroupBox3.Controls.Add(this.btnVererbbarkeitInfo);
			this.GroupBox3.Controls.Add(this.Label5);
			this.GroupBox3.Controls.Add(this.rdbFrage3_1);
			this.GroupBox3.Controls.Add(this.rdbFrage3_2);
			this.GroupBox3.Location = new System.Drawing.Point(8, 74);
			this.GroupBox3.Name = "GroupBox3";
			this.GroupBox3.Size = new System.Drawing.Size(792, 32);
			this.GroupBox3.TabIndex = 109;
			this.GroupBox3.Tag = "ignore";
			this.btnVererbbarkeitInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance9.BackColor = System.Drawing.Color.Red;
			appearance9.ForeColor = System.Drawing.Color.Red;
			this.btnVererbbarkeitInfo.Appearance = appearance9;
			this.btnVererbbarkeitInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnVererbbarkeitInfo.ForeColor = System.Drawing.Color.Red;
			this.btnVererbbarkeitInfo.Location = new System.Drawing.Point(764, 8);
			this.btnVererbbarkeitInfo.Name = "btnVererbbarkeitInfo";
			this.btnVererbbarkeitInfo.Size = new System.Drawing.Size(22, 22);
			this.btnVererbbarkeitInfo.TabIndex = 15;
			this.btnVererbbarkeitInfo.TabStop = false;
			this.btnVererbbarkeitInfo.Tag = "infoButton";
			this.btnVererbbarkeitInfo.Click += new System.EventHandler(btnVererbbarkeitInfo_Click);
			this.Label5.AutoSize = true;
			this.Label5.Location = new System.Drawing.Point(8, 12);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(504, 14);
			this.Label5.TabIndex = 14;
			this.Label5.Tag = "small";
			this.Label5.Text = "Wie wichtig ist Ihnen die Vererbbarkeit von Vermögen an Personen außerhalb des Familienkreises?";
			this.rdbFrage3_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage3_1.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage3_1.Name = "rdbFrage3_1";
			this.rdbFrage3_1.Size = new System.Drawing.Size(92, 18);
			this.rdbFrage3_1.TabIndex = 8;
			this.rdbFrage3_1.TabStop = true;
			this.rdbFrage3_1.Tag = "small";
			this.rdbFrage3_1.Text = "sehr wichtig";
			this.rdbFrage3_1.CheckedChanged += new System.EventHandler(Frage3_CheckedChanged);
			this.rdbFrage3_2.AutoSize = true;
			this.rdbFrage3_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage3_2.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage3_2.Name = "rdbFrage3_2";
			this.rdbFrage3_2.Size = new System.Drawing.Size(97, 17);
			this.rdbFrage3_2.TabIndex = 9;
			this.rdbFrage3_2.Tag = "small";
			this.rdbFrage3_2.Text = "weniger wichtig";
			this.rdbFrage3_2.CheckedChanged += new System.EventHandler(Frage3_CheckedChanged);
			this.GroupBox4.Controls.Add(this.btnVerfuegbarkeitInfo);
			this.GroupBox4.Controls.Add(this.rdbFrage4_1);
			this.GroupBox4.Controls.Add(this.rdbFrage4_2);
			this.GroupBox4.Controls.Add(this.Label6);
			this.GroupBox4.Location = new System.Drawing.Point(8, 107);
			this.GroupBox4.Name = "GroupBox4";
			this.GroupBox4.Size = new System.Drawing.Size(792, 32);
			this.GroupBox4.TabIndex = 110;
			this.GroupBox4.Tag = "ignore";
			this.btnVerfuegbarkeitInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance10.BackColor = System.Drawing.Color.Red;
			appearance10.ForeColor = System.Drawing.Color.Red;
			this.btnVerfuegbarkeitInfo.Appearance = appearance10;
			this.btnVerfuegbarkeitInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnVerfuegbarkeitInfo.ForeColor = System.Drawing.Color.Red;
			this.btnVerfuegbarkeitInfo.Location = new System.Drawing.Point(764, 8);
			this.btnVerfuegbarkeitInfo.Name = "btnVerfuegbarkeitInfo";
			this.btnVerfuegbarkeitInfo.Size = new System.Drawing.Size(22, 22);
			this.btnVerfuegbarkeitInfo.TabIndex = 15;
			this.btnVerfuegbarkeitInfo.TabStop = false;
			this.btnVerfuegbarkeitInfo.Tag = "infoButton";
			this.btnVerfuegbarkeitInfo.Click += new System.EventHandler(btnVerfuegbarkeitInfo_Click);
			this.rdbFrage4_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage4_1.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage4_1.Name = "rdbFrage4_1";
			this.rdbFrage4_1.Size = new System.Drawing.Size(92, 18);
			this.rdbFrage4_1.TabIndex = 11;
			this.rdbFrage4_1.TabStop = true;
			this.rdbFrage4_1.Tag = "small";
			this.rdbFrage4_1.Text = "sehr wichtig";
			this.rdbFrage4_1.CheckedChanged += new System.EventHandler(Frage4_CheckedChanged);
			this.rdbFrage4_2.AutoSize = true;
			this.rdbFrage4_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage4_2.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage4_2.Name = "rdbFrage4_2";
			this.rdbFrage4_2.Size = new System.Drawing.Size(97, 17);
			this.rdbFrage4_2.TabIndex = 12;
			this.rdbFrage4_2.Tag = "small";
			this.rdbFrage4_2.Text = "weniger wichtig";
			this.rdbFrage4_2.CheckedChanged += new System.EventHandler(Frage4_CheckedChanged);
			this.Label6.AutoSize = true;
			this.Label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
			this.Label6.Location = new System.Drawing.Point(8, 12);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(525, 14);
			this.Label6.TabIndex = 14;
			this.Label6.Tag = "small";
			this.Label6.Text = "Wie wichtig ist Ihnen die freie Verfügbarkeit des Geldes (vorzeitige Veräußerung, Beleihung, Übertragung)?";
			this.GroupBox2.Controls.Add(this.btnTodesfallInfo);
			this.GroupBox2.Controls.Add(this.Label4);
			this.GroupBox2.Controls.Add(this.rdbFrage2_1);
			this.GroupBox2.Controls.Add(this.rdbFrage2_2);
			this.GroupBox2.Location = new System.Drawing.Point(8, 41);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new System.Drawing.Size(792, 32);
			this.GroupBox2.TabIndex = 108;
			this.GroupBox2.Tag = "ignore";
			this.btnTodesfallInfo.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			appearance11.BackColor = System.Drawing.Color.Red;
			appearance11.ForeColor = System.Drawing.Color.Red;
			this.btnTodesfallInfo.Appearance = appearance11;
			this.btnTodesfallInfo.BackColorInternal = System.Drawing.Color.Red;
			this.btnTodesfallInfo.ForeColor = System.Drawing.Color.Red;
			this.btnTodesfallInfo.Location = new System.Drawing.Point(764, 8);
			this.btnTodesfallInfo.Name = "btnTodesfallInfo";
			this.btnTodesfallInfo.Size = new System.Drawing.Size(22, 22);
			this.btnTodesfallInfo.TabIndex = 13;
			this.btnTodesfallInfo.TabStop = false;
			this.btnTodesfallInfo.Tag = "infoButton";
			this.btnTodesfallInfo.Click += new System.EventHandler(btnTodesfallInfo_Click);
			this.Label4.AutoSize = true;
			this.Label4.Location = new System.Drawing.Point(8, 12);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(421, 14);
			this.Label4.TabIndex = 12;
			this.Label4.Tag = "small";
			this.Label4.Text = "Wie wichtig ist Ihnen im Falle Ihres Todes der Rückfluss des angesparten Kapitals?";
			this.rdbFrage2_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage2_1.Location = new System.Drawing.Point(536, 10);
			this.rdbFrage2_1.Name = "rdbFrage2_1";
			this.rdbFrage2_1.Size = new System.Drawing.Size(92, 18);
			this.rdbFrage2_1.TabIndex = 5;
			this.rdbFrage2_1.TabStop = true;
			this.rdbFrage2_1.Tag = "small";
			this.rdbFrage2_1.Text = "sehr wichtig";
			this.rdbFrage2_1.CheckedChanged += new System.EventHandler(Frage2_CheckedChanged);
			this.rdbFrage2_2.AutoSize = true;
			this.rdbFrage2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.rdbFrage2_2.Location = new System.Drawing.Point(665, 10);
			this.rdbFrage2_2.Name = "rdbFrage2_2";
			this.rdbFrage2_2.Size = new System.Drawing.Size(97, 17);
			this.rdbFrage2_2.TabIndex = 6;
			this.rdbFrage2_2.Tag = "small";
			this.rdbFrage2_2.Text = "weniger wichtig";
			this.rdbFrage2_2.CheckedChanged += new System.EventHandler(Frage2_CheckedChanged);
			this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
			this.ultraFlowLayoutManager1.VerticalGap = 2;
			base.Controls.Add(this.pnlTop);
			base.Name = "AnlagewuenscheMaske";
			base.Size = new System.Drawing.Size(810, 611);
			base.Load += new System.EventHandler(Anlagewuensche_Load);
			this.pnlTop.ClientArea.ResumeLayout(false);
			this.pnlTop.ClientArea.PerformLayout();
			this.pnlTop.ResumeLayout(false);
			this.pnlTop.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.grpAnlagestrategie).EndInit();
			this.grpAnlagestrategie.ResumeLayout(false);
			this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.panel1.ClientArea.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox7).EndInit();
			this.GroupBox7.ResumeLayout(false);
			this.GroupBox7.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox1).EndInit();
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox5).EndInit();
			this.GroupBox5.ResumeLayout(false);
			this.GroupBox5.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox6).EndInit();
			this.GroupBox6.ResumeLayout(false);
			this.GroupBox6.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox3).EndInit();
			this.GroupBox3.ResumeLayout(false);
			this.GroupBox3.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox4).EndInit();
			this.GroupBox4.ResumeLayout(false);
			this.GroupBox4.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.GroupBox2).EndInit();
			this.GroupBox2.ResumeLayout(false);
			this.GroupBox2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.ultraFlowLayoutManager1).EndInit();
			base.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
