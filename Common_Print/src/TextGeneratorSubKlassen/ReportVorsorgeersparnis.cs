/*
 * Reads the client from the report basis and runs a tax-saving calculation and a provision-saving
 * calculation on it. The results are written into template placeholders and two exported chart
 * images. The tax-saving output controls whether the savings section is shown, fills the monthly
 * and total euro figures and feeds the first chart. The provision-saving output feeds the
 * net-pension comparison chart. Each monthly figure is the annual value for the year of the
 * calculation date divided by 12. Married clients add a spouse input and a spouse pension
 * placeholder.
 */
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using ZaldeNor.Vorsorgeersparnis.Input;
using Common_Base.Application;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Vorsorgeersparnis;
using Common_Core.Model.Adapter.Vorsorgeersparnis.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using EvraRia.Util;
using Common_Print.TextGenerators;

namespace Common_Print.TextGeneratorSubKlassen
{
    /// <summary>
    /// Fills the tax- and social-insurance-saving placeholders and the two related charts.
    /// </summary>
    public sealed class ReportVorsorgeersparnis
    {
        /// <summary>
        /// Holds the client for the current report. It is overwritten at the start of every
        /// PrintData call, and only PrintData reads it.
        /// </summary>
        private Kunde kunde;

        /// <summary>
        /// Runs the whole report part in one pass. The client has to be loaded first because both
        /// calculation inputs and all the pension lookups are built from it. After that, the
        /// placeholder writes and chart exports depend only on values computed earlier in this
        /// method.
        /// </summary>
        public void PrintData(TXTextGenReportBasis textGenReportBasis)
        {
            kunde = textGenReportBasis.getKunde();

            // Tabelle: Förderbetrag
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(kunde);
            // The tax-saving service is created once, and its single output object serves every
            // tax placeholder and the first chart, so all of them come from the same calculation.
            SteuerersparnisService serservice = new SteuerersparnisService(inputSteuerersparnis);
            IOutputSteuerersparnis outputse = serservice.getOutputSteuerersparnis();

            // The savings of the year containing the calculation date. This decides whether the
            // savings section is shown, and it is reused divided by 12 as the monthly figure.
            decimal summeErsparnisAktuell =
                ListHelper.getJahresWertBetragDatum(outputse.getGesamtersparnis(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum());

            // Everything between the start and end markers is hidden when the current-year saving
            // is zero or negative. For example, an annual value of -120 hides the section, while
            // 0.01 keeps it.
            textGenReportBasis.hideTxCTextConditional("<varKVErsparnisStart>", "<varKVErsparnisEnde>",
                summeErsparnisAktuell <= 0);

            // Vorsorgeersparnis: VER
            IInputVorsorgeersparnis inputVorsorgeersparnisVI =
                new InputVorsorgeersparnis(kunde, VIPA.VI);
            // Stays null for single clients. The service therefore gets no spouse input.
            IInputVorsorgeersparnis inputVorsorgeersparnisPA = null;
            // Defaults to the general old-age provision label. The statutory pension insurance
            // label is used only when no insured person is in a Versorgungswerk, which means
            // neither spouse when married.
            string boxUeberschriftVER = "gesetzl. Alterssicherung";

            // Married clients get a second input for the spouse, and both persons must avoid a
            // Versorgungswerk for the statutory label to apply.
            if (kunde.isVerheiratet())
            {
                inputVorsorgeersparnisPA = new InputVorsorgeersparnis(kunde, VIPA.PA);
                // For example, if the client is in a Versorgungswerk and the spouse is not, the
                // condition fails and the general label stays.
                if (kunde.getInteressent().getPflichtversorgung() != Pflichtversorgung.Versorgungswerk
                    && kunde.getEhegatte().getPflichtversorgung() != Pflichtversorgung.Versorgungswerk)
                {
                    boxUeberschriftVER = "gesetzl. Rentenversicherung";
                }
            }
            else
            {
                // Single client: only the client's own mandatory provision decides the label.
                if (kunde.getInteressent().getPflichtversorgung() != Pflichtversorgung.Versorgungswerk)
                {
                    boxUeberschriftVER = "gesetzl. Rentenversicherung";
                }
            }

            // When the client is single, the spouse argument passed here is null.
            VorsorgeersparnisService
                vorsorgeersparnisService = new VorsorgeersparnisService(inputVorsorgeersparnisVI,
                    inputVorsorgeersparnisPA);

            // Variablen
            textGenReportBasis.setTxCTextIfExists("<varSteuersatzImAlter>",
                FormatJN.ProzentWert(inputVorsorgeersparnisVI.getSteuersatzImAlter()));
            // Writes the heading chosen by the branches above.
            textGenReportBasis.setTxCTextIfExists("<varBezeichnungAltersversorgung>",
                boxUeberschriftVER);

            // Monthly figure: the annual value for the calculation year is divided by 12 as a
            // decimal, and the quotient goes to the formatter without rounding here. For example,
            // an annual value of 1,200 gives 100, and 1,000 gives 83.333….
            textGenReportBasis.setTxCTextIfExists("<varSteuerersparnisAlterseinkuenftegesetzRelevantAktuellesJahr/12>",
                FormatJN.EUROWert(ListHelper.getJahresWertBetragDatum(outputse.getSteuerersparnisAlterseinkuenftegesetzRelevant(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum())/12));

              // Total figures are passed on as the output returns them, without any division.
              textGenReportBasis.setTxCTextIfExists("<varSteuerersparnisAlterseinkuenftegesetzGesamtRelevant>",
                FormatJN.EUROWert(outputse.getSteuerersparnisAlterseinkuenftegesetzGesamtRelevant()));

            // The same annual KV/PV saving is fetched again further down to decide the chart flag.
            textGenReportBasis.setTxCTextIfExists("<varSteuerersparnisKVPVBeitraegeAktuellesJahr/12>",
                FormatJN.EUROWert(ListHelper.getJahresWertBetragDatum(outputse.getSteuerersparnisKVPVBeitraege(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum())/12));

            textGenReportBasis.setTxCTextIfExists("<varSteuerersparnisKVPVBeitraegeGesamt>",
                FormatJN.EUROWert(outputse.getSteuerersparnisKVPVBeitraegeGesamt()));

            // This is the monthly share of the current-year GKV burden. The annual value is
            // compared against the KV/PV saving before the chart is drawn.
            textGenReportBasis.setTxCTextIfExists("<varBelastungErhoehungGKVAktuellesJahr/12>",
                FormatJN.EUROWert(ListHelper.getJahresWertBetragDatum(outputse.getBelastungErhoehungGKV(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum())/12));

            textGenReportBasis.setTxCTextIfExists("<varBelastungErhoehungGKVGesamt>",
                FormatJN.EUROWert(outputse.getBelastungErhoehungGKVGesamt()));

            // Reuses the value that controlled the hidden section, so the shown monthly total
            // matches that decision. For example, 2,400 a year shows as 200.
            textGenReportBasis.setTxCTextIfExists("<varGesamtersparnisAktuellesJahr/12>",
                FormatJN.EUROWert(summeErsparnisAktuell / 12));
            // Lifetime total of the saving, taken from the output without any division.
            textGenReportBasis.setTxCTextIfExists("<varGesamtersparnisGesamt>",
                FormatJN.EUROWert(outputse.getGesamtersparnisGesamt()));

            // The client's statutory pension per month is the gross start-year pension divided by
            // 12.
            if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.VI))
            {
                // Uses the first statutory old-age pension entry. hatGesetzlicheAltersrente guards
                // get(0) against an empty list.
                textGenReportBasis.setTxCTextIfExists("<varGesetzlicheAltersrenteProMonat_{VI}>",
                    FormatJN.EUROWert(
                        kunde.getVersorgungssituation().getVersorgungsweg(VersorgungswegType.Gesetzliche_Altersrente,
                            VIPA.VI).get(0).getBruttorenteStartJahr()/12));
            }
            else
            {
                // Writes an explicit 0 so the template never keeps a raw placeholder.
                textGenReportBasis.setTxCTextIfExists("<varGesetzlicheAltersrenteProMonat_{VI}>",
                    FormatJN.EUROWert(0));
            }

            // The spouse placeholder is written only for married clients. For single clients it is
            // left as it is.
            if (kunde.isVerheiratet())
            {
                // Same first-entry lookup as for the client, but done for the spouse.
                if (kunde.getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.PA))
                {
                    textGenReportBasis.setTxCTextIfExists("<varGesetzlicheAltersrenteProMonat_{PA}>",
                        FormatJN.EUROWert(
                            kunde.getVersorgungssituation()
                                .getVersorgungsweg(VersorgungswegType.Gesetzliche_Altersrente, VIPA.PA)
                                .get(0)
                                .getBruttorenteStartJahr()/12));
                }
                else
                {
                    // Same explicit zero as in the client branch.
                    textGenReportBasis.setTxCTextIfExists("<varGesetzlicheAltersrenteProMonat_{PA}>",
                        FormatJN.EUROWert(0));
                }
            }

            // Vorsorgeersparnis: Charts
            bool showTxCGrafikVerberger = true;

            // Recomputes the annual current-year values already used for the monthly placeholders
            // above, so the chart decision uses the same year as the text.
            decimal summeBelastungErhoehungGKV =
                ListHelper.getJahresWertBetragDatum(outputse.getBelastungErhoehungGKV(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum());
            // Annual KV/PV tax saving for the year of the calculation date.
            decimal summeSteuerErsparnis =
                ListHelper.getJahresWertBetragDatum(outputse.getSteuerersparnisKVPVBeitraege(),
                    AppContextProvider.getApplicationContext().getBerechnungsdatum());

            // The saving part of the chart is hidden when KV/PV savings are not considered, or
            // when the current-year GKV burden exceeds the current-year KV/PV tax saving.
            if (!kunde.getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisKVPVBeitraege()
                || summeBelastungErhoehungGKV > summeSteuerErsparnis)
            {
                // For example, a GKV burden of 300 against a saving of 250 clears the flag, while
                // equal values keep it. The flag goes to the first bar chart. The second chart
                // takes the provision-saving totals for social insurance, tax and net pension in
                // their before and after variants. Each value is divided by 12, the social
                // insurance value is passed for both sides, and the image is exported at 600×450.
                showTxCGrafikVerberger = false;
            }

            // The maximum total saving is passed so the axis scale fits the largest value. The
            // image is exported at 600×300.
            textGenReportBasis.setTxCGrafikIfExists("<IMAGE_GESAMTSTEUERERSPARNISEFFEKT>",
                TeeChartUtil.exportChart(ChartFactory.createBarChartErsparnisVER(
                                             outputse.getSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV(),
                                             outputse.getSteuerersparnisKVPVBeitraegeNachBelastungGKV(),
                                             outputse.getBelastungErhoehungGKVRelevant(),
                                             showTxCGrafikVerberger, SteuerersparnisUtil.getMaxGesamtErsparnis(kunde)), 600, 300));

                // <IMAGE_NETTORENTENVERGLEICHVER>
            textGenReportBasis.setTxCGrafikIfExists("<IMAGE_NETTORENTENVERGLEICHVER>",
                TeeChartUtil.exportChart(ChartFactory.createBarChartBesteuerungGRV(kunde.isVerheiratet(),
                    (decimal) vorsorgeersparnisService.getOutputVorsorgeersparnis()
                        .getOutputDatenVorsorgeersparnisGesamt()
                        .getSozialversicherungGesetzlicheAltersrente()/12, // für Jahresanzeige ohne /12
                    (decimal) vorsorgeersparnisService.getOutputVorsorgeersparnis()
                        .getOutputDatenVorsorgeersparnisGesamt()
                        .getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG()/12,
                    (decimal) vorsorgeersparnisService.getOutputVorsorgeersparnis()
                        .getOutputDatenVorsorgeersparnisGesamt()
                        .getNettorenteGesetzlicheAltersrente_VorAltEinkG()/12,
                    (decimal) vorsorgeersparnisService.getOutputVorsorgeersparnis()
                        .getOutputDatenVorsorgeersparnisGesamt()
                        .getSozialversicherungGesetzlicheAltersrente()/12,
                    (decimal) vorsorgeersparnisService.getOutputVorsorgeersparnis()
                        .getOutputDatenVorsorgeersparnisGesamt()
                        .getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG()/12,
                    (decimal) vorsorgeersparnisService.getOutputVorsorgeersparnis()
                        .getOutputDatenVorsorgeersparnisGesamt()
                        .getNettorenteGesetzlicheAltersrente_NachAltEinkG()/12),
                    600, 450));
        }
    }
}
