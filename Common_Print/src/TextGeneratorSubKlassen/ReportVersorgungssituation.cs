/*
 * Fills the Versorgungssituation part of a TXTextGenReportBasis report for the customer that
 * report supplies. PrintData stores that Kunde in a field and sets the section flags and one
 * percentage placeholder. It then runs the layer helper for Schicht1, Schicht2, Schicht3 and an
 * unfiltered pass, and the product helper for Renten and Kapital. This runs first for VIPA.VI and
 * again for VIPA.PA only when isVerheiratet() returns true. Both helpers filter the customer's
 * VersorgungswegBestand entries by a list of VersorgungswegType values and build marker names from
 * their string arguments. They write one newline-separated string per table column, so row
 * positions line up across columns.
 */
using System;
using System.Text;
using Common_Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Print.TextGenerators;

namespace Common_Print.TextGeneratorSubKlassen
{
    public sealed class ReportVersorgungssituation
    {
        /// <summary>
        /// Set at the start of PrintData and read by both private helpers through getKunde. Nothing
        /// resets it, so it keeps the customer of the last call.
        /// </summary>
        private Kunde kunde;

        private Kunde getKunde()
        {
            return kunde;
        }

        public void PrintData(TXTextGenReportBasis textGenReportBasis)
        {
            // This must come before every other step, since each later step reads the customer
            // through getKunde().
            kunde = textGenReportBasis.getKunde();

            // +--------------------------------------------------------------------------------
            //  Versorgungssituation: Text
            // +--------------------------------------------------------------------------------

            // Beratungsprozess: Varianten
            textGenReportBasis.hideTxCTextConditional("<varOhneOderTeilweiserKapitalerhaltStart>",
                "<varOhneOderTeilweiserKapitalerhaltEnde>",
                getKunde().getVersorgungssituation().getKapitalverrentung().getKapitalVerrentungsArt() ==
                KapitalVerrentungsArt.KapitalerhaltungSofort_LAK);
            // Both Kapitalerhalt section pairs take their flag from the same comparison with
            // KapitalerhaltungSofort_LAK, one with == and one with !=. For any
            // KapitalVerrentungsArt, exactly one pair gets true and the other gets false.
            textGenReportBasis.hideTxCTextConditional("<varVollstaendigerKapitalerhaltStart>",
                "<varVollstaendigerKapitalerhaltEnde>",
                getKunde().getVersorgungssituation().getKapitalverrentung().getKapitalVerrentungsArt() !=
                KapitalVerrentungsArt.KapitalerhaltungSofort_LAK);

            // Shows the complement of the Kapitalerhaltung share: a Prozentsatz of 0.3 passes 1 -
            // 0.3 = 0.7 to ProzentWert.
            textGenReportBasis.setTxCTextIfExists("<varKapitalVerzehrAnteil>", FormatJN.
                ProzentWert(1 -
                            getKunde().getVersorgungssituation().getKapitalverrentung()
                                .getKapitalverrentungProzentsatzKapitalerhaltung()));


            // Versorgungssituation: Hinweis fehlender Versorgungswege
            textGenReportBasis.hideTxCTextConditional("<varVersSitStart>", "<varVersSitEnde>",
                getKunde().getVersorgungssituation().getVersorgungswegListe().size() == 0);
            // The Renten and Kapital flags look only at entries whose type is in the matching
            // EnumHelper list, passing false as the product helper does. Each flag is true when
            // that filtered list is empty.
            textGenReportBasis.hideTxCTextConditional("<varBestehendeRentenprodukteVorhandenStart>",
                "<varBestehendeRentenprodukteVorhandenEnde>",
                ListUtil.getVersorgungswegBestandListe(
                    getKunde().getVersorgungssituation().getVersorgungswegListe(),
                    EnumHelper.getValuesRentenprodukteReport(), false).size() == 0);

            textGenReportBasis.hideTxCTextConditional("<varBestehendeKapitalprodukteVorhandenStart>",
                "<varBestehendeKapitalprodukteVorhandenEnde>",
                ListUtil.getVersorgungswegBestandListe(
                    getKunde().getVersorgungssituation().getVersorgungswegListe(),
                    EnumHelper.getValuesKapitalprodukte(), false).size() == 0);


            // Schichten-VI-Renten- und Kapital-Versorgungswege

            //VI
            setVersorgungssituationSchichtVIPA(VIPA.VI, "Schicht1", textGenReportBasis);
            setVersorgungssituationSchichtVIPA(VIPA.VI, "Schicht2", textGenReportBasis);
            setVersorgungssituationSchichtVIPA(VIPA.VI, "Schicht3", textGenReportBasis);
            // The empty string selects the helper's unfiltered branch, whose markers have no layer
            // part, e.g. <varVersSitVIStart> and <varTabVersSitVI_Bez>.
            setVersorgungssituationSchichtVIPA(VIPA.VI, string.Empty, textGenReportBasis);
            setVersorgungssituationVIPAProdukt(VIPA.VI, "Renten", textGenReportBasis);
            setVersorgungssituationVIPAProdukt(VIPA.VI, "Kapital", textGenReportBasis);

            //PA
            if (getKunde().isVerheiratet())
            {
                // The same six calls with VIPA.PA address the PA-suffixed markers. When
                // isVerheiratet() is false, none of these markers are touched.
                setVersorgungssituationSchichtVIPA(VIPA.PA, "Schicht1", textGenReportBasis);
                setVersorgungssituationSchichtVIPA(VIPA.PA, "Schicht2", textGenReportBasis);
                setVersorgungssituationSchichtVIPA(VIPA.PA, "Schicht3", textGenReportBasis);
                setVersorgungssituationSchichtVIPA(VIPA.PA, string.Empty, textGenReportBasis);
                setVersorgungssituationVIPAProdukt(VIPA.PA, "Renten", textGenReportBasis);
                setVersorgungssituationVIPAProdukt(VIPA.PA, "Kapital", textGenReportBasis);
            }
        }

