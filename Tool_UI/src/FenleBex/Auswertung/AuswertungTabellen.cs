/*
 * Prepares the evaluation-tables view for a FenleBex scenario. A tax-savings calculator is built
 * from the customer, and its figures are used to look up the basis-pension route, the
 * classic-pension route and the full list of pension products. From these, the method labels the
 * ten recommended-product entries with product name plus phase suffix. It then hides and deselects
 * all ten entries and shows and selects again only those whose product is marked for
 * implementation. Last, it hands each designer check box to setBindings together with its entry,
 * so that call sees the final Text, Visible and Selected values.
 */
using Common_Core.Model;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Base_Calc.Util;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Steuerersparnis.Input;
using Tool_Core.FenleBex.Model.SzenarioDaten;
using Common_UI.Auswertung;

namespace Tool_UI.FenleBex.Auswertung
{
	 public partial class AuswertungTabellen : AuswertungTabellenBase
	 {

		  /// <summary>
		  /// InitializeComponent creates the ten check boxes, the flow panel and its vertical
		  /// layout manager; the check box fields stay null until it has run, and the setBindings
		  /// calls at the end of customInitialization pass them on.
		  /// </summary>
		  public AuswertungTabellen()
		  {
				InitializeComponent();
		  }

		  /// <summary>
		  /// Runs in four stages that depend on each other: label entries, reset all flags, set
		  /// flags per product type, then bind. Moving the reset after the loop would hide every
		  /// entry again.
		  /// </summary>
		  protected override void customInitialization()
		  {
				// Base setup runs before any entry here is relabelled, hidden or bound.
				base.customInitialization();

				// The cast assumes this view is only used with a FenleBex scenario. Any other
				// scenario type throws InvalidCastException here.
				FenleBexSzenario szenario = (FenleBexSzenario)Kunde.getSzenario();

				// The customer feeds the input object, the input feeds the service, and the
				// service yields the output calculator; rechner is then the source of every figure
				// passed to the route and product lookups below.
				IInputSteuerersparnis steuerersparnis = new InputSteuerersparnis(Kunde);
				SteuerersparnisService sesService = new SteuerersparnisService(steuerersparnis);
				ZaldeNor.Steuerersparnis.Output.IOutputSteuerersparnis rechner = sesService.getOutputSteuerersparnis();

				// The "I" labels are written only when a DVPKPF route is selected; when the getter
				// returns null, both "I" entries keep whatever Text they already had.
				if (szenario.getAusgewaehltenVersorgungsWeg_DVPKPF() != null)
				{
					 Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Text =
						  szenario.getAusgewaehltenVersorgungsWeg_DVPKPF().getProdukt() +
						  " - Ansparphase";
					 Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Text =
						  szenario.getAusgewaehltenVersorgungsWeg_DVPKPF().getProdukt() +
						  " - Leistungsphase";
				}

				// Same rule for the UKDZ route and the two "II" entries; each branch calls its
				// getter twice more, once per label.
				if (szenario.getAusgewaehltenVersorgungsWeg_UKDZ() != null)
				{
					 Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Text =
						  szenario.getAusgewaehltenVersorgungsWeg_UKDZ().getProdukt() +
						  " - Ansparphase";
					 Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Text =
						  szenario.getAusgewaehltenVersorgungsWeg_UKDZ().getProdukt() +
						  " - Leistungsphase";
				}

				// The basis route is looked up with four calculator figures: the year value of
				// getGesamtersparnis at the insurance start (getVersicherungsbeginnVI) of the
				// basis route, and three further results. The same lookup is repeated in full for
				// the Leistungsphase label.
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Text =
					 szenario.getVersorgungsWegBasisrente(
						  ListHelper.getJahresWertBetragDatum(rechner.getGesamtersparnis(),
						  szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
						  rechner.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
						  rechner.getSteuerersparnisAlterseinkuenftegesetz(),
						  rechner.getGesamtErsparnisSchnitt()
					 ).getProdukt() +
					 " - Ansparphase";

				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Text =
					 szenario.getVersorgungsWegBasisrente(
						  ListHelper.getJahresWertBetragDatum(rechner.getGesamtersparnis(),
						  szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
						  rechner.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
						  rechner.getSteuerersparnisAlterseinkuenftegesetz(),
						  rechner.getGesamtErsparnisSchnitt()
					 ).getProdukt() +
					 " - Leistungsphase";

				// The classic-pension lookup gets the same four arguments, including the date from
				// the basis route, and is repeated for its Leistungsphase label. Riester entries
				// receive no Text anywhere in this method.
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Text =
					 szenario.getVersorgungswegKlassischeRente(
						  ListHelper.getJahresWertBetragDatum(rechner.getGesamtersparnis(),
						  szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()), 
						  rechner.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
						  rechner.getSteuerersparnisAlterseinkuenftegesetz(),
						  rechner.getGesamtErsparnisSchnitt()
					 ).getProdukt() +
					 " - Ansparphase";

				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Text =
					 szenario.getVersorgungswegKlassischeRente(
						  ListHelper.getJahresWertBetragDatum(rechner.getGesamtersparnis(),
						  szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
						  rechner.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
						  rechner.getSteuerersparnisAlterseinkuenftegesetz(),
						  rechner.getGesamtErsparnisSchnitt()
					 ).getProdukt() +
					 " - Leistungsphase";


				// Resets every entry to hidden before the loop, so a product type that never
				// appears in the list below, or appears only without implementation, stays hidden.
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Visible = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Visible = false;

				// Same reset for Selected; after this block every entry is unselected until the
				// loop sets it.
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Selected = false;
				szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Selected = false;

				// Walks all pension products obtained with the same four calculator arguments.
				// Each product sets Selected and Visible of both phase entries of its group to
				// isUmsetzung(). Example: one PENSIONSKASSE product with isUmsetzung() true leaves
				// both "I" entries selected and visible, while all other groups stay at false from
				// the reset.
				foreach (VersorgungswegRente vWegRente in szenario.getRentenProdukteAlle(
					 ListHelper.getJahresWertBetragDatum(rechner.getGesamtersparnis(),
					 szenario.getVersorgungsWegBasisrente().getVersicherungsbeginnVI()),
					 rechner.getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
					 rechner.getSteuerersparnisAlterseinkuenftegesetz(),
					 rechner.getGesamtErsparnisSchnitt()))
				{
					 // Only the listed Rententyp values are handled; any other type falls through
					 // the switch and leaves the entries as the reset left them.
					 switch (vWegRente.getRententyp())
					 {
						  // Basis-pension products control the two BASISRENTE entries.
						  case Rententyp.BASISRENTE:
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Selected = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Selected = vWegRente.isUmsetzung();

								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE").Visible = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE").Visible = vWegRente.isUmsetzung();
								break;
						  // Three types share the "I" entries, so if several such products occur,
						  // the last one in the list decides. Example: DIREKTVERSICHERUNG with
						  // true followed by PENSIONSFONDS with false leaves both "I" entries
						  // hidden and unselected.
						  case Rententyp.DIREKTVERSICHERUNG:
						  case Rententyp.PENSIONSKASSE:
						  case Rententyp.PENSIONSFONDS:
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Selected = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Selected = vWegRente.isUmsetzung();

								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I").Visible = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I").Visible = vWegRente.isUmsetzung();
								break;
						  // UNTERSTUETZUNGSKASSE and TREUHAND share the "II" entries with the same
						  // last-one-wins rule as the "I" group.
						  case Rententyp.UNTERSTUETZUNGSKASSE:
						  case Rententyp.TREUHAND:
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Selected = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Selected = vWegRente.isUmsetzung();

								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II").Visible = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II").Visible = vWegRente.isUmsetzung();
								break;
						  // Private-pension products control the PRIVATE_RENTE entries that were
						  // labelled from the classic-pension route above.
						  case Rententyp.PRIVATE_RENTE:
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Selected = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Selected = vWegRente.isUmsetzung();

								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE").Visible = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE").Visible = vWegRente.isUmsetzung();
								break;
						  // Riester products set only Selected and Visible here; their entries
						  // keep the Text they already had.
						  case Rententyp.RIESTERRENTE:
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Selected = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Selected = vWegRente.isUmsetzung();

								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE").Visible = vWegRente.isUmsetzung();
								szenario.getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE").Visible = vWegRente.isUmsetzung();
								break;
					 }
				}

