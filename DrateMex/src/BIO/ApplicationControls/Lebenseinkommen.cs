/*
 * Shows the prospect's yearly income, retirement age, tax class and health-insurance status, works
 * out gross and net lifetime income up to retirement, and charts cumulative totals for it; it also
 * records the asset situation, partnership and earnings-situation answers for the scenario's risk
 * questions. DataUpdated takes the scenario from the client and calls fillGUI, which reads client
 * data into the controls while the updating flag is set. The input handlers write a changed value
 * back to the client or scenario and then usually call fillGUI again, so every derived field and
 * the chart are rebuilt from the model. The updating and firstStart flags are shared by all
 * handlers, and DataUpdated must run once before user edits, because it assigns szenario and does
 * the first fill.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using DrateMex.BIO.ApplicationFrames;
using DrateMex.BIO.ApplicationFrames.Lebenseinkommen;
using Common_Base.Application;
using Common_Core.Module;
using Common_UI.ApplicationFrames.Zusatzinformationen;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Charting;
using Common_Base.Charting.CylinderColumnChart3D;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_UI.ButtonControls;
using Common_Base.Enums;
using EvraRia.Collection;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Input;
using System.ComponentModel;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinEditors;
using Appearance = Infragistics.Win.Appearance;

namespace DrateMex.BIO.ApplicationControls
{
	/// <summary>
	/// A control to calculate the lost Lebenseinkommen.
	/// </summary>
	public class Lebenseinkommen : UIBasis
	{

		/// <summary>
		/// True while controls are filled from code; handlers return early so their programmatic
		/// changes are not written back to the model.
		/// </summary>
		private bool updating = false;
		/// <summary>
		/// Stays true until the first fillGUI call; until then the KV, asset, partnership and
		/// earnings handlers ignore changes.
		/// </summary>
		private bool firstStart = true;

		/// <summary>
		/// Scratch value for the current chart row; SetChartAnsparphase overwrites it on each loop
		/// pass.
		/// </summary>
		private decimal bruttogehalt;
		private decimal nettogehalt;
		/// <summary>
		/// Set once in SetVisibileEinstellungFirstStart; true makes the chart use a single income
		/// column instead of net and gross. For Rentner it keeps its initial false.
		/// </summary>
		private bool hausfrauSelbst = false;
		/// <summary>
		/// Income of the current year captured on the first fill; checkEinkommenNeu compares later
		/// incomes against it.
		/// </summary>
		private decimal einkommenOld;

		#region Attributes

		/// <summary>
		/// Assigned in DataUpdated; the handlers that use it rely on that having run.
		/// </summary>
		private BIOSzenario szenario;

		// The risk check covers the prospect alone.
		private VIPA VIPAIdentifier => VIPA.INTERESSENT;

		/// <summary>
		/// Owns the binding sources, flow layout managers and validator created in
		/// InitializeComponent, and is disposed with them in Dispose.
		/// </summary>
		private IContainer components;
		private UltraGroupBox gBEinkommensverlust;
		private UltraLabel lblBruttogehalt;
		private UltraLabel label4;
		private UltraLabel label3;
		public CurrencyInput neJahresbruttoeinkommen;
		private UltraComboEditor cbRentenbeginn;
		private UltraComboEditor cbLohnsteuer;
		private UltraLabel lblLohnsteuer;
		private DecimalInput neLohnSteuerFaktor;
		private CalcButton btnLohnsteuerDetail;
		private CalcButton btnDetailInfoEinkommen;
		private UltraPanel pnlLohnsteuerklasse;
		private UltraLabel lblRentner;
		private PercentageInput neGehaltssteigerung;
		private UltraPanel pnlSteigerung;
		private UltraPanel panel1;
		public CurrencyInput neBruttoLebenseinkommen;
		private UltraLabel lblBruttoGesamt;
		public CurrencyInput neNettogehalt;
        private UltraLabel label2;
		private UltraPanel pnlNettogehalt;
		public CurrencyInput neNettoLebenseinkommen;
		private UltraLabel label5;
        private BindingSource alleTaetigkeitenBindingSource;
		private UltraPanel pnlKrankenPflege;
		private UltraComboEditor cbGesetzlichKV;
		private UltraLabel label1;
		public CalcButton btnKPV;
		private UltraGroupBox gbLiquidesVermoegen;
		private UltraComboEditor cbVermoegenswerte;
		private UltraLabel label6;
		private UltraPanel pnlrdbEheaehnlichePartnerschaft;
		private RadioButton rdbEheaehnlichePartnerschaftNein;
		private RadioButton rdbEheaehnlichePartnerschaftJa;
		private UltraLabel label7;
		private UltraPanel pnlVerdienstsituation;
		private UltraComboEditor cbVerdienstsituation;
		private UltraLabel label8;
        protected InfoButton infoLebenseinkommenLiquideMittel;
		protected InfoButton infoLebenseinkommenVerdienstsituation;
		protected InfoButton infoLebenseinkommenEheähnlichePartnerschaft;
		private UltraPanel flowLayoutPanel1;
		private UltraPanel flowLayoutPanel2;
        private CylinderColumnChart3DLebenseinkommenVersion2 cylinderColumnChart3DLebenseinkommenVersion21;
		private BindingSource bindingLohnsteuer;
		private BindingSource bindingKPV;
		private BindingSource bindingVermoegenswerte;
		private BindingSource bindingVerdienst;
		protected InfoButton infoRentenbeginn;
		private UltraFlowLayoutManager ultraFlowLayoutManager1;
		private UltraFlowLayoutManager ultraFlowLayoutManager2;
		/// <summary>
		/// Checks the factor field on each value change against the range 0 to 1, shows a message
		/// box on failure and keeps the focus in the field.
		/// </summary>
		private UltraValidator uVLohnsteuerfaktor;
		#endregion Attributes

		/// <summary>
		/// Creates and initializes a new <see cref="Lebenseinkommen"/>.
		/// </summary>
		public Lebenseinkommen()
		{
			// InitializeComponent must come first, because Initialize fills the binding sources it
			// creates.
			InitializeComponent();
			registerKeyEventHandler(this);
			setVisualStyle();
			Initialize();
		}

		/// <summary>
		/// Adds one chart row. The values must follow the column order built in
		/// SetChartAnsparphase: a single income column for Hausfrau/Mann and Selbstständige,
		/// otherwise net first, then gross.
		/// </summary>
		private static void InitializeRow(DataTable dt, string jahre, decimal bruttogehalt, decimal nettogehalt, bool hausfrauselbst)
		{
			// One value per row here, matching the single "Einkommen" column.
			if (hausfrauselbst)
			{
               dt.Rows.Add(jahre, bruttogehalt);
			}
			else
			{
                dt.Rows.Add(jahre, nettogehalt, bruttogehalt);
			}

		}

		#region Initializing

		private void Initialize()
		{
            // Filling the binding sources can raise ValueChanged on the bound combos; the flag
            // makes those handlers return early.
            updating = true;
            // Both lists hold every available enum value with its display text; they are filled
            // once and not rebuilt by fillGUI.
            foreach (KeyValuePairJN<Enum, string> pair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(EnumVermoegenssituation)))
			{
                bindingVermoegenswerte.Add(pair);
			}

            foreach (KeyValuePairJN<Enum, string> pair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(EnumVerdienstsituation)))
			{
                bindingVerdienst.Add(pair);
			}

            updating = false;
		}
		#endregion Initializing
        
        ///<summary>
        /// Fills the GUI with data
        /// </summary>
		public override void DataUpdated()
		{
			// szenario must be assigned before fillGUI, which reads the Punkteverteilung from it.
			base.DataUpdated();
			szenario = (BIOSzenario)Kunde.getSzenario();
			fillGUI();
			checkValidation();
		}

		/// <summary>
		/// Runs only once, from the first fillGUI call. It fixes the labels and the visible panels
		/// for the client's Berufsgruppe and sets hausfrauSelbst, which decides the chart's column
		/// layout.
		/// </summary>
		private void SetVisibileEinstellungFirstStart()
		{
			// Shown by default and hidden again below for Hausfrau/Mann and Selbstständige.
			pnlSteigerung.Visible = true;
			Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();
			lblBruttogehalt.Text = ModulEinkommen.getTextArbeitseinkommen(berufsgruppe) + " p.a.";

            // Without salary tax the label drops the word "Brutto", because no net value is shown
            // for these groups.
            if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.HausfrauMann_ohne_Aussenerwerb || Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.Selbststaendig)
            {
                lblBruttoGesamt.Text = "Gesamtwert Ihres Einkommens bis Rentenbeginn";
            }
            else
            {
                lblBruttoGesamt.Text = "Gesamtwert Ihres Bruttoeinkommens bis Rentenbeginn";
            }
			
			// The Rentner case leaves hausfrauSelbst untouched and hides the income group box, so
			// the tax-class panel inside it is not seen either.
			switch (berufsgruppe)
			{

				case Berufsgruppe.HausfrauMann_ohne_Aussenerwerb:
				case Berufsgruppe.Selbststaendig:
					pnlSteigerung.Visible = false;
					hausfrauSelbst = true;
					pnlLohnsteuerklasse.Visible = false;
					return;

				// Retirees get no lifetime-income view: the whole income group box is hidden and
				// only the notice label stays.
				case Berufsgruppe.Rentner:
					lblRentner.Visible = true;
					gBEinkommensverlust.Visible = false;
					return;

				default:
					hausfrauSelbst = false;
					return;
			}
		}

		/// <summary>
		/// dauerAnsparphase is the number of years from the calculation year to the retirement
		/// year. The net panel is only filled for groups that pay salary tax.
		/// </summary>
		private void setBruttoNettogehalt(int dauerAnsparphase)
		{
			Berufsgruppe? berufsgruppe = Kunde.getInteressent().getBerufsgruppe();

			// The comparison must run before the field is overwritten. It resets the scenario's
			// default Absicherung when the current income differs from the value captured on the
			// first fill.
			checkEinkommenNeu(ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, VIPAIdentifier, false));
			// Same value as passed to the check just above, now shown in the income field.
			neJahresbruttoeinkommen.Value = ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, VIPAIdentifier, false);

			// Net values exist only for groups that pay salary tax; Rentner are excluded here as
			// well.
			if (berufsgruppe != Berufsgruppe.HausfrauMann_ohne_Aussenerwerb && berufsgruppe != Berufsgruppe.Selbststaendig && berufsgruppe != Berufsgruppe.Rentner)
			{
				pnlNettogehalt.Visible = true;
				// The salary-tax value is scaled by 12 before it is passed to the net
				// calculations. SetChartAnsparphase applies the same scaling, so the field and the
				// chart stay consistent.
				decimal lohnsteuer = ModulEinkommen.getNettoLohnNachLohnsteuer(Kunde, VIPAIdentifier, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
				neNettogehalt.Value = ModulEinkommen.getNettolohnAktuellesJahr(Kunde.getInteressent(), lohnsteuer);
				// The year range runs from the calculation year to calculation year plus
				// dauerAnsparphase, the same range used for the gross lifetime income in fillGUI.
				neNettoLebenseinkommen.Value = ModulEinkommen.getNettoLebensArbeitseinkommen(Kunde, VIPAIdentifier, lohnsteuer, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + dauerAnsparphase);
			}
			else
			{
				// The net fields are only hidden, not cleared, so they keep the values of an
				// earlier fill.
				pnlNettogehalt.Visible = false;
				return;
			}
		}

		/// <summary>
		/// einkommenOld is set only once, in the firstStart block of fillGUI.
		/// </summary>
		private void checkEinkommenNeu(decimal einkommenNeu)
		{
			BIOSzenario srcOh = (BIOSzenario)Kunde.getSzenario();
			if (einkommenOld != einkommenNeu)
			{
				// Any difference, up or down, triggers the reset. Since einkommenOld is not
				// updated later, every following fill with a changed income repeats it.
				srcOh.setDefaultAbsicherungZurueck(false, true);
			}
		}

		#region GUI refreshing stuff

		/// <summary>
		/// Fills the GUI.
		/// </summary>
		public void fillGUI()
		{
			// The first-start block runs before the updating guard. The KPV list and einkommenOld
			// are therefore set up even if fillGUI is re-entered.
			if (firstStart)
			{
				SetVisibileEinstellungFirstStart();

				// The KV list is built only once, because the client's Berufsgruppe is read only
				// on the first start.
				bindingKPV.Clear();
				// Students and Beamte can only choose "nicht gesetzlich versichert". Every other
				// group gets every Krankenversicherung value.
				if ((Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.Student) ||
				   (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.Beamter))
				{
                    // A single entry, so these groups cannot select any other status.
                    KeyValuePairJN<Enum, string> pair = new KeyValuePairJN<Enum, string>(
						Krankenversicherung.nicht_gesetzlich_versichert,
						EnumTextPairProvider.getEnumTextPair(Krankenversicherung.nicht_gesetzlich_versichert).getText());
                    bindingKPV.Add(pair);
				}
				else
				{
                    foreach (KeyValuePairJN<Enum, string> pair in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Krankenversicherung)))
					{
                        bindingKPV.Add(pair);
					}
				}

				// Captured before setBruttoNettogehalt first runs, so the comparison on the first
				// fill finds no difference and does not reset the Absicherung.
				einkommenOld = ModulEinkommen.getArbeitseinkommenAktuellesJahr(Kunde, VIPAIdentifier, false);
				firstStart = false;
			}

			// Setting control values below raises their ValueChanged handlers, which call fillGUI
			// again. This guard stops that recursion. updating must be reset at the end of the
			// method, or every later handler returns early.
			if (updating)
				return;
			updating = true;

			// Whole calendar years only. Example: retirement in 2050 and calculation date in 2024
			// give 26.
			int dauerAnsparphase = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPAIdentifier).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

			// The valid tax classes depend on marital status and on whether each partner pays
			// salary tax, so the list is rebuilt on every fill.
			bindingLohnsteuer.Clear();
			neLohnSteuerFaktor.ReadOnly = false;
			if (Kunde.isVerheiratet())
			{
                // The married variant takes both partners' tax liability into account.
                foreach (KeyValuePairJN<Enum, string> pair in EnumHelper.getValideLSTKlasse(true, Kunde.getInteressent().isLohnsteuerpflichtig(), Kunde.getEhegatte().isLohnsteuerpflichtig()))
				{
                    bindingLohnsteuer.Add(pair);
				}
			}
			else
			{
                // Unmarried: the partner argument is passed as not liable.
                foreach (KeyValuePairJN<Enum, string> pair in EnumHelper.getValideLSTKlasse(false, Kunde.getInteressent().isLohnsteuerpflichtig(), false))
				{
                    bindingLohnsteuer.Add(pair);
				}
			}

			// Set after the list is rebuilt, so the stored class can be matched against the new
			// entries.
			cbLohnsteuer.Value = Kunde.getInteressent().getLohnsteuerklasse();
			// ReadOnly was set to false just above, so the factor field always keeps its tab stop
			// here.
			neLohnSteuerFaktor.TabStop = !neLohnSteuerFaktor.ReadOnly;

			SetBeitragKrankenversicherung();
			setBruttoNettogehalt(dauerAnsparphase);

			// The factor is set even when its field is hidden below.
			neLohnSteuerFaktor.Value = Kunde.getFaktorF();
			// The factor field and its longer label are only shown for the IV/IV factor procedure.
			if (Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.IV_IV_mit_Faktorverfahren)
			{
				neLohnSteuerFaktor.Visible = true;
				lblLohnsteuer.Text = "Lohnsteuerklasse/-faktor";
			}
			else
			{
				neLohnSteuerFaktor.Visible = false;
				lblLohnsteuer.Text = "Lohnsteuerklasse";
			}

			// The first selectable retirement age is the later of the programme minimum and the
			// client's age next year, counted by calendar year only. Example: born 1980,
			// calculation year 2024 gives 45; with a minimum of 60 the list starts at 60.
			int ansparAlterStart = Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),
																			AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
			int ansparAlterEnde = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

			// Items are rebuilt before the value is assigned, so the stored retirement age must
			// lie within the programme's range to be selected.
			cbRentenbeginn.Items.Clear();
			// Inclusive range. Example: start 60 and end 67 give the eight items 60 to 67.
			for (int i = ansparAlterStart; i <= ansparAlterEnde; i++)
			{
				cbRentenbeginn.Items.Add(i);
			}
			cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPAIdentifier);
			neGehaltssteigerung.Value = Kunde.getInteressent().getEinnahmen().getBruttogehalt().getGehaltssteigerung();

			// Gross lifetime income over the same year range as the net value in
			// setBruttoNettogehalt.
			neBruttoLebenseinkommen.Value = ModulEinkommen.getLebensArbeitseinkommen(Kunde, VIPAIdentifier, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + dauerAnsparphase);
			
			// The chart table is rebuilt on every fill and then handed to the chart before it is
			// drawn.
			cylinderColumnChart3DLebenseinkommenVersion21.setData(SetChartAnsparphase());
			cylinderColumnChart3DLebenseinkommenVersion21.setChart();

			cbVermoegenswerte.Value = szenario.getPunkteverteilung().getRisikofragen().getVermoegenssituation();

			// The partnership question is only asked of unmarried clients. The earnings situation
			// applies to married clients and to those who answered "ja".
			if (!Kunde.isVerheiratet())
			{
				pnlrdbEheaehnlichePartnerschaft.Visible = true;

				rdbEheaehnlichePartnerschaftJa.Checked = szenario.getPunkteverteilung().getRisikofragen().isEheaehnlichePartnerschaft();
				// Set as the opposite of "ja", so exactly one of the two radio buttons is checked.
				rdbEheaehnlichePartnerschaftNein.Checked = !rdbEheaehnlichePartnerschaftJa.Checked;
			}
			else
			{
				pnlrdbEheaehnlichePartnerschaft.Visible = false;
			}

			// For married clients the panel is shown whatever the "ja" button holds.
			if (rdbEheaehnlichePartnerschaftJa.Checked == true || Kunde.isVerheiratet())
			{
				pnlVerdienstsituation.Visible = true;

				cbVerdienstsituation.Value = szenario.getPunkteverteilung().getRisikofragen().getVerdienstsituation();
			}
			else
			{
				pnlVerdienstsituation.Visible = false;
			}

			// Reached only after all controls are set; the early-return path above never changes
			// the flag.
			updating = false;
		}

		/// <summary>
		/// Creates the Chart
		/// </summary>
		/// <returns>Gibt die Chart-Datentabelle zurueck</returns>
        private DataTable SetChartAnsparphase()
        {
            DataTable dt = new DataTable("Einkommensverlust");

            // Row labels such as "für 10 Jahre " go into this first column.
            dt.Columns.Add("AnzahlJahre", typeof(string));

            // The column order here must match the value order in InitializeRow: net before gross.
            if (hausfrauSelbst != true)
            {
                dt.Columns.Add("Nettoeinkommen", typeof(decimal));
                dt.Columns.Add("Bruttoeinkommen", typeof(decimal));
            }
            else
            {
                dt.Columns.Add("Einkommen", typeof(decimal));
            }

            // The chart shows up to three cumulative intermediate totals, then the total up to
            // retirement. The step is 10 years for a saving phase over 30 years, otherwise 5.
            // Example: 25 years gives rows 5, 10, 15, 25. 40 years gives 10, 20, 30, 40. 12 years
            // gives 5, 10, 12. 5 years gives only 5, because an intermediate row needs the phase
            // to be strictly longer than its step.
            int dauerAnsparPhase = Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPAIdentifier).getYear() - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
            int ansparAlterStep;
            if (dauerAnsparPhase > 30)
            {
                ansparAlterStep = 10;
            }
            else
            {
                ansparAlterStep = 5;
            }
            int ansparAlter = ansparAlterStep;
			// Scaled by 12 exactly as in setBruttoNettogehalt, so chart and net field use the same
			// tax input.
			decimal lohnsteuer = ModulEinkommen.getNettoLohnNachLohnsteuer(Kunde, VIPAIdentifier, AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;

            // At most three intermediate rows (i 0 to 2) plus the final row.
            for (int i = 0; i < 4; i++)
            {
                // The final row is always written and ends the loop, so the table has between one
                // and four rows.
                if ((i < 3) && (dauerAnsparPhase > ansparAlter))
                {
                    // Cumulative totals from the calculation year up to ansparAlter years later,
                    // not the income of a single period.
                    bruttogehalt = ModulEinkommen.getLebensArbeitseinkommen(Kunde, VIPAIdentifier, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + ansparAlter);
                    nettogehalt = ModulEinkommen.getNettoLebensArbeitseinkommen(Kunde, VIPAIdentifier, lohnsteuer, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + ansparAlter);
                    if (ansparAlter != 1)
                    {
                        InitializeRow(dt, "für " + ansparAlter + " Jahre ", bruttogehalt, nettogehalt, hausfrauSelbst);
                    }
                    else
                    {
                        InitializeRow(dt, "für " + ansparAlter + " Jahr ", bruttogehalt, nettogehalt, hausfrauSelbst);
                    }
                    // Next intermediate total. Example with step 5: 5, 10, 15.
                    ansparAlter += ansparAlterStep;
                }
                else
                {
                    // Final row covers the whole phase up to the retirement year, whatever the
                    // step left over.
                    bruttogehalt = ModulEinkommen.getLebensArbeitseinkommen(Kunde, VIPAIdentifier, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + dauerAnsparPhase); 
                    nettogehalt = ModulEinkommen.getNettoLebensArbeitseinkommen(Kunde, VIPAIdentifier, lohnsteuer, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + dauerAnsparPhase);
                    // The singular "Jahr" is used only for a one-year saving phase.
                    InitializeRow(dt, "für " + dauerAnsparPhase + (dauerAnsparPhase != 1 ? " Jahre " : " Jahr "), bruttogehalt, nettogehalt, hausfrauSelbst);
                    break;
                }
            }
            return dt;
        }

		private void SetBeitragKrankenversicherung()
		{
			// The combo shows the client's stored status; its handler ignores this change because
			// updating is set.
			cbGesetzlichKV.Value = Kunde.getInteressent().getSozialversicherungsdaten().getStatusKrankenversicherung();
		}

		#endregion GUI refreshing stuff

		#region Eingabekomponenten

		private void btnRechner_Click(object sender, EventArgs e)
		{
			// Opened modally with this control as owner; the screen is not refilled afterwards.
			RegelSatzSteigerungKrankenversicherung abc = new RegelSatzSteigerungKrankenversicherung(VIPAIdentifier,Kunde);
			abc.ShowDialog(this);
		}

		private void btnDetailInfoEinkommen_Click(object sender, EventArgs e)
		{
			// fillGUI runs after the dialog closes, whatever its result.
			DetailInfoLoehne dil = new DetailInfoLoehne();
			dil.ShowDialog();
			fillGUI();
		}

		private void cbLohnsteuer_SelectedIndexChanged(object sender, EventArgs e)
		{
			// A null value, as while the list is rebuilt, is ignored rather than cast.
			if (updating || cbLohnsteuer.Value == null)
				return;

			// For a married couple where both partners pay salary tax, the spouse's class is kept
			// complementary: III/V pairs with V and vice versa, and the IV/IV factor procedure is
			// applied to both.
			Kunde.getInteressent().setLohnsteuerklasse((Lohnsteuerklasse)cbLohnsteuer.Value);
			// The spouse's class is only adjusted when married and both partners pay salary tax;
			// other classes leave it unchanged.
			if (Kunde.isVerheiratet())
			{
				if (Kunde.getInteressent().isLohnsteuerpflichtig() && Kunde.getEhegatte().isLohnsteuerpflichtig())
				{
					if (Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.III_V)
					{
						Kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.V);
					}

					if (Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.V)
					{
						Kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.III_V);
					}

					if (Kunde.getInteressent().getLohnsteuerklasse() == Lohnsteuerklasse.IV_IV_mit_Faktorverfahren)
					{
						Kunde.getEhegatte().setLohnsteuerklasse(Lohnsteuerklasse.IV_IV_mit_Faktorverfahren);
					}
				}
			}
			// The refill rebuilds the tax-class list and shows or hides the factor field for the
			// new class.
			fillGUI();
		}


        private void neJahresbruttoeinkommen_Validated(object sender, EventArgs e)
		{
			// The refill compares the new income with einkommenOld and may reset the scenario's
			// default Absicherung.
			ModulEinkommen.setEinkommen(Kunde.getInteressent(), neJahresbruttoeinkommen.Value, false);
			fillGUI();
		}

		private void neLohnSteuerFaktor_Validated(object sender, EventArgs e)
		{
			// The validator limits the entered factor to the range 0 to 1.
			Kunde.setFaktorF((decimal)neLohnSteuerFaktor.Value);
			fillGUI();
		}

		private void btnLohnsteuerDetail_Click(object sender, EventArgs e)
		{

			// The dialog starts with the prospect's current allowance and addition amounts.
			DetailLohnsteuer lohnsteuer = new DetailLohnsteuer(Kunde.getInteressent().getLohnsteuerfreibetrag(), Kunde.getInteressent().getLohnsteuerhinzurechnungsbetrag());
			DialogResult dr = lohnsteuer.ShowDialog();
			// Only OK writes back. No refill follows, so the net values update on the next fill.
			if (dr == DialogResult.OK)
			{
				Kunde.getInteressent().setLohnsteuerfreibetrag(lohnsteuer.Freibetrag);
				Kunde.getInteressent().setLohnsteuerhinzurechnungsbetrag(lohnsteuer.Hinzurechnungsbetrag);
			}
			else if (dr == DialogResult.Cancel)
			{
				lohnsteuer.Close();
			}
		}

        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
		{
			// The list is cleared and rebuilt in fillGUI, which can yield null; that is skipped.
			if (updating || cbRentenbeginn.Value == null)
				return;

            // Changing the retirement age resets the default terms of SKV and RLS in the scenario
            // before the screen is recalculated.
            Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);

			szenario.getSKV().setDefaultLaufzeit();
			szenario.getRLS().setDefaultLaufzeit();

			// The refill recomputes the saving phase, lifetime incomes and chart for the new
			// retirement age.
			fillGUI();
		}

        /// <summary>
        /// Wired to both ValueChanged and Validated, with no updating guard. When fillGUI sets the
        /// field, this writes the same value back and its nested fillGUI returns at the guard.
        /// </summary>
        private void neGehaltssteigerung_Validated(object sender, EventArgs e)
		{
			Kunde.getInteressent().getEinnahmen().getBruttogehalt().setGehaltssteigerung((decimal)neGehaltssteigerung.Value);
			fillGUI();
		}

		private void cbGesetzlichKV_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Changes made while the screen is filling, or before its first fill, are not written
			// back to the client data. The same applies to the other combo and radio handlers
			// below.
			if (updating || (firstStart || cbGesetzlichKV.Value == null))
			{
				return;
			}

			// The refill updates the screen for the new status.
			Kunde.getInteressent().getSozialversicherungsdaten().setStatusKrankenversicherung((Krankenversicherung)cbGesetzlichKV.Value);

			fillGUI();
		}

		/// <summary>
		/// The asset situation only feeds the risk questions, so no refill is needed here.
		/// </summary>
		private void cbVermoegenswerte_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (updating || firstStart || cbVermoegenswerte.Value == null)
				return;

			// Written straight into the scenario's risk questions.
			szenario.getPunkteverteilung().getRisikofragen().setVermoegenssituation((EnumVermoegenssituation)(cbVermoegenswerte.Value));
		}

		/// <summary>
		/// This handler is wired to both radio buttons and always stores the "ja" state. The refill
		/// then shows or hides the earnings-situation panel.
		/// </summary>
		private void rdbEheaehnlichePartnerschaft_CheckedChanged(object sender, EventArgs e)
		{
			if (updating || firstStart)
				return;

			// Switching the answer raises CheckedChanged on both buttons, so this runs twice and
			// stores the same value both times.
			szenario.getPunkteverteilung().getRisikofragen().setEheaehnlichePartnerschaft(rdbEheaehnlichePartnerschaftJa.Checked);
			fillGUI();
		}

		private void cbVerdienstsituation_SelectedValueChanged(object sender, EventArgs e)
		{
			if (updating || firstStart || cbVerdienstsituation.Value == null)
				return;

			// Stored without a refill, since no other field depends on it.
			szenario.getPunkteverteilung().getRisikofragen().setVerdienstsituation((EnumVerdienstsituation)(cbVerdienstsituation.Value));
		}

		private void infoLebenseinkommenLiquideMittel_Click(object sender, EventArgs e)
		{
            // The first argument selects the info text, the other two give its titles; the other
            // info buttons below follow the same pattern.
            openInfoBox("InfoLebenseinkommenLiquideMittel", "Liquide Mittel", "Liquide Mittel");
		}

		private void infoLebenseinkommenEheähnlichePartnerschaft_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoLebenseinkommenEheähnlichePartnerschaft", "Eheähnliche Lebensgemeinschaft", "Eheähnliche Lebensgemeinschaft");
		}

        private void infoLebenseinkommenVerdienstsituation_Click(object sender, EventArgs e)
		{
            openInfoBox("InfoLebenseinkommenVerdienstsituation", "Verdienstsituation", "Verdienstsituation");
		}
        private void infoRentenbeginn_Click(object sender, System.EventArgs e)
        {
            openInfoBox("InfoBioRenteneintrittsalter", "Renteneintrittsalter", "Renteneintrittsalter");
        }
		#endregion Eingabekomponenten

		#region Designer


		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose( bool disposing )
		{
			// components holds the designer-created binding sources, layout managers and
			// validator, which are released with it.
			if( disposing && (components != null) )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		// ---------------------------------------------------------------------------

		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			components = new Container();
            Appearance appearance1 = new Appearance();
            Appearance appearance3 = new Appearance();
            Appearance appearance5 = new Appearance();
            Appearance appearance8 = new Appearance();
            Appearance appearance9 = new Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Lebenseinkommen));
            PaintElement paintElement1 = new PaintElement();
            Appearance appearance10 = new Appearance();
            Appearance appearance6 = new Appearance();
            PercentageDataFilter percentageDataFilter1 = new PercentageDataFilter();
            Appearance appearance4 = new Appearance();
            Appearance appearance7 = new Appearance();
            Appearance appearance11 = new Appearance();
            Appearance appearance14 = new Appearance();
            Appearance appearance13 = new Appearance();
            Appearance appearance12 = new Appearance();
            this.gBEinkommensverlust = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoRentenbeginn = new Common_UI.ButtonControls.InfoButton();
            this.pnlKrankenPflege = new Infragistics.Win.Misc.UltraPanel();
            this.btnKPV = new Common_UI.ButtonControls.CalcButton();
            this.cbGesetzlichKV = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingKPV = new System.Windows.Forms.BindingSource(this.components);
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.neBruttoLebenseinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.pnlLohnsteuerklasse = new Infragistics.Win.Misc.UltraPanel();
            this.btnLohnsteuerDetail = new Common_UI.ButtonControls.CalcButton();
            this.cbLohnsteuer = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingLohnsteuer = new System.Windows.Forms.BindingSource(this.components);
            this.neLohnSteuerFaktor = new Common_UI.Components.Input.DecimalInput();
            this.lblLohnsteuer = new Infragistics.Win.Misc.UltraLabel();
            this.lblBruttoGesamt = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.cylinderColumnChart3DLebenseinkommenVersion21 = new Common_Base.Charting.CylinderColumnChart3D.CylinderColumnChart3DLebenseinkommenVersion2();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neJahresbruttoeinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblBruttogehalt = new Infragistics.Win.Misc.UltraLabel();
            this.pnlSteigerung = new Infragistics.Win.Misc.UltraPanel();
            this.neGehaltssteigerung = new Common_UI.Components.Input.PercentageInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.btnDetailInfoEinkommen = new Common_UI.ButtonControls.CalcButton();
            this.pnlNettogehalt = new Infragistics.Win.Misc.UltraPanel();
            this.neNettoLebenseinkommen = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neNettogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRentner = new Infragistics.Win.Misc.UltraLabel();
            this.gbLiquidesVermoegen = new Infragistics.Win.Misc.UltraGroupBox();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlrdbEheaehnlichePartnerschaft = new Infragistics.Win.Misc.UltraPanel();
            this.infoLebenseinkommenEheähnlichePartnerschaft = new Common_UI.ButtonControls.InfoButton();
            this.rdbEheaehnlichePartnerschaftNein = new System.Windows.Forms.RadioButton();
            this.rdbEheaehnlichePartnerschaftJa = new System.Windows.Forms.RadioButton();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlVerdienstsituation = new Infragistics.Win.Misc.UltraPanel();
            this.infoLebenseinkommenVerdienstsituation = new Common_UI.ButtonControls.InfoButton();
            this.cbVerdienstsituation = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingVerdienst = new System.Windows.Forms.BindingSource(this.components);
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.infoLebenseinkommenLiquideMittel = new Common_UI.ButtonControls.InfoButton();
            this.cbVermoegenswerte = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingVermoegenswerte = new System.Windows.Forms.BindingSource(this.components);
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.alleTaetigkeitenBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.uVLohnsteuerfaktor = new Infragistics.Win.Misc.UltraValidator(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.gBEinkommensverlust)).BeginInit();
            this.gBEinkommensverlust.SuspendLayout();
            this.pnlKrankenPflege.ClientArea.SuspendLayout();
            this.pnlKrankenPflege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbGesetzlichKV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingKPV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoLebenseinkommen)).BeginInit();
            this.pnlLohnsteuerklasse.ClientArea.SuspendLayout();
            this.pnlLohnsteuerklasse.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbLohnsteuer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingLohnsteuer)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neLohnSteuerFaktor)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DLebenseinkommenVersion21)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neJahresbruttoeinkommen)).BeginInit();
            this.pnlSteigerung.ClientArea.SuspendLayout();
            this.pnlSteigerung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).BeginInit();
            this.pnlNettogehalt.ClientArea.SuspendLayout();
            this.pnlNettogehalt.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoLebenseinkommen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettogehalt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbLiquidesVermoegen)).BeginInit();
            this.gbLiquidesVermoegen.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.SuspendLayout();
            this.pnlrdbEheaehnlichePartnerschaft.SuspendLayout();
            this.pnlVerdienstsituation.ClientArea.SuspendLayout();
            this.pnlVerdienstsituation.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbVerdienstsituation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingVerdienst)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVermoegenswerte)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingVermoegenswerte)).BeginInit();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.alleTaetigkeitenBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uVLohnsteuerfaktor)).BeginInit();
            this.SuspendLayout();
            // 
            // gBEinkommensverlust
            // 
            this.gBEinkommensverlust.Controls.Add(this.infoRentenbeginn);
            this.gBEinkommensverlust.Controls.Add(this.pnlKrankenPflege);
            this.gBEinkommensverlust.Controls.Add(this.neBruttoLebenseinkommen);
            this.gBEinkommensverlust.Controls.Add(this.pnlLohnsteuerklasse);
            this.gBEinkommensverlust.Controls.Add(this.lblBruttoGesamt);
            this.gBEinkommensverlust.Controls.Add(this.panel1);
            this.gBEinkommensverlust.Controls.Add(this.cbRentenbeginn);
            this.gBEinkommensverlust.Controls.Add(this.neJahresbruttoeinkommen);
            this.gBEinkommensverlust.Controls.Add(this.label3);
            this.gBEinkommensverlust.Controls.Add(this.lblBruttogehalt);
            this.gBEinkommensverlust.Controls.Add(this.pnlSteigerung);
            this.gBEinkommensverlust.Controls.Add(this.pnlNettogehalt);
            this.gBEinkommensverlust.Location = new System.Drawing.Point(3, 32);
            this.gBEinkommensverlust.Name = "gBEinkommensverlust";
            this.gBEinkommensverlust.Size = new System.Drawing.Size(807, 306);
            this.gBEinkommensverlust.TabIndex = 0;
            this.gBEinkommensverlust.Text = "Kennen Sie den Wert Ihres Lebenseinkommens?";
            // 
            // infoRentenbeginn
            // 
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoRentenbeginn.Appearance = appearance1;
            this.infoRentenbeginn.BackColorInternal = System.Drawing.Color.Red;
            this.infoRentenbeginn.ForeColor = System.Drawing.Color.Red;
            this.infoRentenbeginn.Location = new System.Drawing.Point(271, 55);
            this.infoRentenbeginn.Margin = new System.Windows.Forms.Padding(0);
            this.infoRentenbeginn.Name = "infoRentenbeginn";
            this.infoRentenbeginn.Size = new System.Drawing.Size(22, 22);
            this.infoRentenbeginn.TabIndex = 399;
            this.infoRentenbeginn.TabStop = false;
            this.infoRentenbeginn.Tag = "infoButton";
            this.infoRentenbeginn.Click += new System.EventHandler(this.infoRentenbeginn_Click);
            // 
            // pnlKrankenPflege
            // 
            // 
            // pnlKrankenPflege.ClientArea
            // 
            this.pnlKrankenPflege.ClientArea.Controls.Add(this.btnKPV);
            this.pnlKrankenPflege.ClientArea.Controls.Add(this.cbGesetzlichKV);
            this.pnlKrankenPflege.ClientArea.Controls.Add(this.label1);
            this.pnlKrankenPflege.Location = new System.Drawing.Point(5, 164);
            this.pnlKrankenPflege.Name = "pnlKrankenPflege";
            this.pnlKrankenPflege.Size = new System.Drawing.Size(404, 23);
            this.pnlKrankenPflege.TabIndex = 6;
            // 
            // btnKPV
            // 
            appearance3.BackColor = System.Drawing.Color.Blue;
            appearance3.ForeColor = System.Drawing.Color.Blue;
            this.btnKPV.Appearance = appearance3;
            this.btnKPV.BackColorInternal = System.Drawing.Color.Blue;
            this.btnKPV.ForeColor = System.Drawing.Color.Blue;
            this.btnKPV.Location = new System.Drawing.Point(266, 0);
            this.btnKPV.Margin = new System.Windows.Forms.Padding(0);
            this.btnKPV.Name = "btnKPV";
            this.btnKPV.Size = new System.Drawing.Size(22, 22);
            this.btnKPV.TabIndex = 7;
            this.btnKPV.TabStop = false;
            this.btnKPV.Tag = "calcButton";
            this.btnKPV.Click += new System.EventHandler(this.btnRechner_Click);
            // 
            // cbGesetzlichKV
            // 
            this.cbGesetzlichKV.DataSource = this.bindingKPV;
            this.cbGesetzlichKV.DisplayMember = "Value";
            this.cbGesetzlichKV.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbGesetzlichKV.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGesetzlichKV.Location = new System.Drawing.Point(296, 0);
            this.cbGesetzlichKV.Name = "cbGesetzlichKV";
            this.cbGesetzlichKV.Size = new System.Drawing.Size(95, 21);
            this.cbGesetzlichKV.TabIndex = 8;
            this.cbGesetzlichKV.ValueMember = "Key";
            this.cbGesetzlichKV.ValueChanged += new System.EventHandler(this.cbGesetzlichKV_SelectedIndexChanged);
            // 
            // bindingKPV
            // 
            this.bindingKPV.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(262, 22);
            this.label1.TabIndex = 385;
            this.label1.Text = "Kranken-/Pflegeversicherung";
            // 
            // neBruttoLebenseinkommen
            // 
            this.neBruttoLebenseinkommen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBruttoLebenseinkommen.Appearance = appearance5;
            this.neBruttoLebenseinkommen.AutoSize = false;
            this.neBruttoLebenseinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neBruttoLebenseinkommen.Location = new System.Drawing.Point(301, 131);
            this.neBruttoLebenseinkommen.Name = "neBruttoLebenseinkommen";
            this.neBruttoLebenseinkommen.PromptChar = ' ';
            this.neBruttoLebenseinkommen.ReadOnly = true;
            this.neBruttoLebenseinkommen.Size = new System.Drawing.Size(95, 22);
            this.neBruttoLebenseinkommen.TabIndex = 5;
            this.neBruttoLebenseinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBruttoLebenseinkommen.TabStop = false;
            this.neBruttoLebenseinkommen.Tag = "inputfieldBoldFont";
            // 
            // pnlLohnsteuerklasse
            // 
            // 
            // pnlLohnsteuerklasse.ClientArea
            // 
            this.pnlLohnsteuerklasse.ClientArea.Controls.Add(this.btnLohnsteuerDetail);
            this.pnlLohnsteuerklasse.ClientArea.Controls.Add(this.cbLohnsteuer);
            this.pnlLohnsteuerklasse.ClientArea.Controls.Add(this.neLohnSteuerFaktor);
            this.pnlLohnsteuerklasse.ClientArea.Controls.Add(this.lblLohnsteuer);
            this.pnlLohnsteuerklasse.Location = new System.Drawing.Point(5, 194);
            this.pnlLohnsteuerklasse.Name = "pnlLohnsteuerklasse";
            this.pnlLohnsteuerklasse.Size = new System.Drawing.Size(404, 23);
            this.pnlLohnsteuerklasse.TabIndex = 9;
            // 
            // btnLohnsteuerDetail
            // 
            appearance6.BackColor = System.Drawing.Color.Blue;
            appearance6.ForeColor = System.Drawing.Color.Blue;
            this.btnLohnsteuerDetail.Appearance = appearance6;
            this.btnLohnsteuerDetail.BackColorInternal = System.Drawing.Color.Transparent;
            this.btnLohnsteuerDetail.ForeColor = System.Drawing.Color.Transparent;
            this.btnLohnsteuerDetail.Location = new System.Drawing.Point(266, 0);
            this.btnLohnsteuerDetail.Name = "btnLohnsteuerDetail";
            this.btnLohnsteuerDetail.Size = new System.Drawing.Size(22, 22);
            this.btnLohnsteuerDetail.TabIndex = 11;
            this.btnLohnsteuerDetail.TabStop = false;
            this.btnLohnsteuerDetail.Tag = "calcButton";
            this.btnLohnsteuerDetail.Click += new System.EventHandler(this.btnLohnsteuerDetail_Click);
            // 
            // cbLohnsteuer
            // 
            this.cbLohnsteuer.DataSource = this.bindingLohnsteuer;
            this.cbLohnsteuer.DisplayMember = "Value";
            this.cbLohnsteuer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbLohnsteuer.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbLohnsteuer.Location = new System.Drawing.Point(296, 0);
            this.cbLohnsteuer.Name = "cbLohnsteuer";
            this.cbLohnsteuer.Size = new System.Drawing.Size(95, 21);
            this.cbLohnsteuer.TabIndex = 12;
            this.cbLohnsteuer.ValueMember = "Key";
            this.cbLohnsteuer.ValueChanged += new System.EventHandler(this.cbLohnsteuer_SelectedIndexChanged);
            // 
            // bindingLohnsteuer
            // 
            this.bindingLohnsteuer.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // neLohnSteuerFaktor
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neLohnSteuerFaktor.Appearance = appearance8;
            this.neLohnSteuerFaktor.AutoSize = false;
            this.neLohnSteuerFaktor.Location = new System.Drawing.Point(165, 0);
            this.neLohnSteuerFaktor.MaskInput = "n.nnn";
            this.neLohnSteuerFaktor.MaxValue = new decimal(new int[] {
            -2147483648,
            0,
            0,
            0});
            this.neLohnSteuerFaktor.Name = "neLohnSteuerFaktor";
            this.neLohnSteuerFaktor.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neLohnSteuerFaktor.PromptChar = ' ';
            this.neLohnSteuerFaktor.Size = new System.Drawing.Size(95, 22);
            this.neLohnSteuerFaktor.TabIndex = 10;
            this.neLohnSteuerFaktor.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).Condition = new Infragistics.Win.RangeCondition("0", "1", typeof(decimal));
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).DataType = typeof(decimal);
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).NotificationSettings.Action = Infragistics.Win.Misc.NotificationAction.MessageBox;
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).NotificationSettings.Caption = "Hinweis";
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).NotificationSettings.Text = resources.GetString("resource.Text");
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).RetainFocusOnError = true;
            this.uVLohnsteuerfaktor.GetValidationSettings(this.neLohnSteuerFaktor).ValidationTrigger = Infragistics.Win.Misc.ValidationTrigger.OnValueChanged;
            this.neLohnSteuerFaktor.Validated += new System.EventHandler(this.neLohnSteuerFaktor_Validated);
            // 
            // lblLohnsteuer
            // 
            this.lblLohnsteuer.Location = new System.Drawing.Point(0, 0);
            this.lblLohnsteuer.Name = "lblLohnsteuer";
            this.lblLohnsteuer.Size = new System.Drawing.Size(165, 22);
            this.lblLohnsteuer.TabIndex = 385;
            this.lblLohnsteuer.Text = "Lohnsteuerklasse";
            // 
            // lblBruttoGesamt
            // 
            this.lblBruttoGesamt.Location = new System.Drawing.Point(5, 125);
            this.lblBruttoGesamt.Name = "lblBruttoGesamt";
            this.lblBruttoGesamt.Size = new System.Drawing.Size(289, 35);
            this.lblBruttoGesamt.TabIndex = 398;
            this.lblBruttoGesamt.Tag = "labelBold";
            this.lblBruttoGesamt.Text = "Gesamtwert Ihres Bruttoeinkommens bis Rentenbeginn";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.cylinderColumnChart3DLebenseinkommenVersion21);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel1.Location = new System.Drawing.Point(416, 16);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(388, 287);
            this.panel1.TabIndex = 396;
            // 
            // cylinderColumnChart3DLebenseinkommenVersion21
            // 
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.PE = paintElement1;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Labels.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.X2.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Labels.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Y2.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.ItemFormatString = "";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Labels.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MajorGridLines.Visible = true;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.MinorGridLines.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Axis.Z2.Visible = false;
            this.cylinderColumnChart3DLebenseinkommenVersion21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.cylinderColumnChart3DLebenseinkommenVersion21.ColorModel.AlphaLevel = ((byte)(150));
            this.cylinderColumnChart3DLebenseinkommenVersion21.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cylinderColumnChart3DLebenseinkommenVersion21.Location = new System.Drawing.Point(0, 0);
            this.cylinderColumnChart3DLebenseinkommenVersion21.Name = "cylinderColumnChart3DLebenseinkommenVersion21";
            this.cylinderColumnChart3DLebenseinkommenVersion21.Size = new System.Drawing.Size(388, 287);
            this.cylinderColumnChart3DLebenseinkommenVersion21.TabIndex = 2;
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbRentenbeginn.Location = new System.Drawing.Point(301, 55);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(95, 21);
            this.cbRentenbeginn.TabIndex = 1;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // neJahresbruttoeinkommen
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neJahresbruttoeinkommen.Appearance = appearance7;
            this.neJahresbruttoeinkommen.AutoSize = false;
            this.neJahresbruttoeinkommen.Location = new System.Drawing.Point(301, 25);
            this.neJahresbruttoeinkommen.Name = "neJahresbruttoeinkommen";
            this.neJahresbruttoeinkommen.PromptChar = ' ';
            this.neJahresbruttoeinkommen.Size = new System.Drawing.Size(95, 22);
            this.neJahresbruttoeinkommen.TabIndex = 0;
            this.neJahresbruttoeinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neJahresbruttoeinkommen.Validated += new System.EventHandler(this.neJahresbruttoeinkommen_Validated);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(5, 55);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(250, 22);
            this.label3.TabIndex = 54;
            this.label3.Text = "Renteneintrittsalter";
            // 
            // lblBruttogehalt
            // 
            this.lblBruttogehalt.Location = new System.Drawing.Point(5, 25);
            this.lblBruttogehalt.Name = "lblBruttogehalt";
            this.lblBruttogehalt.Size = new System.Drawing.Size(289, 22);
            this.lblBruttogehalt.TabIndex = 55;
            this.lblBruttogehalt.Text = "Ihr jährliches Bruttoeinkommen:";
            // 
            // pnlSteigerung
            // 
            // 
            // pnlSteigerung.ClientArea
            // 
            this.pnlSteigerung.ClientArea.Controls.Add(this.neGehaltssteigerung);
            this.pnlSteigerung.ClientArea.Controls.Add(this.label4);
            this.pnlSteigerung.ClientArea.Controls.Add(this.btnDetailInfoEinkommen);
            this.pnlSteigerung.Location = new System.Drawing.Point(5, 85);
            this.pnlSteigerung.Name = "pnlSteigerung";
            this.pnlSteigerung.Size = new System.Drawing.Size(404, 35);
            this.pnlSteigerung.TabIndex = 2;
            // 
            // neGehaltssteigerung
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neGehaltssteigerung.Appearance = appearance9;
            this.neGehaltssteigerung.AutoSize = false;
            this.neGehaltssteigerung.DataFilter = percentageDataFilter1;
            this.neGehaltssteigerung.Location = new System.Drawing.Point(296, 0);
            this.neGehaltssteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.neGehaltssteigerung.MaskInput = "nnn.nn\\%";
            this.neGehaltssteigerung.MaxValue = 10;
            this.neGehaltssteigerung.Name = "neGehaltssteigerung";
            this.neGehaltssteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGehaltssteigerung.PromptChar = ' ';
            this.neGehaltssteigerung.Size = new System.Drawing.Size(95, 22);
            this.neGehaltssteigerung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.neGehaltssteigerung.SpinIncrement = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.neGehaltssteigerung.TabIndex = 4;
            this.neGehaltssteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGehaltssteigerung.ValueChanged += new System.EventHandler(this.neGehaltssteigerung_Validated);
            this.neGehaltssteigerung.Validated += new System.EventHandler(this.neGehaltssteigerung_Validated);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(0, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(250, 35);
            this.label4.TabIndex = 56;
            this.label4.Text = "durchschnittliche Entwicklung Ihres\r\nEinkommens in den letzten 5 Jahren";
            // 
            // btnDetailInfoEinkommen
            // 
            appearance4.BackColor = System.Drawing.Color.Blue;
            appearance4.ForeColor = System.Drawing.Color.Blue;
            this.btnDetailInfoEinkommen.Appearance = appearance4;
            this.btnDetailInfoEinkommen.BackColorInternal = System.Drawing.Color.Blue;
            this.btnDetailInfoEinkommen.ForeColor = System.Drawing.Color.Blue;
            this.btnDetailInfoEinkommen.Location = new System.Drawing.Point(266, 0);
            this.btnDetailInfoEinkommen.Name = "btnDetailInfoEinkommen";
            this.btnDetailInfoEinkommen.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoEinkommen.TabIndex = 3;
            this.btnDetailInfoEinkommen.TabStop = false;
            this.btnDetailInfoEinkommen.Tag = "calcButton";
            this.btnDetailInfoEinkommen.Visible = false;
            this.btnDetailInfoEinkommen.Click += new System.EventHandler(this.btnDetailInfoEinkommen_Click);
            // 
            // pnlNettogehalt
            // 
            // 
            // pnlNettogehalt.ClientArea
            // 
            this.pnlNettogehalt.ClientArea.Controls.Add(this.neNettoLebenseinkommen);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.label5);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.neNettogehalt);
            this.pnlNettogehalt.ClientArea.Controls.Add(this.label2);
            this.pnlNettogehalt.Location = new System.Drawing.Point(5, 224);
            this.pnlNettogehalt.Name = "pnlNettogehalt";
            this.pnlNettogehalt.Size = new System.Drawing.Size(404, 76);
            this.pnlNettogehalt.TabIndex = 13;
            // 
            // neNettoLebenseinkommen
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNettoLebenseinkommen.Appearance = appearance10;
            this.neNettoLebenseinkommen.AutoSize = false;
            this.neNettoLebenseinkommen.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettoLebenseinkommen.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.neNettoLebenseinkommen.Location = new System.Drawing.Point(296, 40);
            this.neNettoLebenseinkommen.MaskInput = "{currency:-9.2}";
            this.neNettoLebenseinkommen.Name = "neNettoLebenseinkommen";
            this.neNettoLebenseinkommen.PromptChar = ' ';
            this.neNettoLebenseinkommen.ReadOnly = true;
            this.neNettoLebenseinkommen.Size = new System.Drawing.Size(95, 22);
            this.neNettoLebenseinkommen.TabIndex = 15;
            this.neNettoLebenseinkommen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoLebenseinkommen.TabStop = false;
            this.neNettoLebenseinkommen.Tag = "inputfieldBoldFont";
            // 
            // label5
            // 
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(1, 33);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(289, 35);
            this.label5.TabIndex = 403;
            this.label5.Tag = "labelBold";
            this.label5.Text = "Gesamtwert Ihres Nettoeinkommens bis Rentenbeginn";
            // 
            // neNettogehalt
            // 
            this.neNettogehalt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNettogehalt.Appearance = appearance11;
            this.neNettogehalt.AutoSize = false;
            this.neNettogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNettogehalt.Location = new System.Drawing.Point(296, 0);
            this.neNettogehalt.MaskInput = "{currency:-9.2}";
            this.neNettogehalt.Name = "neNettogehalt";
            this.neNettogehalt.PromptChar = ' ';
            this.neNettogehalt.ReadOnly = true;
            this.neNettogehalt.Size = new System.Drawing.Size(95, 22);
            this.neNettogehalt.TabIndex = 14;
            this.neNettogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettogehalt.TabStop = false;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(289, 22);
            this.label2.TabIndex = 401;
            this.label2.Tag = "";
            this.label2.Text = "Nettogehalt p.a.";
            // 
            // lblRentner
            // 
            this.lblRentner.Location = new System.Drawing.Point(3, 5);
            this.lblRentner.Name = "lblRentner";
            this.lblRentner.Size = new System.Drawing.Size(807, 22);
            this.lblRentner.TabIndex = 394;
            this.lblRentner.Text = "Für Rentner/Pensionäre ist die Ermittlung eines Lebenseinkommens nicht vorgesehen.";
            this.lblRentner.Visible = false;
            // 
            // gbLiquidesVermoegen
            // 
            this.gbLiquidesVermoegen.Controls.Add(this.flowLayoutPanel2);
            this.gbLiquidesVermoegen.Controls.Add(this.infoLebenseinkommenLiquideMittel);
            this.gbLiquidesVermoegen.Controls.Add(this.cbVermoegenswerte);
            this.gbLiquidesVermoegen.Controls.Add(this.label6);
            this.gbLiquidesVermoegen.Location = new System.Drawing.Point(3, 343);
            this.gbLiquidesVermoegen.Name = "gbLiquidesVermoegen";
            this.gbLiquidesVermoegen.Size = new System.Drawing.Size(807, 114);
            this.gbLiquidesVermoegen.TabIndex = 395;
            this.gbLiquidesVermoegen.Text = "Vermögenssituation";
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlrdbEheaehnlichePartnerschaft);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlVerdienstsituation);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(6, 52);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(553, 57);
            this.flowLayoutPanel2.TabIndex = 398;
            // 
            // pnlrdbEheaehnlichePartnerschaft
            // 
            // 
            // pnlrdbEheaehnlichePartnerschaft.ClientArea
            // 
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.Controls.Add(this.infoLebenseinkommenEheähnlichePartnerschaft);
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.Controls.Add(this.rdbEheaehnlichePartnerschaftNein);
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.Controls.Add(this.rdbEheaehnlichePartnerschaftJa);
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.Controls.Add(this.label7);
            this.pnlrdbEheaehnlichePartnerschaft.Location = new System.Drawing.Point(2, 4);
            this.pnlrdbEheaehnlichePartnerschaft.Name = "pnlrdbEheaehnlichePartnerschaft";
            this.pnlrdbEheaehnlichePartnerschaft.Size = new System.Drawing.Size(542, 22);
            this.pnlrdbEheaehnlichePartnerschaft.TabIndex = 388;
            // 
            // infoLebenseinkommenEheähnlichePartnerschaft
            // 
            appearance12.BackColor = System.Drawing.Color.Red;
            appearance12.ForeColor = System.Drawing.Color.Red;
            this.infoLebenseinkommenEheähnlichePartnerschaft.Appearance = appearance12;
            this.infoLebenseinkommenEheähnlichePartnerschaft.BackColorInternal = System.Drawing.Color.Red;
            this.infoLebenseinkommenEheähnlichePartnerschaft.ForeColor = System.Drawing.Color.Red;
            this.infoLebenseinkommenEheähnlichePartnerschaft.Location = new System.Drawing.Point(320, 0);
            this.infoLebenseinkommenEheähnlichePartnerschaft.Margin = new System.Windows.Forms.Padding(0);
            this.infoLebenseinkommenEheähnlichePartnerschaft.Name = "infoLebenseinkommenEheähnlichePartnerschaft";
            this.infoLebenseinkommenEheähnlichePartnerschaft.Size = new System.Drawing.Size(22, 22);
            this.infoLebenseinkommenEheähnlichePartnerschaft.TabIndex = 390;
            this.infoLebenseinkommenEheähnlichePartnerschaft.TabStop = false;
            this.infoLebenseinkommenEheähnlichePartnerschaft.Tag = "infoButton";
            this.infoLebenseinkommenEheähnlichePartnerschaft.Click += new System.EventHandler(this.infoLebenseinkommenEheähnlichePartnerschaft_Click);
            // 
            // rdbEheaehnlichePartnerschaftNein
            // 
            this.rdbEheaehnlichePartnerschaftNein.AutoSize = true;
            this.rdbEheaehnlichePartnerschaftNein.Location = new System.Drawing.Point(471, 3);
            this.rdbEheaehnlichePartnerschaftNein.Name = "rdbEheaehnlichePartnerschaftNein";
            this.rdbEheaehnlichePartnerschaftNein.Size = new System.Drawing.Size(45, 17);
            this.rdbEheaehnlichePartnerschaftNein.TabIndex = 47;
            this.rdbEheaehnlichePartnerschaftNein.TabStop = true;
            this.rdbEheaehnlichePartnerschaftNein.Text = "nein";
            this.rdbEheaehnlichePartnerschaftNein.CheckedChanged += new System.EventHandler(this.rdbEheaehnlichePartnerschaft_CheckedChanged);
            // 
            // rdbEheaehnlichePartnerschaftJa
            // 
            this.rdbEheaehnlichePartnerschaftJa.AutoSize = true;
            this.rdbEheaehnlichePartnerschaftJa.Location = new System.Drawing.Point(386, 3);
            this.rdbEheaehnlichePartnerschaftJa.Name = "rdbEheaehnlichePartnerschaftJa";
            this.rdbEheaehnlichePartnerschaftJa.Size = new System.Drawing.Size(33, 17);
            this.rdbEheaehnlichePartnerschaftJa.TabIndex = 46;
            this.rdbEheaehnlichePartnerschaftJa.TabStop = true;
            this.rdbEheaehnlichePartnerschaftJa.Text = "ja";
            this.rdbEheaehnlichePartnerschaftJa.CheckedChanged += new System.EventHandler(this.rdbEheaehnlichePartnerschaft_CheckedChanged);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(-3, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(312, 22);
            this.label7.TabIndex = 48;
            this.label7.Text = "Leben Sie in einer eheähnlichen Lebensgemeinschaft? ";
            // 
            // pnlVerdienstsituation
            // 
            // 
            // pnlVerdienstsituation.ClientArea
            // 
            this.pnlVerdienstsituation.ClientArea.Controls.Add(this.infoLebenseinkommenVerdienstsituation);
            this.pnlVerdienstsituation.ClientArea.Controls.Add(this.cbVerdienstsituation);
            this.pnlVerdienstsituation.ClientArea.Controls.Add(this.label8);
            this.pnlVerdienstsituation.Location = new System.Drawing.Point(2, 30);
            this.pnlVerdienstsituation.Name = "pnlVerdienstsituation";
            this.pnlVerdienstsituation.Size = new System.Drawing.Size(542, 22);
            this.pnlVerdienstsituation.TabIndex = 389;
            // 
            // infoLebenseinkommenVerdienstsituation
            // 
            appearance13.BackColor = System.Drawing.Color.Red;
            appearance13.ForeColor = System.Drawing.Color.Red;
            this.infoLebenseinkommenVerdienstsituation.Appearance = appearance13;
            this.infoLebenseinkommenVerdienstsituation.BackColorInternal = System.Drawing.Color.Red;
            this.infoLebenseinkommenVerdienstsituation.ForeColor = System.Drawing.Color.Red;
            this.infoLebenseinkommenVerdienstsituation.Location = new System.Drawing.Point(320, 0);
            this.infoLebenseinkommenVerdienstsituation.Margin = new System.Windows.Forms.Padding(0);
            this.infoLebenseinkommenVerdienstsituation.Name = "infoLebenseinkommenVerdienstsituation";
            this.infoLebenseinkommenVerdienstsituation.Size = new System.Drawing.Size(22, 22);
            this.infoLebenseinkommenVerdienstsituation.TabIndex = 391;
            this.infoLebenseinkommenVerdienstsituation.TabStop = false;
            this.infoLebenseinkommenVerdienstsituation.Tag = "infoButton";
            this.infoLebenseinkommenVerdienstsituation.Click += new System.EventHandler(this.infoLebenseinkommenVerdienstsituation_Click);
            // 
            // cbVerdienstsituation
            // 
            this.cbVerdienstsituation.DataSource = this.bindingVerdienst;
            this.cbVerdienstsituation.DisplayMember = "Value";
            this.cbVerdienstsituation.DropDownListWidth = 280;
            this.cbVerdienstsituation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbVerdienstsituation.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbVerdienstsituation.Location = new System.Drawing.Point(350, 0);
            this.cbVerdienstsituation.Name = "cbVerdienstsituation";
            this.cbVerdienstsituation.Size = new System.Drawing.Size(185, 21);
            this.cbVerdienstsituation.TabIndex = 387;
            this.cbVerdienstsituation.Tag = "ignore";
            this.cbVerdienstsituation.ValueMember = "Key";
            this.cbVerdienstsituation.ValueChanged += new System.EventHandler(this.cbVerdienstsituation_SelectedValueChanged);
            // 
            // bindingVerdienst
            // 
            this.bindingVerdienst.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(-3, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(313, 22);
            this.label8.TabIndex = 48;
            this.label8.Text = "Geben Sie hier Ihre Verdienstsituation an:";
            // 
            // infoLebenseinkommenLiquideMittel
            // 
            appearance14.BackColor = System.Drawing.Color.Red;
            appearance14.ForeColor = System.Drawing.Color.Red;
            this.infoLebenseinkommenLiquideMittel.Appearance = appearance14;
            this.infoLebenseinkommenLiquideMittel.BackColorInternal = System.Drawing.Color.Red;
            this.infoLebenseinkommenLiquideMittel.ForeColor = System.Drawing.Color.Red;
            this.infoLebenseinkommenLiquideMittel.Location = new System.Drawing.Point(329, 27);
            this.infoLebenseinkommenLiquideMittel.Margin = new System.Windows.Forms.Padding(0);
            this.infoLebenseinkommenLiquideMittel.Name = "infoLebenseinkommenLiquideMittel";
            this.infoLebenseinkommenLiquideMittel.Size = new System.Drawing.Size(22, 22);
            this.infoLebenseinkommenLiquideMittel.TabIndex = 386;
            this.infoLebenseinkommenLiquideMittel.TabStop = false;
            this.infoLebenseinkommenLiquideMittel.Tag = "infoButton";
            this.infoLebenseinkommenLiquideMittel.Click += new System.EventHandler(this.infoLebenseinkommenLiquideMittel_Click);
            // 
            // cbVermoegenswerte
            // 
            this.cbVermoegenswerte.DataSource = this.bindingVermoegenswerte;
            this.cbVermoegenswerte.DisplayMember = "Value";
            this.cbVermoegenswerte.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbVermoegenswerte.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbVermoegenswerte.Location = new System.Drawing.Point(359, 27);
            this.cbVermoegenswerte.Name = "cbVermoegenswerte";
            this.cbVermoegenswerte.Size = new System.Drawing.Size(185, 21);
            this.cbVermoegenswerte.TabIndex = 386;
            this.cbVermoegenswerte.ValueMember = "Key";
            this.cbVermoegenswerte.ValueChanged += new System.EventHandler(this.cbVermoegenswerte_SelectedIndexChanged);
            // 
            // bindingVermoegenswerte
            // 
            this.bindingVermoegenswerte.DataSource = typeof(EvraRia.Collection.KeyValuePairJN<System.Enum, string>);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(6, 25);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(313, 22);
            this.label6.TabIndex = 387;
            this.label6.Text = "Wie hoch sind Ihre verfügbaren Vermögenswerte?";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.lblRentner);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.gBEinkommensverlust);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.gbLiquidesVermoegen);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(7, 3);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(813, 454);
            this.flowLayoutPanel1.TabIndex = 397;
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flowLayoutPanel2.ClientArea;
            this.ultraFlowLayoutManager2.HorizontalGap = 2;
            this.ultraFlowLayoutManager2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.ultraFlowLayoutManager2.VerticalAlignment = Infragistics.Win.Layout.DefaultableFlowLayoutAlignment.Near;
            this.ultraFlowLayoutManager2.VerticalGap = 4;
            this.ultraFlowLayoutManager2.WrapItems = false;
            // 
            // Lebenseinkommen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.flowLayoutPanel1);
            this.Name = "Lebenseinkommen";
            this.Size = new System.Drawing.Size(879, 713);
            ((System.ComponentModel.ISupportInitialize)(this.gBEinkommensverlust)).EndInit();
            this.gBEinkommensverlust.ResumeLayout(false);
            this.gBEinkommensverlust.PerformLayout();
            this.pnlKrankenPflege.ClientArea.ResumeLayout(false);
            this.pnlKrankenPflege.ClientArea.PerformLayout();
            this.pnlKrankenPflege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbGesetzlichKV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingKPV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBruttoLebenseinkommen)).EndInit();
            this.pnlLohnsteuerklasse.ClientArea.ResumeLayout(false);
            this.pnlLohnsteuerklasse.ClientArea.PerformLayout();
            this.pnlLohnsteuerklasse.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbLohnsteuer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingLohnsteuer)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neLohnSteuerFaktor)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cylinderColumnChart3DLebenseinkommenVersion21)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neJahresbruttoeinkommen)).EndInit();
            this.pnlSteigerung.ClientArea.ResumeLayout(false);
            this.pnlSteigerung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGehaltssteigerung)).EndInit();
            this.pnlNettogehalt.ClientArea.ResumeLayout(false);
            this.pnlNettogehalt.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNettoLebenseinkommen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettogehalt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbLiquidesVermoegen)).EndInit();
            this.gbLiquidesVermoegen.ResumeLayout(false);
            this.gbLiquidesVermoegen.PerformLayout();
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.ResumeLayout(false);
            this.pnlrdbEheaehnlichePartnerschaft.ClientArea.PerformLayout();
            this.pnlrdbEheaehnlichePartnerschaft.ResumeLayout(false);
            this.pnlVerdienstsituation.ClientArea.ResumeLayout(false);
            this.pnlVerdienstsituation.ClientArea.PerformLayout();
            this.pnlVerdienstsituation.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbVerdienstsituation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingVerdienst)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbVermoegenswerte)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bindingVermoegenswerte)).EndInit();
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.alleTaetigkeitenBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uVLohnsteuerfaktor)).EndInit();
            this.ResumeLayout(false);

		}

		#endregion Designer
	}
}
