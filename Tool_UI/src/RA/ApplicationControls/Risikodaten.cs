/*
 * A WinForms user control for a risk analysis: monthly income and expense inputs, plus read-only
 * totals and derived coverage figures for occupational disability (BU) and death. fillGUI copies
 * every value from the current customer's scenario data into the CurrencyInput controls. Each
 * editable input writes its own value back through one setter when it raises Validated.
 * DataUpdated reloads the whole view and then runs validation. The cached szenario field links
 * these paths, so the write-back handlers rely on fillGUI having run earlier with a non-null
 * Kunde.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;

using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

using Tool_Core.RisikoAnalyse.Model.Szenariodaten;

namespace Tool_UI.RA.ApplicationControls
{
	public class Risikodaten : UIBasis
	{
		#region Attributes
		/// <summary>
		/// Set only in fillGUI, from the customer's scenario. It stays null if fillGUI returned
		/// early, and every write-back handler dereferences it.
		/// </summary>
		private Tool_Core.RisikoAnalyse.Model.Szenariodaten.RisikoAnalyseSzenario szenario;
		private IContainer components;
		private UltraGroupBox groupBox1;
		private UltraPanel panel2;
		/// <summary>
		/// Income group: every field except neEinnahmeSumme1 is editable, and neEinnahmeSumme1 is
		/// read-only and shows the income total.
		/// </summary>
		private CurrencyInput neEinnahmeSumme1;
		private CurrencyInput neEinnahmeSonstiges;
		private CurrencyInput neEinnahmePA;
		private CurrencyInput neEinnahmePBU;
		private CurrencyInput neEinnahmeZinsenPrivat;
		private CurrencyInput neEinnahmeZinsenUmlauf;
		private CurrencyInput neEinnahmeFlaeche;
		private CurrencyInput neEinnahmeGebaeude;
		private CurrencyInput neEinnahmeBFA;
		private CurrencyInput neEinnahmeAlterkasse;
		private UltraLabel label10;
		private UltraLabel label9;
		private UltraLabel label8;
		private UltraLabel label7;
		private UltraLabel label6;
		private UltraLabel label5;
		private UltraLabel label4;
		private UltraLabel label3;
		private UltraLabel label2;
		private UltraLabel label17;
		private UltraLabel label16;
		private UltraLabel label15;
		private UltraLabel label14;
		private UltraLabel label13;
		private UltraLabel label12;
		private UltraLabel label11;
		private UltraPanel panel3;
		protected UltraLabel lblAltersklasse;
		private UltraLabel label19;
		private UltraGroupBox groupBox2;
		private UltraLabel label21;
		private UltraLabel label20;
		/// <summary>
		/// The BU group holds only read-only fields: total expenses, total income and the
		/// recommended BU coverage.
		/// </summary>
		private CurrencyInput neAbsicherungBU;
		private CurrencyInput neEinnahmeSumme2;
		private CurrencyInput neAusgabenSumme2;
		private UltraPanel panel1;
		private CurrencyInput neAusgabenSumme1;
		private CurrencyInput neAusgabenSonstiges;
		private CurrencyInput neAusgabenLeasing;
		private CurrencyInput neAusgabenKaptial;
		private CurrencyInput neAusgabenAltenteil;
		private CurrencyInput neAusgabenNeben;
		private CurrencyInput neAusgabenLeben;
		private UltraGroupBox groupBox3;
		private UltraGroupBox groupBox4;
		private UltraPanel panel5;
		private UltraPanel panel4;
		/// <summary>
		/// In the death-coverage group only neTodesabsicherungVorhanden is editable, and the other
		/// five fields are read-only results.
		/// </summary>
		private CurrencyInput neTodesabsicherungBenoetigt;
		private CurrencyInput neTodesabsicherungVorhanden;
		private CurrencyInput neVersicherungTod;
		private CurrencyInput neAbsicherungTod;
		private CurrencyInput neEinnahmenSummeohneBU;
		private CurrencyInput neAusgabenSumme3;
		private UltraLabel label26;
		private UltraLabel label25;
		private UltraLabel label24;
		private UltraLabel label23;
		private UltraLabel label22;
		private UltraLabel label18;
		protected Common_UI.ButtonControls.InfoButton btnInfoVerssummeTod;
		protected Common_UI.ButtonControls.InfoButton btnInfoAlterklasse;
		#endregion Attributes

		#region Constructor
		public Risikodaten() : base()
		{
			InitializeComponent();
			// Runs after InitializeComponent, so the child controls already exist when the handler
			// is registered on this control.
			this.registerKeyEventHandler( this );	 //wichtig!!!!!!!!

			setVisualStyle();

			// When the setting is on, the first income label is renamed and the info button is
			// shown. InitializeComponent creates that button hidden.
			if ( Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowRisikoAnalyse_Alterkasse() == true )
			{
				this.lblAltersklasse.Text = "Alterskasse/Berufsgenossenschaft";

				this.btnInfoAlterklasse.Visible = true;
			}

			// If no customer is set yet, fillGUI returns at once, and the fields and szenario stay
			// unset until DataUpdated runs.
			fillGUI();
		}
		#endregion Constructor

		#region Properties
		#endregion Properties

		#region Methods
		/// <summary>
		/// The view is reloaded first, so checkValidation sees the values just loaded from the
		/// model.
		/// </summary>
		public override void DataUpdated()
		{
			fillGUI();
			checkValidation();
		}

		/// <summary>
		/// Pulls every displayed value from the scenario's risk-analysis data, overwriting any
		/// input. This includes the computed totals and coverage figures, which the code here
		/// refreshes on screen only in this method.
		/// </summary>
		public void fillGUI()
		{
			// With no customer there is nothing to show, so the controls keep their current
			// values.
			if ( this.Kunde == null )
			{
				return;
			}

			// A direct cast: a scenario of another type throws InvalidCastException.
			this.szenario = ( RisikoAnalyseSzenario )this.Kunde.getSzenario();

			this.neEinnahmeAlterkasse.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenAlterkasse();
			this.neEinnahmeBFA.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenBFA();
			this.neEinnahmeGebaeude.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenGebaeude();
			this.neEinnahmeFlaeche.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenFlaeche();

			this.neEinnahmeZinsenUmlauf.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenZinsenUmlauf();
			this.neEinnahmeZinsenPrivat.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenZinsenPrivat();

			this.neEinnahmePBU.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenPBU();
			this.neEinnahmePA.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenPA();
			this.neEinnahmeSonstiges.Value = this.szenario.getRisikoAnalyseDaten().getEinnahmenSontiges();

			this.neAusgabenLeben.Value = this.szenario.getRisikoAnalyseDaten().getAusgabenLeben();
			this.neAusgabenNeben.Value = this.szenario.getRisikoAnalyseDaten().getAusgabenNeben();
			this.neAusgabenAltenteil.Value = this.szenario.getRisikoAnalyseDaten().getAusgabenAltenteil();
			this.neAusgabenKaptial.Value = this.szenario.getRisikoAnalyseDaten().getAusgabenKapital();
			this.neAusgabenLeasing.Value = this.szenario.getRisikoAnalyseDaten().getAusgabenLeasing();
			this.neAusgabenSonstiges.Value = this.szenario.getRisikoAnalyseDaten().getAusgabenSontiges();

			// The same totals are shown in several groups: income twice and expenses three times.
			// All the copies come from a single getter, so they always agree after a reload.
			this.neEinnahmeSumme1.Value = this.szenario.getRisikoAnalyseDaten().getSummeEinnahmen();
			this.neEinnahmeSumme2.Value = this.szenario.getRisikoAnalyseDaten().getSummeEinnahmen();
			this.neAusgabenSumme1.Value = this.szenario.getRisikoAnalyseDaten().getSummeAusgaben();
			this.neAusgabenSumme2.Value = this.szenario.getRisikoAnalyseDaten().getSummeAusgaben();
			this.neAusgabenSumme3.Value = this.szenario.getRisikoAnalyseDaten().getSummeAusgaben();
			this.neAbsicherungBU.Value = this.szenario.getRisikoAnalyseDaten().getAbsicherungBU();

			// The death-coverage group uses the income total without the private BU income, as its
			// label says.
			this.neEinnahmenSummeohneBU.Value = this.szenario.getRisikoAnalyseDaten().getSummeEinnahmenOhnePBU();
			this.neAbsicherungTod.Value = this.szenario.getRisikoAnalyseDaten().getAbsicherungTod();
			this.neVersicherungTod.Value = this.szenario.getRisikoAnalyseDaten().getVersicherungTod();
			this.neTodesabsicherungVorhanden.Value = this.szenario.getRisikoAnalyseDaten().getVersicherungTodVorhanden();
			this.neTodesabsicherungBenoetigt.Value = this.szenario.getRisikoAnalyseDaten().getBenoetigteAbsicherungTod();
		}
		#endregion Methods

		#region Events
		/// <summary>
		/// Wired to Validated in InitializeComponent, not ValueChanged, so the model is updated
		/// only when focus leaves a field that passed validation. The read-only totals on screen do
		/// not change until fillGUI runs again.
		/// </summary>
		private void neEinnahmeAlterkasse_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenAlterkasse( this.neEinnahmeAlterkasse.Value );
		}

		private void neEinnahmeBFA_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenBFA( this.neEinnahmeBFA.Value );
		}

		private void neEinnahmeGebaeude_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenGebaeude( this.neEinnahmeGebaeude.Value );
		}

		private void neEinnahmeFlaeche_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenFlaeche( this.neEinnahmeFlaeche.Value );
		}

		private void neEinnahmeZinsenUmlauf_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenZinsenUmlauf( this.neEinnahmeZinsenUmlauf.Value );
		}

		private void neEinnahmeZinsenPrivat_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenZinsenPrivat( this.neEinnahmeZinsenPrivat.Value );
		}

		private void neEinnahmePBU_ValueChanged( object sender,EventArgs e)
		{
			// This value counts toward the income total shown in the BU group but not toward the
			// income without PBU used in the death group.
			this.szenario.getRisikoAnalyseDaten().setEinnahmenPBU( this.neEinnahmePBU.Value );
		}

		private void neEinnahmePA_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenPA( this.neEinnahmePA.Value );
		}

		private void neEinnahmeSonstiges_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setEinnahmenSontiges( this.neEinnahmeSonstiges.Value );
		}

		private void neAusgabenLeben_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setAusgabenLeben( this.neAusgabenLeben.Value );
		}

		private void neAusgabenNeben_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setAusgabenNeben( this.neAusgabenNeben.Value );
		}

		private void neAusgabenAltenteil_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setAusgabenAltenteil( this.neAusgabenAltenteil.Value );
		}

		private void neAusgabenKaptial_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setAusgabenKapital( this.neAusgabenKaptial.Value );
		}

		private void neAusgabenLeasing_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setAusgabenLeasing( this.neAusgabenLeasing.Value );
		}

		private void neAusgabenSonstiges_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setAusgabenSontiges( this.neAusgabenSonstiges.Value );
		}

		/// <summary>
		/// The only user-entered value in the death-coverage group. It is written back like the
		/// income and expense fields.
		/// </summary>
		private void neTodesabsicherungVorhanden_ValueChanged( object sender,EventArgs e)
		{
			this.szenario.getRisikoAnalyseDaten().setVersicherungTodVorhanden( this.neTodesabsicherungVorhanden.Value );
		}

		/// <summary>
		/// Passes a lookup key and two title strings to the base class's info box, and opens it for
		/// the recommended death insurance sum.
		/// </summary>
		private void btnInfoVerssummeTod_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoTodesfallabsicherungRisikoanalyse", "Todesfallabsicherung", "Todesfallabsicherung");
		}

		/// <summary>
		/// This button can be clicked only when the configuration flag checked in the constructor
		/// made it visible.
		/// </summary>
		private void btnInfoAlterklasse_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoRisikodatenAlterskasseBG", "Risikodaten Alterskasse/Berufsgenossenschaft", "Risikodaten Alterskasse/Berufsgenossenschaft");
		}
		#endregion Events

		#region dispose, InitializeComponent
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components holds designer-registered resources and is disposed only on an explicit
			// Dispose, not when called from a finalizer.
			if( disposing && (components != null) )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Code generated by Windows Form Designer
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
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
			Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
			this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnInfoAlterklasse = new Common_UI.ButtonControls.InfoButton();
			this.panel2 = new Infragistics.Win.Misc.UltraPanel();
			this.neEinnahmeSumme1 = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeSonstiges = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmePA = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmePBU = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeZinsenPrivat = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeZinsenUmlauf = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeFlaeche = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeGebaeude = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeBFA = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeAlterkasse = new Common_UI.Components.Input.CurrencyInput();
			this.label10 = new Infragistics.Win.Misc.UltraLabel();
			this.label9 = new Infragistics.Win.Misc.UltraLabel();
			this.label8 = new Infragistics.Win.Misc.UltraLabel();
			this.label7 = new Infragistics.Win.Misc.UltraLabel();
			this.label6 = new Infragistics.Win.Misc.UltraLabel();
			this.label5 = new Infragistics.Win.Misc.UltraLabel();
			this.label4 = new Infragistics.Win.Misc.UltraLabel();
			this.label3 = new Infragistics.Win.Misc.UltraLabel();
			this.label2 = new Infragistics.Win.Misc.UltraLabel();
			this.lblAltersklasse = new Infragistics.Win.Misc.UltraLabel();
			this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
			this.panel3 = new Infragistics.Win.Misc.UltraPanel();
			this.neAbsicherungBU = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmeSumme2 = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenSumme2 = new Common_UI.Components.Input.CurrencyInput();
			this.label21 = new Infragistics.Win.Misc.UltraLabel();
			this.label20 = new Infragistics.Win.Misc.UltraLabel();
			this.label19 = new Infragistics.Win.Misc.UltraLabel();
			this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
			this.panel1 = new Infragistics.Win.Misc.UltraPanel();
			this.neAusgabenSumme1 = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenSonstiges = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenLeasing = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenKaptial = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenAltenteil = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenNeben = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenLeben = new Common_UI.Components.Input.CurrencyInput();
			this.label17 = new Infragistics.Win.Misc.UltraLabel();
			this.label16 = new Infragistics.Win.Misc.UltraLabel();
			this.label15 = new Infragistics.Win.Misc.UltraLabel();
			this.label14 = new Infragistics.Win.Misc.UltraLabel();
			this.label13 = new Infragistics.Win.Misc.UltraLabel();
			this.label12 = new Infragistics.Win.Misc.UltraLabel();
			this.label11 = new Infragistics.Win.Misc.UltraLabel();
			this.groupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnInfoVerssummeTod = new Common_UI.ButtonControls.InfoButton();
			this.label26 = new Infragistics.Win.Misc.UltraLabel();
			this.label25 = new Infragistics.Win.Misc.UltraLabel();
			this.label24 = new Infragistics.Win.Misc.UltraLabel();
			this.label23 = new Infragistics.Win.Misc.UltraLabel();
			this.label22 = new Infragistics.Win.Misc.UltraLabel();
			this.label18 = new Infragistics.Win.Misc.UltraLabel();
			this.panel5 = new Infragistics.Win.Misc.UltraPanel();
			this.panel4 = new Infragistics.Win.Misc.UltraPanel();
			this.neTodesabsicherungBenoetigt = new Common_UI.Components.Input.CurrencyInput();
			this.neTodesabsicherungVorhanden = new Common_UI.Components.Input.CurrencyInput();
			this.neVersicherungTod = new Common_UI.Components.Input.CurrencyInput();
			this.neAbsicherungTod = new Common_UI.Components.Input.CurrencyInput();
			this.neEinnahmenSummeohneBU = new Common_UI.Components.Input.CurrencyInput();
			this.neAusgabenSumme3 = new Common_UI.Components.Input.CurrencyInput();
			this.groupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeSumme1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeSonstiges)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmePA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmePBU)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeZinsenPrivat)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeZinsenUmlauf)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeFlaeche)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeGebaeude)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeBFA)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeAlterkasse)).BeginInit();
			this.groupBox2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neAbsicherungBU)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeSumme2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSumme2)).BeginInit();
			this.groupBox3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSumme1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSonstiges)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenLeasing)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenKaptial)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenAltenteil)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenNeben)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenLeben)).BeginInit();
			this.groupBox4.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.neTodesabsicherungBenoetigt)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neTodesabsicherungVorhanden)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neVersicherungTod)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbsicherungTod)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmenSummeohneBU)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSumme3)).BeginInit();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Controls.Add(this.btnInfoAlterklasse);
			this.groupBox1.Controls.Add(this.panel2);
			this.groupBox1.Controls.Add(this.neEinnahmeSumme1);
			this.groupBox1.Controls.Add(this.neEinnahmeSonstiges);
			this.groupBox1.Controls.Add(this.neEinnahmePA);
			this.groupBox1.Controls.Add(this.neEinnahmePBU);
			this.groupBox1.Controls.Add(this.neEinnahmeZinsenPrivat);
			this.groupBox1.Controls.Add(this.neEinnahmeZinsenUmlauf);
			this.groupBox1.Controls.Add(this.neEinnahmeFlaeche);
			this.groupBox1.Controls.Add(this.neEinnahmeGebaeude);
			this.groupBox1.Controls.Add(this.neEinnahmeBFA);
			this.groupBox1.Controls.Add(this.neEinnahmeAlterkasse);
			this.groupBox1.Controls.Add(this.label10);
			this.groupBox1.Controls.Add(this.label9);
			this.groupBox1.Controls.Add(this.label8);
			this.groupBox1.Controls.Add(this.label7);
			this.groupBox1.Controls.Add(this.label6);
			this.groupBox1.Controls.Add(this.label5);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.label3);
			this.groupBox1.Controls.Add(this.label2);
			this.groupBox1.Controls.Add(this.lblAltersklasse);
			this.groupBox1.Location = new System.Drawing.Point(20, 12);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(376, 323);
			this.groupBox1.TabIndex = 36;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Einnahmen p.M.";
			// 
			// btnInfoAlterklasse
			// 
			this.btnInfoAlterklasse.BackColor = System.Drawing.Color.Transparent;
			this.btnInfoAlterklasse.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
			this.btnInfoAlterklasse.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
			this.btnInfoAlterklasse.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
			this.btnInfoAlterklasse.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnInfoAlterklasse.ForeColor = System.Drawing.SystemColors.Control;
			this.btnInfoAlterklasse.Location = new System.Drawing.Point(244, 18);
			this.btnInfoAlterklasse.Name = "btnInfoAlterklasse";
			this.btnInfoAlterklasse.Size = new System.Drawing.Size(22, 22);
			this.btnInfoAlterklasse.TabIndex = 27;
			this.btnInfoAlterklasse.TabStop = false;
			this.btnInfoAlterklasse.Tag = "infoButton";
			this.btnInfoAlterklasse.Visible = false;
			this.btnInfoAlterklasse.Click += new System.EventHandler(this.btnInfoAlterklasse_Click);
			// 
			// panel2
			// 
			this.panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel2.Location = new System.Drawing.Point(10, 278);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(359, 1);
			this.panel2.TabIndex = 20;
			// 
			// neEinnahmeSumme1
			// 
			appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeSumme1.Appearance = appearance3;
			this.neEinnahmeSumme1.AutoSize = false;
			this.neEinnahmeSumme1.Location = new System.Drawing.Point(269, 290);
			this.neEinnahmeSumme1.Name = "neEinnahmeSumme1";
			this.neEinnahmeSumme1.PromptChar = ' ';
			this.neEinnahmeSumme1.ReadOnly = true;
			this.neEinnahmeSumme1.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeSumme1.TabIndex = 19;
			this.neEinnahmeSumme1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeSumme1.TabStop = false;
			// 
			// neEinnahmeSonstiges
			// 
			appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeSonstiges.Appearance = appearance4;
			this.neEinnahmeSonstiges.AutoSize = false;
			this.neEinnahmeSonstiges.Location = new System.Drawing.Point(269, 244);
			this.neEinnahmeSonstiges.Name = "neEinnahmeSonstiges";
			this.neEinnahmeSonstiges.PromptChar = ' ';
			this.neEinnahmeSonstiges.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeSonstiges.TabIndex = 18;
			this.neEinnahmeSonstiges.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeSonstiges.Validated += new System.EventHandler(this.neEinnahmeSonstiges_ValueChanged);
			// 
			// neEinnahmePA
			// 
			appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmePA.Appearance = appearance5;
			this.neEinnahmePA.AutoSize = false;
			this.neEinnahmePA.Location = new System.Drawing.Point(269, 216);
			this.neEinnahmePA.Name = "neEinnahmePA";
			this.neEinnahmePA.PromptChar = ' ';
			this.neEinnahmePA.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmePA.TabIndex = 17;
			this.neEinnahmePA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmePA.Validated += new System.EventHandler(this.neEinnahmePA_ValueChanged);
			// 
			// neEinnahmePBU
			// 
			appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmePBU.Appearance = appearance6;
			this.neEinnahmePBU.AutoSize = false;
			this.neEinnahmePBU.Location = new System.Drawing.Point(269, 188);
			this.neEinnahmePBU.Name = "neEinnahmePBU";
			this.neEinnahmePBU.PromptChar = ' ';
			this.neEinnahmePBU.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmePBU.TabIndex = 16;
			this.neEinnahmePBU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmePBU.Validated += new System.EventHandler(this.neEinnahmePBU_ValueChanged);
			// 
			// neEinnahmeZinsenPrivat
			// 
			appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeZinsenPrivat.Appearance = appearance7;
			this.neEinnahmeZinsenPrivat.AutoSize = false;
			this.neEinnahmeZinsenPrivat.Location = new System.Drawing.Point(269, 160);
			this.neEinnahmeZinsenPrivat.Name = "neEinnahmeZinsenPrivat";
			this.neEinnahmeZinsenPrivat.PromptChar = ' ';
			this.neEinnahmeZinsenPrivat.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeZinsenPrivat.TabIndex = 15;
			this.neEinnahmeZinsenPrivat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeZinsenPrivat.Validated += new System.EventHandler(this.neEinnahmeZinsenPrivat_ValueChanged);
			// 
			// neEinnahmeZinsenUmlauf
			// 
			appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeZinsenUmlauf.Appearance = appearance8;
			this.neEinnahmeZinsenUmlauf.AutoSize = false;
			this.neEinnahmeZinsenUmlauf.Location = new System.Drawing.Point(269, 132);
			this.neEinnahmeZinsenUmlauf.Name = "neEinnahmeZinsenUmlauf";
			this.neEinnahmeZinsenUmlauf.PromptChar = ' ';
			this.neEinnahmeZinsenUmlauf.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeZinsenUmlauf.TabIndex = 14;
			this.neEinnahmeZinsenUmlauf.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeZinsenUmlauf.Validated += new System.EventHandler(this.neEinnahmeZinsenUmlauf_ValueChanged);
			// 
			// neEinnahmeFlaeche
			// 
			appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeFlaeche.Appearance = appearance9;
			this.neEinnahmeFlaeche.AutoSize = false;
			this.neEinnahmeFlaeche.Location = new System.Drawing.Point(269, 104);
			this.neEinnahmeFlaeche.Name = "neEinnahmeFlaeche";
			this.neEinnahmeFlaeche.PromptChar = ' ';
			this.neEinnahmeFlaeche.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeFlaeche.TabIndex = 13;
			this.neEinnahmeFlaeche.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeFlaeche.Validated += new System.EventHandler(this.neEinnahmeFlaeche_ValueChanged);
			// 
			// neEinnahmeGebaeude
			// 
			appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeGebaeude.Appearance = appearance10;
			this.neEinnahmeGebaeude.AutoSize = false;
			this.neEinnahmeGebaeude.Location = new System.Drawing.Point(269, 76);
			this.neEinnahmeGebaeude.Name = "neEinnahmeGebaeude";
			this.neEinnahmeGebaeude.PromptChar = ' ';
			this.neEinnahmeGebaeude.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeGebaeude.TabIndex = 12;
			this.neEinnahmeGebaeude.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeGebaeude.Validated += new System.EventHandler(this.neEinnahmeGebaeude_ValueChanged);
			// 
			// neEinnahmeBFA
			// 
			appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeBFA.Appearance = appearance11;
			this.neEinnahmeBFA.AutoSize = false;
			this.neEinnahmeBFA.Location = new System.Drawing.Point(269, 48);
			this.neEinnahmeBFA.Name = "neEinnahmeBFA";
			this.neEinnahmeBFA.PromptChar = ' ';
			this.neEinnahmeBFA.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeBFA.TabIndex = 11;
			this.neEinnahmeBFA.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeBFA.Validated += new System.EventHandler(this.neEinnahmeBFA_ValueChanged);
			// 
			// neEinnahmeAlterkasse
			// 
			appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeAlterkasse.Appearance = appearance12;
			this.neEinnahmeAlterkasse.AutoSize = false;
			this.neEinnahmeAlterkasse.Location = new System.Drawing.Point(269, 20);
			this.neEinnahmeAlterkasse.Name = "neEinnahmeAlterkasse";
			this.neEinnahmeAlterkasse.PromptChar = ' ';
			this.neEinnahmeAlterkasse.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeAlterkasse.TabIndex = 10;
			this.neEinnahmeAlterkasse.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeAlterkasse.Validated += new System.EventHandler(this.neEinnahmeAlterkasse_ValueChanged);
			// 
			// label10
			// 
			this.label10.Location = new System.Drawing.Point(10, 290);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(252, 22);
			this.label10.TabIndex = 9;
			this.label10.Text = "Summe Einnahmen";
			// 
			// label9
			// 
			this.label9.Location = new System.Drawing.Point(10, 244);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(252, 22);
			this.label9.TabIndex = 8;
			this.label9.Text = "sonstige Einnahmen";
			// 
			// label8
			// 
			this.label8.Location = new System.Drawing.Point(10, 216);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(252, 22);
			this.label8.TabIndex = 7;
			this.label8.Text = "Einkommen Partner";
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(10, 188);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(252, 22);
			this.label7.TabIndex = 6;
			this.label7.Text = "private Berufsunfähigkeitsversicherung";
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(10, 160);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(252, 22);
			this.label6.TabIndex = 5;
			this.label6.Text = "Zinserträge Privatgeldanlage";
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(10, 132);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(252, 22);
			this.label5.TabIndex = 4;
			this.label5.Text = "Zinsen aus Verkauf UV nach Steuer";
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(10, 104);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(252, 22);
			this.label4.TabIndex = 3;
			this.label4.Text = "Mieteinnahmen Fläche";
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(10, 76);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(252, 22);
			this.label3.TabIndex = 2;
			this.label3.Text = "Mieteinnahmen Gebäude";
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(10, 48);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(252, 22);
			this.label2.TabIndex = 1;
			this.label2.Text = "BfA / LVA";
			// 
			// lblAltersklasse
			// 
			this.lblAltersklasse.Location = new System.Drawing.Point(10, 20);
			this.lblAltersklasse.Name = "lblAltersklasse";
			this.lblAltersklasse.Size = new System.Drawing.Size(228, 22);
			this.lblAltersklasse.TabIndex = 0;
			this.lblAltersklasse.Text = "Alterskasse";
			// 
			// groupBox2
			// 
			this.groupBox2.Controls.Add(this.panel3);
			this.groupBox2.Controls.Add(this.neAbsicherungBU);
			this.groupBox2.Controls.Add(this.neEinnahmeSumme2);
			this.groupBox2.Controls.Add(this.neAusgabenSumme2);
			this.groupBox2.Controls.Add(this.label21);
			this.groupBox2.Controls.Add(this.label20);
			this.groupBox2.Controls.Add(this.label19);
			this.groupBox2.Location = new System.Drawing.Point(20, 341);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(376, 228);
			this.groupBox2.TabIndex = 37;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Berechnung der empfohlenen Absicherung bei BU";
			// 
			// panel3
			// 
			this.panel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel3.Location = new System.Drawing.Point(10, 82);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(359, 1);
			this.panel3.TabIndex = 23;
			// 
			// neAbsicherungBU
			// 
			appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAbsicherungBU.Appearance = appearance13;
			this.neAbsicherungBU.AutoSize = false;
			this.neAbsicherungBU.Location = new System.Drawing.Point(269, 94);
			this.neAbsicherungBU.Name = "neAbsicherungBU";
			this.neAbsicherungBU.PromptChar = ' ';
			this.neAbsicherungBU.ReadOnly = true;
			this.neAbsicherungBU.Size = new System.Drawing.Size(100, 22);
			this.neAbsicherungBU.TabIndex = 22;
			this.neAbsicherungBU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAbsicherungBU.TabStop = false;
			// 
			// neEinnahmeSumme2
			// 
			appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmeSumme2.Appearance = appearance14;
			this.neEinnahmeSumme2.AutoSize = false;
			this.neEinnahmeSumme2.Location = new System.Drawing.Point(269, 48);
			this.neEinnahmeSumme2.Name = "neEinnahmeSumme2";
			this.neEinnahmeSumme2.PromptChar = ' ';
			this.neEinnahmeSumme2.ReadOnly = true;
			this.neEinnahmeSumme2.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmeSumme2.TabIndex = 21;
			this.neEinnahmeSumme2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmeSumme2.TabStop = false;
			// 
			// neAusgabenSumme2
			// 
			appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenSumme2.Appearance = appearance15;
			this.neAusgabenSumme2.AutoSize = false;
			this.neAusgabenSumme2.Location = new System.Drawing.Point(269, 20);
			this.neAusgabenSumme2.Name = "neAusgabenSumme2";
			this.neAusgabenSumme2.PromptChar = ' ';
			this.neAusgabenSumme2.ReadOnly = true;
			this.neAusgabenSumme2.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenSumme2.TabIndex = 20;
			this.neAusgabenSumme2.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenSumme2.TabStop = false;
			// 
			// label21
			// 
			this.label21.Location = new System.Drawing.Point(10, 94);
			this.label21.Name = "label21";
			this.label21.Size = new System.Drawing.Size(252, 22);
			this.label21.TabIndex = 10;
			this.label21.Text = "empfohlene Absicherung bei BU";
			// 
			// label20
			// 
			this.label20.Location = new System.Drawing.Point(10, 48);
			this.label20.Name = "label20";
			this.label20.Size = new System.Drawing.Size(252, 22);
			this.label20.TabIndex = 9;
			this.label20.Text = "abzgl. Summe Einnahmen";
			// 
			// label19
			// 
			this.label19.Location = new System.Drawing.Point(10, 20);
			this.label19.Name = "label19";
			this.label19.Size = new System.Drawing.Size(252, 22);
			this.label19.TabIndex = 8;
			this.label19.Text = "Summe Ausgaben";
			// 
			// groupBox3
			// 
			this.groupBox3.Controls.Add(this.panel1);
			this.groupBox3.Controls.Add(this.neAusgabenSumme1);
			this.groupBox3.Controls.Add(this.neAusgabenSonstiges);
			this.groupBox3.Controls.Add(this.neAusgabenLeasing);
			this.groupBox3.Controls.Add(this.neAusgabenKaptial);
			this.groupBox3.Controls.Add(this.neAusgabenAltenteil);
			this.groupBox3.Controls.Add(this.neAusgabenNeben);
			this.groupBox3.Controls.Add(this.neAusgabenLeben);
			this.groupBox3.Controls.Add(this.label17);
			this.groupBox3.Controls.Add(this.label16);
			this.groupBox3.Controls.Add(this.label15);
			this.groupBox3.Controls.Add(this.label14);
			this.groupBox3.Controls.Add(this.label13);
			this.groupBox3.Controls.Add(this.label12);
			this.groupBox3.Controls.Add(this.label11);
			this.groupBox3.Location = new System.Drawing.Point(400, 12);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(381, 323);
			this.groupBox3.TabIndex = 38;
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = "Ausgaben p.M.";
			// 
			// panel1
			// 
			this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel1.Location = new System.Drawing.Point(10, 278);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(364, 1);
			this.panel1.TabIndex = 18;
			// 
			// neAusgabenSumme1
			// 
			appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenSumme1.Appearance = appearance16;
			this.neAusgabenSumme1.AutoSize = false;
			this.neAusgabenSumme1.Location = new System.Drawing.Point(274, 290);
			this.neAusgabenSumme1.Name = "neAusgabenSumme1";
			this.neAusgabenSumme1.PromptChar = ' ';
			this.neAusgabenSumme1.ReadOnly = true;
			this.neAusgabenSumme1.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenSumme1.TabIndex = 17;
			this.neAusgabenSumme1.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenSumme1.TabStop = false;
			// 
			// neAusgabenSonstiges
			// 
			appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenSonstiges.Appearance = appearance17;
			this.neAusgabenSonstiges.AutoSize = false;
			this.neAusgabenSonstiges.Location = new System.Drawing.Point(274, 160);
			this.neAusgabenSonstiges.Name = "neAusgabenSonstiges";
			this.neAusgabenSonstiges.PromptChar = ' ';
			this.neAusgabenSonstiges.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenSonstiges.TabIndex = 16;
			this.neAusgabenSonstiges.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenSonstiges.Validated += new System.EventHandler(this.neAusgabenSonstiges_ValueChanged);
			// 
			// neAusgabenLeasing
			// 
			appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenLeasing.Appearance = appearance18;
			this.neAusgabenLeasing.AutoSize = false;
			this.neAusgabenLeasing.Location = new System.Drawing.Point(274, 132);
			this.neAusgabenLeasing.Name = "neAusgabenLeasing";
			this.neAusgabenLeasing.PromptChar = ' ';
			this.neAusgabenLeasing.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenLeasing.TabIndex = 15;
			this.neAusgabenLeasing.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenLeasing.Validated += new System.EventHandler(this.neAusgabenLeasing_ValueChanged);
			// 
			// neAusgabenKaptial
			// 
			appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenKaptial.Appearance = appearance19;
			this.neAusgabenKaptial.AutoSize = false;
			this.neAusgabenKaptial.Location = new System.Drawing.Point(274, 104);
			this.neAusgabenKaptial.Name = "neAusgabenKaptial";
			this.neAusgabenKaptial.PromptChar = ' ';
			this.neAusgabenKaptial.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenKaptial.TabIndex = 14;
			this.neAusgabenKaptial.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenKaptial.Validated += new System.EventHandler(this.neAusgabenKaptial_ValueChanged);
			// 
			// neAusgabenAltenteil
			// 
			appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenAltenteil.Appearance = appearance20;
			this.neAusgabenAltenteil.AutoSize = false;
			this.neAusgabenAltenteil.Location = new System.Drawing.Point(274, 76);
			this.neAusgabenAltenteil.Name = "neAusgabenAltenteil";
			this.neAusgabenAltenteil.PromptChar = ' ';
			this.neAusgabenAltenteil.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenAltenteil.TabIndex = 13;
			this.neAusgabenAltenteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenAltenteil.Validated += new System.EventHandler(this.neAusgabenAltenteil_ValueChanged);
			// 
			// neAusgabenNeben
			// 
			appearance21.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenNeben.Appearance = appearance21;
			this.neAusgabenNeben.AutoSize = false;
			this.neAusgabenNeben.Location = new System.Drawing.Point(274, 48);
			this.neAusgabenNeben.Name = "neAusgabenNeben";
			this.neAusgabenNeben.PromptChar = ' ';
			this.neAusgabenNeben.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenNeben.TabIndex = 12;
			this.neAusgabenNeben.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenNeben.Validated += new System.EventHandler(this.neAusgabenNeben_ValueChanged);
			// 
			// neAusgabenLeben
			// 
			appearance22.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenLeben.Appearance = appearance22;
			this.neAusgabenLeben.AutoSize = false;
			this.neAusgabenLeben.Location = new System.Drawing.Point(274, 20);
			this.neAusgabenLeben.Name = "neAusgabenLeben";
			this.neAusgabenLeben.PromptChar = ' ';
			this.neAusgabenLeben.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenLeben.TabIndex = 11;
			this.neAusgabenLeben.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenLeben.Validated += new System.EventHandler(this.neAusgabenLeben_ValueChanged);
			// 
			// label17
			// 
			this.label17.Location = new System.Drawing.Point(10, 290);
			this.label17.Name = "label17";
			this.label17.Size = new System.Drawing.Size(252, 22);
			this.label17.TabIndex = 7;
			this.label17.Text = "Summe Ausgaben";
			// 
			// label16
			// 
			this.label16.Location = new System.Drawing.Point(10, 160);
			this.label16.Name = "label16";
			this.label16.Size = new System.Drawing.Size(252, 22);
			this.label16.TabIndex = 6;
			this.label16.Text = "Sonstiges";
			// 
			// label15
			// 
			this.label15.Location = new System.Drawing.Point(10, 132);
			this.label15.Name = "label15";
			this.label15.Size = new System.Drawing.Size(252, 22);
			this.label15.TabIndex = 5;
			this.label15.Text = "Leasingraten";
			// 
			// label14
			// 
			this.label14.Location = new System.Drawing.Point(10, 104);
			this.label14.Name = "label14";
			this.label14.Size = new System.Drawing.Size(252, 22);
			this.label14.TabIndex = 4;
			this.label14.Text = "Kapitaldienst / Verbindlichkeiten";
			// 
			// label13
			// 
			this.label13.Location = new System.Drawing.Point(10, 76);
			this.label13.Name = "label13";
			this.label13.Size = new System.Drawing.Size(252, 22);
			this.label13.TabIndex = 3;
			this.label13.Text = "Altenteilleistungen";
			// 
			// label12
			// 
			this.label12.Location = new System.Drawing.Point(10, 48);
			this.label12.Name = "label12";
			this.label12.Size = new System.Drawing.Size(252, 22);
			this.label12.TabIndex = 2;
			this.label12.Text = "Nebenkosten";
			// 
			// label11
			// 
			this.label11.Location = new System.Drawing.Point(10, 20);
			this.label11.Name = "label11";
			this.label11.Size = new System.Drawing.Size(252, 22);
			this.label11.TabIndex = 1;
			this.label11.Text = "Lebenshaltungskosten";
			// 
			// groupBox4
			// 
			this.groupBox4.Controls.Add(this.btnInfoVerssummeTod);
			this.groupBox4.Controls.Add(this.panel5);
			this.groupBox4.Controls.Add(this.panel4);
			this.groupBox4.Controls.Add(this.neTodesabsicherungBenoetigt);
			this.groupBox4.Controls.Add(this.neTodesabsicherungVorhanden);
			this.groupBox4.Controls.Add(this.neVersicherungTod);
			this.groupBox4.Controls.Add(this.neAbsicherungTod);
			this.groupBox4.Controls.Add(this.neEinnahmenSummeohneBU);
			this.groupBox4.Controls.Add(this.neAusgabenSumme3);
			this.groupBox4.Controls.Add(this.label26);
			this.groupBox4.Controls.Add(this.label25);
			this.groupBox4.Controls.Add(this.label24);
			this.groupBox4.Controls.Add(this.label23);
			this.groupBox4.Controls.Add(this.label22);
			this.groupBox4.Controls.Add(this.label18);
			this.groupBox4.Location = new System.Drawing.Point(400, 341);
			this.groupBox4.Name = "groupBox4";
			this.groupBox4.Size = new System.Drawing.Size(381, 228);
			this.groupBox4.TabIndex = 39;
			this.groupBox4.TabStop = false;
			this.groupBox4.Text = "Berechnung der benötigten Todesfallabsicherung";
			// 
			// btnInfoVerssummeTod
			// 
			this.btnInfoVerssummeTod.BackColor = System.Drawing.Color.Transparent;
			this.btnInfoVerssummeTod.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
			this.btnInfoVerssummeTod.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
			this.btnInfoVerssummeTod.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
			this.btnInfoVerssummeTod.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnInfoVerssummeTod.ForeColor = System.Drawing.SystemColors.Control;
			this.btnInfoVerssummeTod.Location = new System.Drawing.Point(251, 122);
			this.btnInfoVerssummeTod.Name = "btnInfoVerssummeTod";
			this.btnInfoVerssummeTod.Size = new System.Drawing.Size(22, 22);
			this.btnInfoVerssummeTod.TabIndex = 26;
			this.btnInfoVerssummeTod.TabStop = false;
			this.btnInfoVerssummeTod.Tag = "infoButton";
			this.btnInfoVerssummeTod.Click += new System.EventHandler(this.btnInfoVerssummeTod_Click);
			// 
			// label26
			// 
			this.label26.Location = new System.Drawing.Point(10, 196);
			this.label26.Name = "label26";
			this.label26.Size = new System.Drawing.Size(252, 22);
			this.label26.TabIndex = 14;
			this.label26.Text = "benötigte Todesfallabsicherung";
			// 
			// label25
			// 
			this.label25.Location = new System.Drawing.Point(10, 150);
			this.label25.Name = "label25";
			this.label25.Size = new System.Drawing.Size(252, 22);
			this.label25.TabIndex = 13;
			this.label25.Text = "abzgl. bestehende Todesfallabsicherung LV";
			// 
			// label24
			// 
			this.label24.Location = new System.Drawing.Point(10, 122);
			this.label24.Name = "label24";
			this.label24.Size = new System.Drawing.Size(252, 22);
			this.label24.TabIndex = 12;
			this.label24.Text = "empfohlene Versicherungssumme bei Tod";
			// 
			// label23
			// 
			this.label23.Location = new System.Drawing.Point(10, 94);
			this.label23.Name = "label23";
			this.label23.Size = new System.Drawing.Size(252, 22);
			this.label23.TabIndex = 11;
			this.label23.Text = "empfohlene Absicherung bei Tod";
			// 
			// label22
			// 
			this.label22.Location = new System.Drawing.Point(10, 48);
			this.label22.Name = "label22";
			this.label22.Size = new System.Drawing.Size(252, 22);
			this.label22.TabIndex = 10;
			this.label22.Text = "abzgl. Summe Einnahmen (ohne private BU)";
			// 
			// label18
			// 
			this.label18.Location = new System.Drawing.Point(10, 20);
			this.label18.Name = "label18";
			this.label18.Size = new System.Drawing.Size(252, 22);
			this.label18.TabIndex = 8;
			this.label18.Text = "Summe Ausgaben";
			// 
			// panel5
			// 
			this.panel5.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel5.Location = new System.Drawing.Point(10, 184);
			this.panel5.Name = "panel5";
			this.panel5.Size = new System.Drawing.Size(364, 1);
			this.panel5.TabIndex = 25;
			// 
			// panel4
			// 
			this.panel4.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.panel4.Location = new System.Drawing.Point(10, 82);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(364, 1);
			this.panel4.TabIndex = 24;
			// 
			// neTodesabsicherungBenoetigt
			// 
			appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neTodesabsicherungBenoetigt.Appearance = appearance1;
			this.neTodesabsicherungBenoetigt.AutoSize = false;
			this.neTodesabsicherungBenoetigt.Location = new System.Drawing.Point(274, 196);
			this.neTodesabsicherungBenoetigt.Name = "neTodesabsicherungBenoetigt";
			this.neTodesabsicherungBenoetigt.PromptChar = ' ';
			this.neTodesabsicherungBenoetigt.ReadOnly = true;
			this.neTodesabsicherungBenoetigt.Size = new System.Drawing.Size(100, 22);
			this.neTodesabsicherungBenoetigt.TabIndex = 23;
			this.neTodesabsicherungBenoetigt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neTodesabsicherungBenoetigt.TabStop = false;
			// 
			// neTodesabsicherungVorhanden
			// 
			appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neTodesabsicherungVorhanden.Appearance = appearance2;
			this.neTodesabsicherungVorhanden.AutoSize = false;
			this.neTodesabsicherungVorhanden.Location = new System.Drawing.Point(274, 150);
			this.neTodesabsicherungVorhanden.Name = "neTodesabsicherungVorhanden";
			this.neTodesabsicherungVorhanden.PromptChar = ' ';
			this.neTodesabsicherungVorhanden.Size = new System.Drawing.Size(100, 22);
			this.neTodesabsicherungVorhanden.TabIndex = 22;
			this.neTodesabsicherungVorhanden.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neTodesabsicherungVorhanden.Validated += new System.EventHandler(this.neTodesabsicherungVorhanden_ValueChanged);
			// 
			// neVersicherungTod
			// 
			appearance23.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neVersicherungTod.Appearance = appearance23;
			this.neVersicherungTod.AutoSize = false;
			this.neVersicherungTod.Location = new System.Drawing.Point(274, 122);
			this.neVersicherungTod.Name = "neVersicherungTod";
			this.neVersicherungTod.PromptChar = ' ';
			this.neVersicherungTod.ReadOnly = true;
			this.neVersicherungTod.Size = new System.Drawing.Size(100, 22);
			this.neVersicherungTod.TabIndex = 21;
			this.neVersicherungTod.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neVersicherungTod.TabStop = false;
			// 
			// neAbsicherungTod
			// 
			appearance24.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAbsicherungTod.Appearance = appearance24;
			this.neAbsicherungTod.AutoSize = false;
			this.neAbsicherungTod.Location = new System.Drawing.Point(274, 94);
			this.neAbsicherungTod.Name = "neAbsicherungTod";
			this.neAbsicherungTod.PromptChar = ' ';
			this.neAbsicherungTod.ReadOnly = true;
			this.neAbsicherungTod.Size = new System.Drawing.Size(100, 22);
			this.neAbsicherungTod.TabIndex = 20;
			this.neAbsicherungTod.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAbsicherungTod.TabStop = false;
			// 
			// neEinnahmenSummeohneBU
			// 
			appearance25.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neEinnahmenSummeohneBU.Appearance = appearance25;
			this.neEinnahmenSummeohneBU.AutoSize = false;
			this.neEinnahmenSummeohneBU.Location = new System.Drawing.Point(274, 48);
			this.neEinnahmenSummeohneBU.Name = "neEinnahmenSummeohneBU";
			this.neEinnahmenSummeohneBU.PromptChar = ' ';
			this.neEinnahmenSummeohneBU.ReadOnly = true;
			this.neEinnahmenSummeohneBU.Size = new System.Drawing.Size(100, 22);
			this.neEinnahmenSummeohneBU.TabIndex = 19;
			this.neEinnahmenSummeohneBU.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neEinnahmenSummeohneBU.TabStop = false;
			// 
			// neAusgabenSumme3
			// 
			appearance26.TextTrimming = Infragistics.Win.TextTrimming.None;
			this.neAusgabenSumme3.Appearance = appearance26;
			this.neAusgabenSumme3.AutoSize = false;
			this.neAusgabenSumme3.Location = new System.Drawing.Point(274, 20);
			this.neAusgabenSumme3.Name = "neAusgabenSumme3";
			this.neAusgabenSumme3.PromptChar = ' ';
			this.neAusgabenSumme3.ReadOnly = true;
			this.neAusgabenSumme3.Size = new System.Drawing.Size(100, 22);
			this.neAusgabenSumme3.TabIndex = 18;
			this.neAusgabenSumme3.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
			this.neAusgabenSumme3.TabStop = false;
			// 
			// Risikodaten
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.Controls.Add(this.groupBox1);
			this.Controls.Add(this.groupBox3);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.groupBox4);
			this.Name = "Risikodaten";
			this.Size = new System.Drawing.Size(840, 639);
			this.groupBox1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeSumme1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeSonstiges)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmePA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmePBU)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeZinsenPrivat)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeZinsenUmlauf)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeFlaeche)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeGebaeude)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeBFA)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeAlterkasse)).EndInit();
			this.groupBox2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neAbsicherungBU)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmeSumme2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSumme2)).EndInit();
			this.groupBox3.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSumme1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSonstiges)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenLeasing)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenKaptial)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenAltenteil)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenNeben)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenLeben)).EndInit();
			this.groupBox4.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.neTodesabsicherungBenoetigt)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neTodesabsicherungVorhanden)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neVersicherungTod)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAbsicherungTod)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neEinnahmenSummeohneBU)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.neAusgabenSumme3)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion Code generated by Windows Form Designer
		#endregion dispose, InitializeComponent
	}
}
