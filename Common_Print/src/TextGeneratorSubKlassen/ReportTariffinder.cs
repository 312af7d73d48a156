/*
 * Fills the tariff-rating section of a report for one pension type, whose label bezeichung forms
 * part of each placeholder name. PrintData decides first whether ratings are shown at all, based
 * on the application setting, the user setting and a print-detail checkbox named after the label.
 * It runs the tariff finder for the customer's scenario and sets visibility flags from the size of
 * the result list. It then writes the weighting factors, the investor-type label, the rating date
 * and newline-joined rank, provider, product and score columns. For the label "BAV" a second
 * finder run with the BOLZ flag inverted drives separate blocks for the two variants, and the
 * placeholder suffix becomes "BAV_BOLZ" when mitBOLZ is true.
 */
using ZaldeNor.Tariffinder.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Print;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Tariffinder;
using Common_Core.Model.Adapter.Tariffinder.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using EvraRia.Util;
using Common_Print.TextGenerators;
using Common_Print.Util;
using System;

using System.Linq;
using System.Text;

using System.Windows.Forms;

namespace Common_Print.TextGeneratorSubKlassen
{
    public sealed class ReportTariffinder
    {
        private Kunde kunde;
        private Kunde getKunde()
        {
            return kunde;
        }


        public void PrintData(TXTextGenReportBasis textGenReportBasis, Rententyp rententyp, string bezeichung, bool mitBOLZ)
        {
            kunde = textGenReportBasis.getKunde();

            // Starts as true (hide); it becomes false only when the tariff finder is licensed,
            // active for the user, and the matching print checkbox exists and is checked.
            bool tariffinderAnzeigeNo = true;
            String bezeichungWeiter = bezeichung;

            // Stays null unless the application has the tariff finder; every later use happens
            // only when tariffinderAnzeigeNo is false, which requires that branch.
            TariffinderService tariffinderService = null;

            if (ConfigManager.getInstance().getApplicationSettings().isHatTarifFinder())
            {
                IInputTarifFinder inputTarifFinder = new InputTarifFinder(kunde.getSzenario().getTariffinderTarife(), rententyp, mitBOLZ);
                tariffinderService = new TariffinderService(inputTarifFinder);

                if (UserConfigManager.getInstance().getCustomSettings().isIstTariffinderAktiv())
                {
                    // The checkbox name is "chk" + label + "Tarife", e.g. "chkBAVTarife" for the
                    // label BAV.
                    PrintSettingsDetail clsPrintDetails = PrintSettingsDetail.getPrintSettingDetail(PrintSettings.getInstance().getPrintSettingsDetailListe(), "chk" + bezeichungWeiter + "Tarife");

                    if (clsPrintDetails != null)
                    {
                        tariffinderAnzeigeNo = !(clsPrintDetails.isChecked());
                    }
                }
            }

            // BAV runs the finder twice, with and without BOLZ, so each variant can be shown or
            // hidden on its own.
            if (bezeichungWeiter == "BAV")
            {
                if (tariffinderAnzeigeNo == false)
                {
                    IInputTarifFinder inputTarifFinder2 = new InputTarifFinder(kunde.getSzenario().getTariffinderTarife(), rententyp, !mitBOLZ);
                    TariffinderService tariffinderService2 = new TariffinderService(inputTarifFinder2);

                    // Each flag is true when its list has no entries: the first for the run
                    // without BOLZ, the second for the run with BOLZ, whichever service performed
                    // it.
                    bool tarifeAnzahlGroesserNull = (mitBOLZ ? tariffinderService2 : tariffinderService).getOutputTarifFinder().getTarifListe().size() <= 0;
                    bool tarifeAnzahlGroesserNull_BOLZ = (mitBOLZ ? tariffinderService : tariffinderService2).getOutputTarifFinder().getTarifListe().size() <= 0;

                    // The shared BAV block gets a true flag only when both runs found nothing.
                    textGenReportBasis.hideTxCTextConditional("<varBAVratingAnzeigeStart>", "<varBAVratingAnzeigeEnde>", tarifeAnzahlGroesserNull && tarifeAnzahlGroesserNull_BOLZ);
                    textGenReportBasis.hideTxCTextConditional("<varBAV_BOLZratingAnzeigeStart>", "<varBAV_BOLZratingAnzeigeEnde>", tarifeAnzahlGroesserNull_BOLZ);
                    textGenReportBasis.hideTxCTextConditional("<varBAVBzMLratingAnzeigeStart>", "<varBAVBzMLratingAnzeigeEnde>", tarifeAnzahlGroesserNull);

                    if (mitBOLZ == true)
                    {
                        // From here on placeholder names use "BAV_BOLZ", so the with-BOLZ call
                        // fills its own placeholder set; tariffinderAnzeigeNo stays false even for
                        // empty lists.
                        bezeichungWeiter += "_BOLZ";
                    }
                }
                else
                {
                    textGenReportBasis.hideTxCTextConditional("<varBAVratingAnzeigeStart>", "<varBAVratingAnzeigeEnde>", true);
                }
            }
            else
            {
                if (tariffinderAnzeigeNo == false)
                {
                    // Outside BAV an empty result list also counts as nothing to show, which also
                    // skips the detail section below.
                    tariffinderAnzeigeNo = tariffinderService.getOutputTarifFinder().getTarifListe().size() <= 0;
                }

                textGenReportBasis.hideTxCTextConditional("<var" + bezeichungWeiter + "ratingAnzeigeStart>", "<var" + bezeichungWeiter + "ratingAnzeigeEnde>", tariffinderAnzeigeNo);
            }

            if (tariffinderAnzeigeNo == false)
            {
                // Flags for the count blocks: "greater than one" gets true for zero or one result,
                // "equal to one" for any count other than 1.
                textGenReportBasis.hideTxCTextConditional("<varAnzahlErgebnisse" + bezeichungWeiter + "GroeßerEinsStart>", "<varAnzahlErgebnisse" + bezeichungWeiter + "GroeßerEinsEnde>", tariffinderService.getOutputTarifFinder().getTarifListe().size() <= 1);
                textGenReportBasis.hideTxCTextConditional("<varAnzahlErgebnisse" + bezeichungWeiter + "GleichEinsStart>", "<varAnzahlErgebnisse" + bezeichungWeiter + "GleichEinsEnde>", tariffinderService.getOutputTarifFinder().getTarifListe().size() != 1);
                // The flag is true while the list is shorter than the scenario's tariff count plus
                // one: with a count of 10, ten results give true and eleven give false.
                textGenReportBasis.hideTxCTextConditional("<varTarifeGesamt" + bezeichungWeiter + "AnzeigeGroeßer11Start>", "<varTarifeGesamt" + bezeichungWeiter + "AnzeigeGroeßer11Ende>", tariffinderService.getOutputTarifFinder().getTarifListe().size() < getKunde().getSzenario().getTariffinderTarife().getAnzahlTarife() + 1);

                textGenReportBasis.setTxCTextIfExists("<varGewichtungSicherheit_" + bezeichungWeiter + ">", FormatJN.ProzentWertShort(getKunde().getSzenario().getTariffinderTarife().getGewichtungsfaktorSicherheit(rententyp)));
                textGenReportBasis.setTxCTextIfExists("<varGewichtungRendite_" + bezeichungWeiter + ">", FormatJN.ProzentWertShort(getKunde().getSzenario().getTariffinderTarife().getGewichtungsfaktorBruttorendite(rententyp)));
                textGenReportBasis.setTxCTextIfExists("<varGewichtungFlexibilitaet_" + bezeichungWeiter + ">", FormatJN.ProzentWertShort(getKunde().getSzenario().getTariffinderTarife().getGewichtungsfaktorFlexibilitaet(rententyp)));
                textGenReportBasis.setTxCTextIfExists("<varGewichtungTransparenz_" + bezeichungWeiter + ">", FormatJN.ProzentWertShort(getKunde().getSzenario().getTariffinderTarife().getGewichtungsfaktorTransparenz(rententyp)));

                string anlageklasse = String.Empty;
                // Each of the five investment strategies maps to the configured label of the class
                // with the same rank; any other value leaves the label empty.
                if (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.SICHERHEIT)
                {
                    anlageklasse = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse1Anlagestrategie();
                }
                else if (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.SICHERWAHRSCHEINLICH)
                {
                    anlageklasse = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse2Anlagestrategie();
                }
                else if (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.AUSGEWOGEN)
                {
                    anlageklasse = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse3Anlagestrategie();
                }
                else if (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.RENTABILITAET)
                {
                    anlageklasse = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse4Anlagestrategie();
                }
                else if (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie() == Anlagestrategie.AKTIV_RENDITEORIENTIERT)
                {
                    anlageklasse = UserConfigManager.getInstance().getAllgemeingueltigeEinstellungen().getBezeichnungen().getKlasse5Anlagestrategie();
                }

                textGenReportBasis.setTxCTextIfExists("<varBezeichnungAnlegertyp_" + bezeichungWeiter + ">", anlageklasse);
                textGenReportBasis.setTxCTextIfExists("<varAnzahlTopTarife_" + bezeichungWeiter + ">", tariffinderService.getOutputTarifFinder().getTarifListe().size().ToString());
                textGenReportBasis.setTxCTextIfExists("<varAnzahlTarifeGesamt_" + bezeichungWeiter + ">", tariffinderService.getOutputTarifFinder().getMaxAnzahlTarife().ToString());
                textGenReportBasis.setTxCTextIfExists("<varStandRating_" + bezeichungWeiter + ">", getKunde().getSzenario().getTariffinderTarife().getStandRating(rententyp).toString("y"));

                StringBuilder strRangAnbieter = new StringBuilder();
                StringBuilder strAnbieterName = new StringBuilder();
                StringBuilder strAnbieterProdukt = new StringBuilder();
                StringBuilder strAnbieterBewertung = new StringBuilder();

                String justRegion = String.Empty;
                // Builds four parallel columns with one row per tariff, joined by newlines so rows
                // line up across the placeholders.
                for (int t = 0; t < tariffinderService.getOutputTarifFinder().getTarifListe().size(); t++)
                {
                    // The separator is empty for the first row, so no column starts with a blank
                    // line.
                    if (t > 0)
                    {
                        justRegion = Environment.NewLine;
                    }

                    strRangAnbieter.Append(justRegion + tariffinderService.getOutputTarifFinder().getTarifListe().get(t).getRang());
                    // Provider names are cut to 21 characters and product names to 22; a
                    // 30-character name keeps its first 21, a shorter one stays whole.
                    strAnbieterName.Append(justRegion + tariffinderService.getOutputTarifFinder().getTarifListe().get(t).getUnternehmen().Substring(0, Math.Min(21, tariffinderService.getOutputTarifFinder().getTarifListe().get(t).getUnternehmen().Length)));
                    strAnbieterProdukt.Append(justRegion + tariffinderService.getOutputTarifFinder().getTarifListe().get(t).getTarifBezeichnung().Substring(0, Math.Min(22, tariffinderService.getOutputTarifFinder().getTarifListe().get(t).getTarifBezeichnung().Length)));
                    // The total score is printed with one decimal place through the "N1" format.
                    strAnbieterBewertung.Append(justRegion + tariffinderService.getOutputTarifFinder().getTarifListe().get(t).getNoteGesamt().ToString("N1"));
                }

                textGenReportBasis.setTxCTextIfExists("<varRangAnbieter_" + bezeichungWeiter + ">", strRangAnbieter.ToString());
                textGenReportBasis.setTxCTextIfExists("<varAnbieterName_" + bezeichungWeiter + ">", strAnbieterName.ToString());
                textGenReportBasis.setTxCTextIfExists("<varAnbieterProdukt_" + bezeichungWeiter + ">", strAnbieterProdukt.ToString());
                textGenReportBasis.setTxCTextIfExists("<varAnbieterBewertung_" + bezeichungWeiter + ">", strAnbieterBewertung.ToString());
            }
        }
    }
}
