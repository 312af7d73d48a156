/*
 * A user control that extends the base recommendation screen to compare a basis pension with a
 * private pension for the current customer's scenario. The base class calls
 * setGroupBoxNettorenditeVergleich to fill the screen. That method caches the scenario in
 * szenarioCL, rebuilds the two combo boxes, fills the labels and value editors of both rows, and
 * passes both rows to the chart. The click and value-changed handlers read szenarioCL, so they
 * rely on that method having run first. They either open a dialog on one of the two pension paths
 * or write a changed setting back into the scenario.
 */
namespace DrateMex.RRPCustom
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;
	using EvnoTo.Model.SzenarioDaten.RRP;
	using EvnoTo.Model.Types.Enums;
	using DrateMex.ApplicationFrames.Beitragserfassung;
	using ZaldeNor.Zeitdaten.Input;
	using Common_Base.Application;
	using Common_Base.Config;
	using Common_Base.Enums;
	using Common_Base.Types.Charting.Interfaces;
	using Common_Base_Calc.Types.Enums;
	using Common_Core.Basisklassen;
	using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
	using Common_Core.Model.Adapter.Zeitdaten;
	using Common_Core.Model.Adapter.Zeitdaten.Input;
	using Common_Core.Model.SzenarioDaten;
	using Common_Core.Util;
	using EvraRia.Collection;
	using EvraRia.Collection.Interfaces;
	using Common_UI.ApplicationFrames;
	using Common_UI.ApplicationImplementation.Base;
	using Common_UI.Vorsorgeaufwendungen;
	using Infragistics.Win;
	using Infragistics.Win.UltraWinEditors;
	using Infragistics.Win.UltraWinGrid;
	using Tool_Core.Ruerup.Model.SzenarioDaten;
	using Tool_UI.RRP.ApplicationControls;

	/// <summary>
	/// Summary description for Empfehlung.
	/// </summary>
	public partial class Empfehlung : Tool_UI.RRP.ApplicationControls.Empfehlung
	{
		/// <summary>
		/// Set on every call to setGroupBoxNettorenditeVergleich by casting the customer's
		/// scenario; the cast throws if the scenario is of another type. It stays null until that
		/// call.
		/// </summary>
		private RuerupSzenarioCL szenarioCL;
		private UltraComboEditor cbWertentwicklung;
		private Common_UI.ButtonControls.InfoButton infoButton1;
		private Infragistics.Win.Misc.UltraLabel label1;
		private UltraComboEditor cbProduktlinie;
		private Infragistics.Win.Misc.UltraLabel label4;
		private BindingSource bindingProduktlinie;
		private Label lblWertentwicklungFKP;

		public Empfehlung()
		{
			// This call is required by the Windows.Forms Designer.
			this.InitializeComponent();

			// Wertentwicklung Text
			this.lblWertentwicklungFKP.Text = "";

			this.setVisualStyle();
			this.registerKeyEventHandler(this);

			// Fills the binding source that the designer attached to cbProduktlinie, which uses
			// Key as its value, so the combo's Value is the Produktlinie enum member that
			// cbProduktlinie_SelectedIndexChanged casts back.
			foreach (var enumItem in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Produktlinie)))
			{
				this.bindingProduktlinie.Add(enumItem);
			}

			this.infoButton1.Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
		}

		/// <summary>
		/// Gruppe Nettorenditevergleich befüllen.
		/// </summary>
		protected override void setGroupBoxNettorenditeVergleich()
		{
			// Re-read on every fill, so the handlers always work on the scenario that was shown
			// last.
			this.szenarioCL = (RuerupSzenarioCL)this.Kunde.getSzenario();

			// Hinweis zur Mindestaufschubdauer
			if (this.firstStart)
			{
				// Counts the whole years of the savings phase of the private pension, from its
				// insurance start to its pension start year, with monthly payments.
				IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.versorgungswegKlassischeRente.getVersicherungsbeginnVI(), this.versorgungswegKlassischeRente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.monatlich);
				ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
				int aufschubdauerAnsparphaseInJahren = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

				// Fall 1: Aufschubdauer <12 Jahre, ausser bei sofort
				if ((this.versorgungswegKlassischeRente.getProduktVariante() != ProduktVariante.Sofort) && (aufschubdauerAnsparphaseInJahren < 12))
				{
					// The threshold depends on the variant. A non-Sofort variant with 11 years
					// gets the hint (11 < 12), while a Sofort variant with 11 years does not. A
					// Sofort variant with 9 years does (9 < 10).
					this.openInfoBox("InfoBasisrentenRechnerMindestaufschubdauer", "Mindestaufschubdauer", "Mindestaufschubdauer");
				}
				// Fall 2: sofort, Aufschubdauer <10 Jahre
				else if ((aufschubdauerAnsparphaseInJahren < 10) && (this.versorgungswegKlassischeRente.getProduktVariante() == ProduktVariante.Sofort))
				{
					this.openInfoBox("InfoBasisrentenRechnerMindestaufschubdauer", "Mindestaufschubdauer", "Mindestaufschubdauer");
				}

				// Cleared after the check, so the deferral hint can appear at most once in the
				// life of this control.
				this.firstStart = false;
			}

			// Wertentwicklung Text zurücksetzen
			this.lblWertentwicklungFKP.Text = "";
			this.cbProduktlinie.Value = this.szenarioCL.getProduktlinie();
			// The list is rebuilt on each fill, so calling this method again adds no duplicate
			// entries.
			this.cbWertentwicklung.Items.Clear();

			this.cbWertentwicklung.Items.Add(new ValueListItem("1 %"));
			this.cbWertentwicklung.Items.Add(new ValueListItem("4 %"));
			this.cbWertentwicklung.Items.Add(new ValueListItem("6 %"));
			this.cbWertentwicklung.Items.Add(new ValueListItem("8 %"));
			// The "0.# %" format multiplies by 100, so a stored 0.04 becomes "4 %" and matches the
			// list item. A stored value that is not one of the four entries has no matching item
			// in the list.
			this.cbWertentwicklung.Value = this.szenarioCL.getWertentwicklung().getWertentwicklungAllgemein().ToString("0.# %");

			// For the FlexiblerKapitalplan variant, lblPrivateRente keeps whatever text it already
			// had.
			if (this.versorgungswegKlassischeRente.getProduktVariante() != ProduktVariante.FlexiblerKapitalplan)
			{
				this.lblPrivateRente.Text = this.versorgungswegKlassischeRente.getProdukt() + " (" + this.versorgungswegKlassischeRente.getAnteilFENTATIAFonds().ToString("0%") + " FENTATIA)";
				// new decimal(1, 0, 0, false, 2) is 0.01, that is 1 %. With the SofortSonstige
				// variant and 1 % assumed growth, the private row gets an asterisk and the
				// footnote label is filled. Otherwise the footnote stays empty because it was
				// reset above.
				if ((this.versorgungswegKlassischeRente.ProduktVariante == ProduktVariante.SofortSonstige) && (this.szenarioCL.getWertentwicklung().getWertentwicklungAllgemein() == new decimal(1, 0, 0, false, 2)))
				{
					this.lblPrivateRente.Text += " *";
					this.lblWertentwicklungFKP.Text = "* unterstellte Wertentwicklung beim Flexiblen Kapitalplan: 2 %";
				}
			}

			// Infos zum Produkt mit Fondstyp
			this.lblBasisrente.Text = this.versorgungsWegBasisrente.getProdukt() + " (" + this.versorgungsWegBasisrente.getAnteilFENTATIAFonds().ToString("0%") + " FENTATIA)";

			this.grpVergleichNettorendite.Visible = true;

			// Texte anpassen
			this.lblBruttobeitrag.Text = "Bruttobeitrag p.M. " + this.versorgungsWegBasisrente.getVersicherungsbeginnVI().getYear();
			this.lblNettobeitrag.Text = "Nettobeitrag p.M. " + this.versorgungsWegBasisrente.getVersicherungsbeginnVI().getYear();

			this.lblBruttoRente.Text = "Bruttorente p.M. " + this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();
			this.lblNettorente.Text = "Nettorente p.M. " + this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear();

			// Werte Unterbau

			if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.Rendite)
			{
				// The same Produktauswahl choice drives the first column of both rows and the
				// chart, so all three show either net return or efficiency, never a mix.
				this.neNettorenditeBasisrente.Value = this.versorgungsWegBasisrente.getNettorendite();
			}
			else
			{
				this.neNettorenditeBasisrente.Value = this.versorgungsWegBasisrente.getWirkungsgrad();
			}

			this.neBruttoBeitragBasisRente.Value = this.versorgungsWegBasisrente.getBruttobeitrag();
			this.neNettoBeitragBasisRente.Value = this.versorgungsWegBasisrente.getNettobeitrag();

			this.neBruttoRenteBasisrente.Value = this.versorgungsWegBasisrente.getBruttorente();
			this.neNettoRenteBasisrente.Value = this.versorgungsWegBasisrente.getNettorente();

			// Private Rente
			if (this.szenario.getProduktauswahl() == Produktvergleichsauswahl.Rendite)
			{
				this.neNettorenditeKlassischeRV.Value = this.versorgungswegKlassischeRente.getNettorendite();
			}
			else
			{
				this.neNettorenditeKlassischeRV.Value = this.versorgungswegKlassischeRente.getWirkungsgrad();
			}

			this.neBruttoBeitragKlassischeRV.Value = this.versorgungswegKlassischeRente.getBruttobeitrag();
			this.neNettoBeitragKlassischeRV.Value = this.versorgungswegKlassischeRente.getNettobeitrag();

			this.neBruttoRentePrivateRente.Value = this.versorgungswegKlassischeRente.getBruttorente();
			this.neNettoRentePrivateRente.Value = this.versorgungswegKlassischeRente.getNettorente();

			// Both the button and its label follow one application setting, so they are shown or
			// hidden together.
			this.btnRenteErfassen.Visible = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();
			this.label8.Visible = Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().isShowButtonAblaufleistung();

			// Tariferfassung nicht anzeigen
			this.lblTariffinder.Visible = false;
			// Tariff finder controls are hidden on every fill, whatever their designer state.
			this.btnTariffinderBasisrente.Visible = false;
			this.btnTariffinderPrivateRente.Visible = false;

			// Grafik

			IListJN<IChartNettoRenditeAuswahlItem> production = new ListJN<IChartNettoRenditeAuswahlItem>();
			// The chart receives the basis pension first and the private pension second.
			production.add(this.versorgungsWegBasisrente);
			production.add(this.versorgungswegKlassischeRente);
			this.cylinderColumnChart3DNettoRendite1.setData(production, true, this.szenario.getProduktauswahl());
		}

		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected override void btnBasisrenteRechner_Click(object sender, EventArgs e)
		{
			// Detailmaske öffnen
			var b = new ErfassungBasisrente(this.versorgungsWegBasisrente, eBeratungsauswahl.Detailberatung);

			// The dialog edits the basis pension path directly, and nothing on this screen is
			// refreshed after it closes.
			b.ShowDialog();
		}

		/// <summary>
		/// Klassische Rente Rechner klicken.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected override void btnKlassischeRenteRechner_Click(object sender, EventArgs e)
		{
			var erfassung = new ErfassungPrivateRente(this.versorgungswegKlassischeRente, eBeratungsauswahl.Detailberatung, this.szenarioCL.getProduktlinie());
			erfassung.ShowDialog();
		}

		/// <summary>
		/// Button Beitragserfassung klicken.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected override void btnBeitragsErfassung_Click(object sender, EventArgs e)
		{
			// Lets the user pick one of the two paths in a selection dialog, then opens the
			// matching detail editor. Cancelling or closing the dialog with any result other than
			// OK does nothing.
			IListJN<VersorgungswegRente> versorgungsWege = new ListJN<VersorgungswegRente>();

			// basisrente / private rente
			versorgungsWege.add(this.versorgungsWegBasisrente);
			versorgungsWege.add(this.versorgungswegKlassischeRente);

			var beitragsErfassung = new Beitragserfassung(versorgungsWege);
			DialogResult result = beitragsErfassung.ShowDialog(this);
			beitragsErfassung.Dispose();

			if (result != DialogResult.OK)
			{
				return;
			}

			// Any chosen path that is not a VersorgungsWegBasisrente falls through to the private
			// pension editor.
			if (beitragsErfassung.getVersorgungswegGewaehlt() is VersorgungsWegBasisrente)
			{
				var a = new ErfassungBasisrente(this.versorgungsWegBasisrente, eBeratungsauswahl.Detailberatung);
				a.ShowDialog();
				return;
			}

			var klasRente = new ErfassungPrivateRente(this.versorgungswegKlassischeRente, eBeratungsauswahl.Detailberatung, this.szenarioCL.getProduktlinie());
			klasRente.ShowDialog();
		}

		/// <summary>
		/// Höchstbeitragsberechnung
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected override void btnHoechstbeitrag_Click(object sender, EventArgs e)
		{
			var erfassung = new InfoBasisrenteHoechstBeitrag(this.versorgungsWegBasisrente, "InfoKuerzungsbetrag", true);
			erfassung.ShowDialog(this);
		}

		/// <summary>
		/// Info angenommene Wertentwicklung.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void infoButton1_Click(object sender, EventArgs e)
		{
			this.openInfoBox("InfoAngenommeneWertentwicklung", "angenommene Wertentwicklung", "Info angenommene Wertentwicklung");
		}

		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void cbWertentwicklung_SelectedIndexChanged(object sender, EventArgs e)
		{
			// While the updating flag is set, value changes come from code rather than the user,
			// so the scenario is left untouched.
			if (this.updating)
			{
				return;
			}

			decimal oldWertentwicklung;
			var newWertentwicklung = this.ConvertToDecimal(this.cbWertentwicklung.Value.ToString());
			// The old value is read before the new one is written, so the comparison below can
			// tell whether the setting really changed.
			oldWertentwicklung = this.szenarioCL.getWertentwicklung().getWertentwicklungAllgemein();

			// Wertentwicklung setzen
			this.szenarioCL.getWertentwicklung().setWertentwicklungAllgemein(newWertentwicklung);

			// Dirty-Flag setzen, wenn Wert sich geändert hat
			if (oldWertentwicklung != newWertentwicklung)
			{
				// Both paths are marked dirty, because the assumed growth applies to both. An
				// unchanged value leaves them as they are, but DataUpdated still runs.
				this.szenarioCL.getVersorgungsWegBasisrente().setDirty(true);
				this.szenarioCL.getVersorgungswegKlassischeRente().setDirty(true);
			}

			// Alles update, damit die jeweiligen Chart- und Berechnungswerte neu gesetzt werden
			this.DataUpdated();
		}

		/// <summary>
		/// Wandelt Anzeigetext in Dezimalwert um
		/// </summary>
		/// <param name="s"></param>
		/// <returns></returns>
		private decimal ConvertToDecimal(string s)
		{
			// Strips the percent sign and parses what is left. For example, "6 %" becomes "6 ",
			// which parses to 6 and returns 0.06. If parsing fails, d stays 0 and the result is 0.
			decimal d;
			decimal.TryParse(s.Replace("%", string.Empty), out d);

			return d / 100M;
		}

		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected override void btnVorsorgeaufwendungen_Click(object sender, EventArgs e)
		{
			// The wait cursor covers only the building of the adapter and screen; it is reset
			// before the modal dialog opens.
			this.Cursor = Cursors.WaitCursor;

			// Adapter erstellen/holen
			var vorsoraAdapter = new InputVorsorgeaufwendungen(this.Kunde, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), VorsorgeaufwendungenBeitraege.Rentenversicherung);

			// Unlike the deferral check, these time data come from the basis pension path. Its
			// savings-phase end year and its number of payments in that year select the
			// current-year savings amount.
			IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.versorgungsWegBasisrente.getVersicherungsbeginnVI(), this.versorgungsWegBasisrente.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.monatlich);
			ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);

			// sparbeitrag zuweisen
			vorsoraAdapter.setSparleistungBasisrente(this.versorgungsWegBasisrente.getSparleistungAktuellesJahrAsBetrag(zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()));
			vorsoraAdapter.getSparleistungBasisrente().setAnzahlJahreKonstantAmEnde(4); // 4 Jahre konstant
			vorsoraAdapter.getSparleistungBasisrente().setAnzahlMonateLetztesJahr(12); // 12 Monate im letzten Jahr

			// Maske Vorsorgeaufwendungen
			VorsorgeaufwendungenScreenNeu screenVorsorgeaufwendungen = new VorsorgeaufwendungenScreenNeu(vorsoraAdapter, false, true, this.szenarioCL.getVersorgungsWegBasisrente().getVersorgungsweg().getVersorgungVI().getAnsparphase());
			screenVorsorgeaufwendungen.Titel = VorsorgeaufwendungenTexte.varTitelBasisrente();

			this.Cursor = Cursors.Default;

			screenVorsorgeaufwendungen.ShowDialog(this);
		}

		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void cbProduktlinie_SelectedIndexChanged(object sender, EventArgs e)
		{
			// A null Value, when nothing is selected, leaves the scenario unchanged; otherwise the
			// chosen product line is written into the scenario.
			if (this.cbProduktlinie.Value != null)
			{
				this.szenarioCL.setValues((Produktlinie)this.cbProduktlinie.Value);
			}
		}

		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void detailButtonGNRIllustration_Click(object sender, EventArgs e)
		{
			Common.GNRIllustrationUIProvider.ShowReport(this.Kunde, this);
		}
	}
}