        /// <summary>
        /// Fills one table for the entries of the given VIPA. A layer name restricts the entries to
        /// EnumHelper.getValuesSchicht(1, 2 or 3), while an empty varSchicht takes the whole
        /// getVersorgungswegeVIPA list. Markers are built as "&lt;var" + varSchicht + VI/PA +
        /// "Start&gt;", e.g. &lt;varSchicht2VIStart&gt;. Columns are built as "&lt;varTabVersSit" +
        /// varSchicht + VI/PA + suffix, e.g. &lt;varTabVersSitSchicht3PA_RentePM&gt;.
        /// </summary>
        private void setVersorgungssituationSchichtVIPA(VIPA vipa, string varSchicht,
            TXTextGenReportBasis textGenReportBasis)
        {
            int count = 0;

            // Any value other than VIPA.VI maps to "PA".
            string strvipa = vipa == VIPA.VI ? "VI" : "PA";
            string bezeichnungen = string.Empty;
            StringBuilder startjahre = new StringBuilder();
            StringBuilder renten = new StringBuilder();
            StringBuilder steigerungen = new StringBuilder();
            StringBuilder kwBeiAnsparEnde = new StringBuilder();
            StringBuilder kwBeiRentenbeginn = new StringBuilder();
            // Empty for the first entry and set to a newline from the second entry on, so no
            // column starts with a separator.
            string linebreak = string.Empty;

            IListJN<VersorgungswegBestand>
                versorgungswegBestandListe;

            if (!StringUtilJN.isNullOrEmpty(varSchicht))
            {
                // Hole die Versorgungswege für die Schichten
                IListJN<VersorgungswegType> listeVersorgungswege =
                    new ListJN<VersorgungswegType>();

                // These are separate if statements. A non-empty varSchicht matching none of the
                // three names keeps the empty list created above as the filter.
                if (varSchicht == "Schicht1")
                {
                    listeVersorgungswege = EnumHelper.getValuesSchicht(1);
                }
                if (varSchicht == "Schicht2")
                {
                    listeVersorgungswege = EnumHelper.getValuesSchicht(2);
                }
                if (varSchicht == "Schicht3")
                {
                    listeVersorgungswege = EnumHelper.getValuesSchicht(3);
                }

                versorgungswegBestandListe = ListUtil.getVersorgungswegBestandListe(
                    getKunde().getVersorgungssituation().getVersorgungswegeVIPA(vipa),
                    listeVersorgungswege,
                    false);

                // The flag is true when no entry of the selected layer exists for this VIPA.
                textGenReportBasis.hideTxCTextConditional("<var" + varSchicht + strvipa + "Start>",
                    "<var" + varSchicht + strvipa + "Ende>",
                    versorgungswegBestandListe.size() == 0);
            }
            else
            {
                versorgungswegBestandListe =
                    getKunde().getVersorgungssituation().getVersorgungswegeVIPA(vipa);

                textGenReportBasis.hideTxCTextConditional("<varVersSit" + strvipa + "Start>",
                    "<varVersSit" + strvipa + "Ende>",
                    versorgungswegBestandListe.size() == 0);
            }

            foreach (VersorgungswegBestand versorgungswegBestand in versorgungswegBestandListe)
            {
                if (count > 0)
                {
                    linebreak = Environment.NewLine;
                }
                // Every column gets exactly one item per entry, in list order. With three entries,
                // each column reads a, NewLine, b, NewLine, c, so row n of every column belongs to
                // the same entry.
                bezeichnungen = bezeichnungen + linebreak + versorgungswegBestand.getBezeichnung();
                // The start column takes the year of getRentenStartDatum, unlike the product
                // table, which shows getFaellig directly.
                startjahre.Append(linebreak + versorgungswegBestand.getRentenStartDatum().getYear());
                // Schicht3 rows take getBruttoeinnahmen, and all other layers and the unfiltered
                // pass take getBruttorenteStartJahr. Both are divided by 12, so 6000 is shown as
                // 500 after EUROWert formatting.
                if (varSchicht.Equals("Schicht3"))
                {
                    renten.Append(linebreak +
                                  FormatJN.EUROWert(versorgungswegBestand.getBruttoeinnahmen() / 12));
                }
                else
                {
                    renten.Append(linebreak +
                                  FormatJN.EUROWert(versorgungswegBestand.getBruttorenteStartJahr() / 12));
                }
                steigerungen.Append(linebreak +
                                    FormatJN.ProzentWert(versorgungswegBestand.getRentensteigerung()));
                kwBeiAnsparEnde.Append(linebreak +
                                       FormatJN.EUROWert(versorgungswegBestand
                                           .getKapitalwert_AnsparEndJahr()));
                kwBeiRentenbeginn.Append(linebreak +
                                         FormatJN.EUROWert(versorgungswegBestand
                                             .getKapitalwertRentenStartJahr()));
                count++;
            }

            // With no entries the table placeholders stay untouched, and only the section flag
            // above has been set.
            if (count <= 0)
            {
                return;
            }

            textGenReportBasis.setTxCTextIfExists("<varTabVersSit" + varSchicht + strvipa + "_Bez>",
                bezeichnungen);
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + varSchicht + strvipa + "_StartJahr>", startjahre.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + varSchicht + strvipa + "_RentePM>", renten.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + varSchicht + strvipa + "_Steigerung>", steigerungen.ToString());
            // The braces in these two placeholder names are part of the literal marker text.
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + varSchicht + strvipa + "_KapitalWert_{RentenAnsparEndJahr}>",
                kwBeiAnsparEnde.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + varSchicht + strvipa + "_KapitalWert_{RentenStartJahr}>",
                kwBeiRentenbeginn.ToString());
        }

        // Versorgungssituation: Alle Renten- Kapital - Produkte
        private void setVersorgungssituationVIPAProdukt(VIPA vipa, string produkttyp,
            TXTextGenReportBasis textGenReportBasis)
        {
            // Works like the layer helper but filters by product type. It writes six columns under
            // "<varTabVersSit" + produkttyp + "produkte" + VI/PA + suffix, e.g.
            // <varTabVersSitKapitalprodukteVIStartJahr>, and section markers such as
            // <varRentenproduktePAStart>.
            int count = 0;

            string strvipa = vipa == VIPA.VI ? "VI" : "PA";
            string linebreak = string.Empty;
            string bezeichnungen = string.Empty;
            StringBuilder startjahre = new StringBuilder();
            StringBuilder renten = new StringBuilder();
            StringBuilder steigerungen = new StringBuilder();
            StringBuilder kwBeiAnsparEnde = new StringBuilder();
            StringBuilder kwBeiRentenbeginn = new StringBuilder();

            // Stays an empty list when produkttyp is neither "Renten" nor "Kapital".
            IListJN<VersorgungswegType> listeVersorgungswege =
                new ListJN<VersorgungswegType>();

            if (produkttyp == "Renten")
            {
                listeVersorgungswege = EnumHelper.getValuesRentenprodukteReport();
            }

            if (produkttyp == "Kapital")
            {
                listeVersorgungswege = EnumHelper.getValuesKapitalprodukte();
            }

            IListJN<VersorgungswegBestand> versorgungswegBestandListe = ListUtil.getVersorgungswegBestandListe(
                    getKunde().getVersorgungssituation().getVersorgungswegeVIPA(vipa),
                    listeVersorgungswege,
                    false);

            // The flag is true when the customer has no entry of this product type for the given
            // VIPA.
            textGenReportBasis.hideTxCTextConditional("<var" + produkttyp + "produkte" + strvipa + "Start>",
                "<var" + produkttyp + "produkte" + strvipa + "Ende>",
                versorgungswegBestandListe.size() == 0);

            foreach (VersorgungswegBestand versorgungswegBestand in versorgungswegBestandListe)
            {
                if (count > 0)
                {
                    linebreak = Environment.NewLine;
                }
                bezeichnungen = bezeichnungen + linebreak + versorgungswegBestand.getBezeichnung();
                // The start column shows getFaellig as it stands, with no year extraction.
                startjahre.Append(linebreak + versorgungswegBestand.getFaellig());
                // Kapital rows show getBruttoeinnahmen / 12, and Renten rows show
                // getBruttorenteStartJahr / 12.
                if (produkttyp == "Kapital")
                {
                    renten.Append(linebreak +
                                  FormatJN.EUROWert(versorgungswegBestand.getBruttoeinnahmen() / 12));
                }
                else
                {
                    renten.Append(linebreak +
                                  FormatJN.EUROWert(versorgungswegBestand.getBruttorenteStartJahr() / 12));
                }
                steigerungen.Append(linebreak +
                                    FormatJN.ProzentWert(versorgungswegBestand.getRentensteigerung()));
                kwBeiAnsparEnde.Append(linebreak +
                                       FormatJN.EUROWert(versorgungswegBestand
                                           .getKapitalwert_AnsparEndJahr()));

                // An entry whose getFaellig exceeds the year of this VIPA's getRentenbeginnDatum,
                // even by one, gets an empty cell in the last column. The line break is still
                // appended, so later rows stay aligned with the other columns.
                if (versorgungswegBestand.getFaellig() >
                    getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear())
                {
                    kwBeiRentenbeginn.Append(linebreak + String.Empty);
                }
                else
                {
                    kwBeiRentenbeginn.Append(linebreak +
                                             FormatJN.EUROWert(versorgungswegBestand
                                                 .getKapitalwertRentenStartJahr()));
                }

                count++;
            }

            // No entries means none of the six table placeholders is written.
            if (count <= 0)
            {
                return;
            }

            // The Rente/12 placeholder contains the slash literally. KapitalleistungAuszahlung
            // takes the getKapitalwert_AnsparEndJahr column, and KapitalleistungRuhestandsbeginn
            // takes the column with possible empty cells.
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + produkttyp + "produkte" + strvipa + "Bezeichnung>", bezeichnungen);
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + produkttyp + "produkte" + strvipa + "StartJahr>",
                startjahre.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + produkttyp + "produkte" + strvipa + "Rente/12>", renten.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + produkttyp + "produkte" + strvipa + "Steigerung>", steigerungen.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + produkttyp + "produkte" + strvipa + "KapitalleistungAuszahlung>",
                kwBeiAnsparEnde.ToString());
            textGenReportBasis.setTxCTextIfExists(
                "<varTabVersSit" + produkttyp + "produkte" + strvipa + "KapitalleistungRuhestandsbeginn>",
                kwBeiRentenbeginn.ToString());
        }
    }
}