				// Pairs each designer check box with the entry of the same product and phase. The
				// _DVPKPF boxes take the "I" keys and the _UKDZ boxes take the "II" keys, matching
				// the route labels set at the top.
				setBindings(this.chkBasisrenteAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_ANSPARPHASE"));
				setBindings(this.chkBasisrenteLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BASISRENTE_LEISTUNGSPHASE"));
				setBindings(this.chkBAVAnsparphase_DVPKPF, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE I"));
				setBindings(this.chkBAVLeistungsphase_DVPKPF, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE I"));
				// The UKDZ check boxes are paired with the "II" entries, whose labels are set only
				// when a UKDZ route exists.
				setBindings(this.chkBAVAnsparphase_UKDZ, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE II"));
				setBindings(this.chkBAVLeistungsphase_UKDZ, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("BAV_LEISTUNGSPHASE II"));
				// The Riester boxes are handed entries that this method never labels, so their
				// text comes from the data model or the designer.
				setBindings(this.chkRiesterAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_ANSPARPHASE"));
				setBindings(this.chkRiesterLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("RIESTER_LEISTUNGSPHASE"));
				setBindings(this.chkPrivateAnsparphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_ANSPARPHASE"));
				setBindings(this.chkPrivateLeistungsphase, Kunde.getSzenario().getAuswertungTabellenData().getAnalyseEmpfohleneVorsorgeProdukte("PRIVATE_RENTE_LEISTUNGSPHASE"));
		  }
	 }
}
