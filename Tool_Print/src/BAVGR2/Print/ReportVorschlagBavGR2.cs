/*
 * Fills the placeholders of a bAV salary-conversion report for one proposal, whose key (for
 * example "V0" or "V1") is inserted into the placeholder names it writes. The data comes from
 * calculated payroll outputs, the person's scenario entry and the person's payroll data. PrintData
 * first writes the selected provision paths and the individual gross, tax, social-insurance and
 * net figures. It then builds two multi-line tables as parallel strings whose lines must stay
 * aligned row by row. A running row count decides whether a row starts with a line break. A second
 * output object from proposal V1 and its pension type are consulted only for the KOMBI_420g_XXX
 * variant, and every use of that object is guarded against null.
 */
using System;

using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc;
using Common_Core;
using EvraRia;
using EvraRia.Util;
using Common_Print;
using Common_Print.TextGenerators;
using Common_Core.Model;
using Common_Core.Model.Adapter.BAV.Output;
using Common_Core.Model.Adapter.BAV.Input;
using Tool_Core;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Core.Module;

namespace Tool_Print.BAVGR2.Print
{
    /// <summary>
    /// Has no fields, so one instance can print any number of proposals; all working state lives in
    /// the locals of PrintData.
    /// </summary>
    public sealed class ReportVorschlagBAVGR2
    {
        /// <summary>
        /// Writes every report value for the proposal named by vorschlag. outputBavUmwandlung
        /// supplies almost all figures, and outputBav is read only for the employer saving at the
        /// very end. outputBavUmwandlung_V1 may be null; it and rententyp_V1 are only read together
        /// with a KOMBI_420g_XXX variant check.
        /// </summary>
        public void PrintData(TXTextGenReportBasis textGenReportBasis, VIPA vipa, String vorschlag,
                                  IOutputBAV outputBav, IOutputBAV_Umwandlung outputBavUmwandlung, IOutputBAV_Umwandlung outputBavUmwandlung_V1, Rententyp rententyp_V1)
        {
            // The cast throws InvalidCastException when the customer's scenario is not a
            // BAVGRSzenario2, so this method only handles that scenario type.
            BAVGRSzenario2 szenario = (BAVGRSzenario2)textGenReportBasis.getKunde().getSzenario();
            // pBAVGR and person are both looked up by vipa. The selected paths, variant and
            // display flags used below therefore belong to the same person as the payroll data.
            PersonBAVGR pBAVGR = szenario.getPersonBAVGR(vipa);
            IPerson person = textGenReportBasis.getKunde().getPerson(vipa);

            //Weg 1
            textGenReportBasis.setTxCTextIfExists("<varBAVWeg1_{" + vorschlag + "}>",
                                                       ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(pBAVGR.getAusgewaehlterWeg1()));

            //Weg 2
            Rententyp rententyp;
            // Only the KOMBI_420g_XXX variant shows a second path; for every other variant the
            // Weg2 placeholder is written as an empty string. Both branches take rententyp from
            // path one, so every later pension-type check against rententyp refers to path one.
            if (pBAVGR.getBAVGR2Variante() != BAVGR2Variante.KOMBI_420g_XXX)
            {
                textGenReportBasis.setTxCTextIfExists("<varBAVWeg2_{" + vorschlag + "}>", String.Empty);
                rententyp = pBAVGR.getAusgewaehlterWeg1();
            }
            else
            {
                // The name for path two comes from the same configured product-name lookup that is
                // used for path one.
                textGenReportBasis.setTxCTextIfExists("<varBAVWeg2_{" + vorschlag + "}>",
                                                           ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getProduktDefaultName(pBAVGR.getAusgewaehlterWeg2()));
                rententyp = pBAVGR.getAusgewaehlterWeg1();
            }

            //Brutto Bezüge - Volldenglisch aus Calc
            textGenReportBasis.setTxCTextIfExists("<varGesamtBrutto_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getGesamtBrutto()));
            // Placeholder names are built by wrapping the proposal key. For vorschlag "V1" this
            // line writes "<varSteuerBrutto_{V1}>", so the same template can hold several
            // proposals side by side.
            textGenReportBasis.setTxCTextIfExists("<varSteuerBrutto_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSteuerBrutto()));
            textGenReportBasis.setTxCTextIfExists("<varSVBruttoAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSVBruttoAN()));
            textGenReportBasis.setTxCTextIfExists("<varKVBruttoAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getKVBruttoAN()));
            textGenReportBasis.setTxCTextIfExists("<varRVBruttoAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getRVBruttoAN()));
            textGenReportBasis.setTxCTextIfExists("<varAVBruttoAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getAVBruttoAN()));
            textGenReportBasis.setTxCTextIfExists("<varPVBruttoAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getPVBruttoAN()));
            textGenReportBasis.setTxCTextIfExists("<varSVBruttoAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSVBruttoAG()));
            textGenReportBasis.setTxCTextIfExists("<varKVBruttoAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getKVBruttoAG()));
            textGenReportBasis.setTxCTextIfExists("<varRVBruttoAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getRVBruttoAG()));
            textGenReportBasis.setTxCTextIfExists("<varAVBruttoAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getAVBruttoAG()));
            textGenReportBasis.setTxCTextIfExists("<varPVBruttoAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getPVBruttoAG()));

            //Netto Bezüge - Volldenglish aus Calc
            textGenReportBasis.setTxCTextIfExists("<varLST_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getLST()));
            textGenReportBasis.setTxCTextIfExists("<varKIST_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getKIST()));
            textGenReportBasis.setTxCTextIfExists("<varSOLZ_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSOLZ()));
            textGenReportBasis.setTxCTextIfExists("<varSteuerGesamt_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSteuerGesamt()));
            textGenReportBasis.setTxCTextIfExists("<varKVBeitragAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getKVBeitragAN()));
            // The employee RV placeholder is filled from getRVBeitragGesetzlicheRenteAN. The
            // Versorgungswerk share of the RV contributions is read separately further down, both
            // for the payout and for the other net deductions.
            textGenReportBasis.setTxCTextIfExists("<varRVBeitragAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getRVBeitragGesetzlicheRenteAN()));
            textGenReportBasis.setTxCTextIfExists("<varAVBeitragAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getAVBeitragAN()));
            textGenReportBasis.setTxCTextIfExists("<varPVBeitragAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getPVBeitragAN()));
            textGenReportBasis.setTxCTextIfExists("<varSVGesamtAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSVGesamtAN()));
            textGenReportBasis.setTxCTextIfExists("<varNettoverdienst_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getNettoverdienst()));

            // The employer's total social-insurance figure is written on its own, outside the
            // employee net block above.
            textGenReportBasis.setTxCTextIfExists("<varSVGesamtAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getSVGesamtAG()));

            // nettoauszahlung is a decimal local, so the addition below changes only the printed
            // value and leaves the output object untouched.
            decimal nettoauszahlung = outputBavUmwandlung.getNettoauszahlung();

            // Tabellenzeile Netto ohne steuerfreier Versorgungswerk-Beitrag
            if (!pBAVGR.isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung())
            {
                // When the flag is off, the employee and employer Versorgungswerk contributions
                // are added back onto the payout: 2000 + 150 + 150 prints 2300. When the flag is
                // on, the payout stays as calculated and the total contribution appears instead as
                // a deduction row in the net table.
                nettoauszahlung += outputBavUmwandlung.getRVBeitragVersorgungswerkAN() + outputBavUmwandlung.getRVBeitragVersorgungswerkAG();
            }

            textGenReportBasis.setTxCTextIfExists("<varNettoauszahlung_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(nettoauszahlung));

            // Tabellenzeile VL-AG nur einblenden, wenn >0
            textGenReportBasis.hideTxCTextConditional("<varVLBeitragAGVorhandenStart>",
                                                        "<varVLBeitragAGVorhandenEnde>",
                                                        outputBavUmwandlung.getVLBeitragAG() <= 0
                                                       );

            // The show/hide markers above carry no proposal suffix, so the same markers are
            // addressed whichever proposal is printed. A value of 0 or less hides the rows, but
            // the amount is still written here.
            textGenReportBasis.setTxCTextIfExists("<varVLBeitragAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getVLBeitragAG()));

            // Tabelle Andere Bezüge 
            string bezeichnung = string.Empty;
            // bezeichnung and betrag are parallel columns. Every row appends one line to each, so
            // line n of the labels belongs to line n of the amounts.
            string betrag = string.Empty;

            // separator is not read anywhere in the shown method.
            string separator = string.Empty;
            // newline is the separator placed in front of a row. It stays empty until count shows
            // that a row already exists.
            string newline = string.Empty;
            // count holds the number of rows in the net table so far. It is reset to 0 before the
            // gross table is built.
            int count = 0;

            // Each of the person's other net additions or deductions becomes one row, and a
            // deduction gets a trailing "-" after its amount. Example: entries "A" 10 and "B" 5
            // marked ABZUG give labels "A", newline, "B" and amounts "10", newline, "5-", each
            // amount formatted by FormatJN.WertLong.
            foreach (var NetBA in person.getLohndaten().getNettoAbBezuege())
            {

                // From the second entry on, newline is Environment.NewLine. It keeps that value
                // for all later rows until it is explicitly reset.
                if (count > 0) { newline = Environment.NewLine; }
                bezeichnung = bezeichnung + newline + NetBA.getBezeichnung();
                betrag = betrag + newline + FormatJN.WertLong(NetBA.getBetrag());
                if (NetBA.getNettoBeAbzugMerkmal() == NettoBeAbzugMerkmal.ABZUG) { betrag = betrag + "-"; }
                count++;
            }

            //Tabellenzeile Versorgungswerk
            if (person.getPflichtversorgung() == Pflichtversorgung.Versorgungswerk)
            {
                // The Versorgungswerk rows appear only when the person's mandatory provision is a
                // Versorgungswerk. If no earlier row exists, newline is still empty and the label
                // starts the column.
                if (count > 0) { newline = Environment.NewLine; }
                // RVVersorgungswerk is the sum of the employee and employer RV contributions, used
                // for the total row: 150 + 150 = 300.
                decimal RVVersorgungswerk = outputBavUmwandlung.getRVBeitragAN() + outputBavUmwandlung.getRVBeitragAG();
                bezeichnung = bezeichnung + newline + "AG-Zuschuss Versorgungswerk";
                // The employer subsidy row is shown without a trailing "-", so it is not marked as
                // a deduction.
                betrag = betrag + newline + FormatJN.WertLong(outputBavUmwandlung.getRVBeitragAG());
                count++;
                if (pBAVGR.isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung())
                {
                    // newline is set without checking count because the subsidy row was just
                    // appended, so at least one row exists.
                    newline = Environment.NewLine;
                    bezeichnung = bezeichnung + newline + "Gesamtbeitrag Versorgungswerk";
                    // The total is marked as a deduction with "-". This row is the alternative to
                    // adding the same contributions into nettoauszahlung, which happens only when
                    // this flag is off.
                    betrag = betrag + newline + FormatJN.WertLong(RVVersorgungswerk) + "-";
                    count++;
                }
            }

            // Tabellenzeilen AN §3N63  und AN §3N63 UKDZ
            int jahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

            // The §3 Nr. 63 row appears when any of three sources is positive. The first is the
            // module's yearly employee amount for the calculation year. The second is this
            // output's employee contribution when path one is EIGENESTARIF, KOMBI or
            // KOMBIWITHOUTCARE. The third, only for KOMBI_420g_XXX with a non-null V1 output, is
            // that output's employee contribution under the same type check on rententyp_V1.
            if ((ModulBAV.getBAVBeitrag363_AN(textGenReportBasis.getKunde(), vipa, jahr) > 0)
                ||
                ((outputBavUmwandlung.getBAVBeitragAN() > 0)
                 && ((rententyp == Rententyp.EIGENESTARIF) || (rententyp == Rententyp.KOMBI)
                         || (rententyp == Rententyp.KOMBIWITHOUTCARE)))
                ||
                (
                 (outputBavUmwandlung_V1 != null)
                 && (outputBavUmwandlung_V1.getBAVBeitragAN() > 0)
                 && (pBAVGR.getBAVGR2Variante() == BAVGR2Variante.KOMBI_420g_XXX)
                 && ((rententyp_V1 == Rententyp.EIGENESTARIF) || (rententyp_V1 == Rententyp.KOMBI)
                    || (rententyp_V1 == Rententyp.KOMBIWITHOUTCARE))
                )
            )
            {
                // newline is rebuilt from count, so this row gets a line break only when an
                // earlier row exists.
                newline = string.Empty;
                if (count > 0) { newline = Environment.NewLine; }
                bezeichnung = bezeichnung + newline + "AN Beitrag bAV nach § 3 Nr. 63 EStG";
                // The module is queried again for the amount shown. Example: a yearly 2400 gives
                // 200. If path one is KOMBI and BAVBeitragAN is 50, the total becomes 250. In the
                // combined variant with rententyp_V1 EIGENESTARIF and a V1 BAVBeitragAN of 30, it
                // becomes 280, printed with a trailing "-".
                decimal BAV63_AN = ModulBAV.getBAVBeitrag363_AN(textGenReportBasis.getKunde(), vipa, jahr) / 12; //Umrechung auf Monatsbetrag

                if ((rententyp == Rententyp.EIGENESTARIF) || (rententyp == Rententyp.KOMBI)
                    || (rententyp == Rententyp.KOMBIWITHOUTCARE))
                {
                    // nur auf BAV-Weg Nummer 1 buchen
                    BAV63_AN = BAV63_AN + outputBavUmwandlung.getBAVBeitragAN();
                }

                // Both the null check and the variant check are repeated here, because the row can
                // also be triggered by the module amount alone.
                if ((outputBavUmwandlung_V1 != null) && (pBAVGR.getBAVGR2Variante() == BAVGR2Variante.KOMBI_420g_XXX))
                {
                    // nur auf BAV-Weg Nummer 1 buchen
                    if ((rententyp_V1 == Rententyp.EIGENESTARIF) || (rententyp_V1 == Rententyp.KOMBI)
                        || (rententyp_V1 == Rententyp.KOMBIWITHOUTCARE))
                    {
                        // The employee contribution from outputBavUmwandlung_V1 is added into the
                        // same row instead of getting a row of its own.
                        BAV63_AN = BAV63_AN + outputBavUmwandlung_V1.getBAVBeitragAN();
                    }
                }

                betrag = betrag + newline + FormatJN.WertLong(BAV63_AN) + ("-");
                count++;
            }
            // Mirrors the §3 Nr. 63 row for the UNTERSTUETZUNGSKASSE and DIREKTZUSAGE types, with
            // the same three triggers. Because the two type sets do not overlap, an output's
            // employee contribution is added to at most one of the two rows.
            if ((ModulBAV.getBAVBeitragUKDZ_AN(textGenReportBasis.getKunde(), vipa, jahr) > 0)
                ||
                ((outputBavUmwandlung.getBAVBeitragAN() > 0)
                 && ((rententyp == Rententyp.UNTERSTUETZUNGSKASSE) || (rententyp == Rententyp.DIREKTZUSAGE)))
                ||
                (
                 (outputBavUmwandlung_V1 != null)
                 && (outputBavUmwandlung_V1.getBAVBeitragAN() > 0)
                 && (pBAVGR.getBAVGR2Variante() == BAVGR2Variante.KOMBI_420g_XXX)
                 && ((rententyp_V1 == Rententyp.UNTERSTUETZUNGSKASSE) || (rententyp_V1 == Rententyp.DIREKTZUSAGE))
                )


               )
            {
                newline = string.Empty;
                if (count > 0) { newline = Environment.NewLine; }
                bezeichnung = bezeichnung + newline + "AN Beitrag bAV UK/DZ";
                // Example: a yearly 1200 gives 100. With path one DIREKTZUSAGE and BAVBeitragAN 40
                // the total becomes 140, printed as a deduction with "-".
                decimal BAVUKDZ_AN = ModulBAV.getBAVBeitragUKDZ_AN(textGenReportBasis.getKunde(), vipa, jahr) / 12; // Umrechung auf Monatsbetrag
                if ((rententyp == Rententyp.UNTERSTUETZUNGSKASSE) || (rententyp == Rententyp.DIREKTZUSAGE))
                {
                    // nur auf BAV-Weg Nummer 1 buchen
                    BAVUKDZ_AN = BAVUKDZ_AN + outputBavUmwandlung.getBAVBeitragAN();
                }
                if ((outputBavUmwandlung_V1 != null) && (pBAVGR.getBAVGR2Variante() == BAVGR2Variante.KOMBI_420g_XXX))
                {
                    // nur auf BAV-Weg Nummer 1 buchen
                    if ((rententyp_V1 == Rententyp.UNTERSTUETZUNGSKASSE) || (rententyp_V1 == Rententyp.DIREKTZUSAGE))
                    {
                        // As in the §3 Nr. 63 row, the V1 amount is added only in the combined
                        // variant and only for a UK/DZ type on rententyp_V1.
                        BAVUKDZ_AN = BAVUKDZ_AN + outputBavUmwandlung_V1.getBAVBeitragAN();
                    }
                }
                betrag = betrag + newline + FormatJN.WertLong(BAVUKDZ_AN) + ("-");
                count++;
            }

            // Tabellenzeile VLGesamtZeile AN
            if (outputBavUmwandlung.getVlGesamtBeitrag() > 0)
            {
                // The VL total row is added only when positive and is marked as a deduction.
                newline = string.Empty;
                if (count > 0) { newline = Environment.NewLine; }
                bezeichnung = bezeichnung + newline + "VL-Gesamtbeitrag";
                decimal VLGesamtBetrag = outputBavUmwandlung.getVlGesamtBeitrag();
                betrag = betrag + newline + FormatJN.WertLong(VLGesamtBetrag) + "-";
                count++;
            }

            // Tabellenzeile Zuschuss PKV/PPV
            if (outputBavUmwandlung.getAGZuschussPKVPPV() > 0)
            {
                // The PKV/PPV subsidy row is added only when positive and carries no "-", so it
                // reads as an addition.
                newline = string.Empty;
                if (count > 0) { newline = Environment.NewLine; }
                bezeichnung = bezeichnung + newline + "Zuschuss PKV/PPV";
                decimal AGZuschussPKVPV = outputBavUmwandlung.getAGZuschussPKVPPV();
                betrag = betrag + newline + FormatJN.WertLong(AGZuschussPKVPV);
                count++;
            }




            //Ausweise Tabelle Netto-Bezüge
            textGenReportBasis.setTxCTextIfExists("<varTabNettoBezuegeBezeichnung_{" + vorschlag + "}>",
                                                       bezeichnung);
            // Both columns go into single placeholders as whole multi-line strings. When no row
            // was added they are empty strings.
            textGenReportBasis.setTxCTextIfExists("<varTabNettoBezuegeBetrag_{" + vorschlag + "}>",
                                                       betrag);

            // Tabelle Brutto-Bezüge

            string BezeichnungBAV = string.Empty;
            // bBS, sozialversicherungsfrei, nebenberuflichePensionskasse and BetragBAV are columns
            // aligned with BezeichnungBAV, and every row appends one line to all five. In the rows
            // below, "F" goes with a label saying frei and "L" with one saying pflichtig, and the
            // third flag column is always "N".
            string bBS = string.Empty;
            string sozialversicherungsfrei = string.Empty;
            string nebenberuflichePensionskasse = string.Empty;
            string BetragBAV = string.Empty;
            // count and newline are reset so that the first gross-table row starts without a line
            // break, independent of the net table.
            count = 0;
            newline = string.Empty;

            // Employer tax- and SV-free §3 Nr. 63 row, combined case: variant KOMBI_420g_XXX, key
            // "V1" and a V1 output present. The amount comes from this output when path one is a
            // §3 Nr. 63 type, otherwise from the V1 output, and both use the OhneVL figure.
            if((pBAVGR.getBAVGR2Variante() == BAVGR2Variante.KOMBI_420g_XXX)
                    && (vorschlag == "V1")
                    && (outputBavUmwandlung_V1 != null)
                    )
            {
                if ((rententyp == Rententyp.EIGENESTARIF) || (rententyp == Rententyp.KOMBI) || (rententyp == Rententyp.KOMBIWITHOUTCARE))
                {
                    // Tabellenzeile steuer-/sozialversicherungsfrei (AN o.VL) im Rententyp 14 nur im VZ #1 darstellen
                    if (outputBavUmwandlung.getBAVBeitrag363AGSVFreiOhneVL() > 0)
                    {
                        // This can only be the first row, so the label is appended without a
                        // separator. The flag columns append newline, which is still empty here.
                        BezeichnungBAV = BezeichnungBAV + "Arbeitgeber Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363AGSVFreiOhneVL());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
                else
                {
                    // outputBavUmwandlung_V1 cannot be null here because the enclosing condition
                    // checked it.
                    if (outputBavUmwandlung_V1.getBAVBeitrag363AGSVFreiOhneVL() > 0)
                    {
                        BezeichnungBAV = BezeichnungBAV + "Arbeitgeber Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + FormatJN.WertLong(outputBavUmwandlung_V1.getBAVBeitrag363AGSVFreiOhneVL());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
            }
            else
            {
                // Tabellenzeile steuer-/sozialversicherungsfrei nicht im Rententyp 14 nur im VZ #1 darstellen
                if (vorschlag == "V0")
                {
                    // Darstellung immer im VZ #0
                    if (outputBavUmwandlung.getBAVBeitrag363AGSVFrei() > 0)
                    {
                        // For key "V0" the getter without OhneVL is used. Any other key, including
                        // "V1" outside the combined case, uses the OhneVL getter below.
                        BezeichnungBAV = BezeichnungBAV + "Arbeitgeber Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363AGSVFrei());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
                else
                {
                    if (outputBavUmwandlung.getBAVBeitrag363AGSVFreiOhneVL() > 0)
                    {
                        BezeichnungBAV = BezeichnungBAV + "Arbeitgeber Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363AGSVFreiOhneVL());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
            }

            // Before each later row, newline becomes a line break as soon as one row exists, and
            // it stays one from then on.
            if (count > 0) { newline = Environment.NewLine; }
            if (outputBavUmwandlung.getBAVBeitrag363AGNurSteuerFrei() > 0)
            {
                // A row that is tax-free but liable to social insurance gets tax flag "F" and SV
                // flag "L".
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitgeber Beitrag bAV nach § 3 Nr. 63 EStG – steuerfrei / sozialversicherungspflichtig";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363AGNurSteuerFrei());
                bBS = bBS + newline + "F";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "L";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }

            if (count > 0) { newline = Environment.NewLine; }

            if (outputBavUmwandlung.getBAVBeitrag363AGSteuerPflicht() > 0)
            {
                // A fully liable row gets "L" in both flag columns.
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitgeber Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungspflichtig";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363AGSteuerPflicht());
                bBS = bBS + newline + "L";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "L";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }

            if (count > 0) { newline = Environment.NewLine; }

            if (outputBavUmwandlung.getBAVBeitrag363ANSVFrei() > 0)
            {
                // The employee rows repeat the employer pattern: free gives F/F, only tax-free
                // gives F/L, liable gives L/L.
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitnehmer Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungsfrei";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363ANSVFrei());
                bBS = bBS + newline + "F";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }

            if (count > 0) { newline = Environment.NewLine; }


            if (outputBavUmwandlung.getBAVBeitrag363ANNurSteuerFrei() > 0)
            {
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitnehmer Beitrag bAV nach § 3 Nr. 63 EStG – steuerfrei / sozialversicherungspflichtig";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363ANNurSteuerFrei());
                bBS = bBS + newline + "F";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "L";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }

            if (count > 0) { newline = Environment.NewLine; }

            if (outputBavUmwandlung.getBAVBeitrag363ANSteuerPflicht() > 0)
            {
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitnehmer Beitrag bAV nach § 3 Nr. 63 EStG – steuer- / sozialversicherungspflichtig";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitrag363ANSteuerPflicht());
                bBS = bBS + newline + "L";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "L";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }

            if (count > 0) { newline = Environment.NewLine; }

            // Employee UK/DZ rows use the same flag pattern as the §3 Nr. 63 rows.
            if (outputBavUmwandlung.getBeitragBAVUKDZANSVFrei() > 0)
            {
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitnehmer Beitrag bAV UK/DZ - steuer- / sozialversicherungsfrei";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBeitragBAVUKDZANSVFrei());
                bBS = bBS + newline + "F";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }

            if (count > 0) { newline = Environment.NewLine; }

            if (outputBavUmwandlung.getBeitragBAVUKDZANNurSteuerFrei() > 0)
            {
                BezeichnungBAV = BezeichnungBAV + newline + "Arbeitnehmer Beitrag bAV UK/DZ – steuerfrei / sozialversicherungspflichtig";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBeitragBAVUKDZANNurSteuerFrei());
                bBS = bBS + newline + "F";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "L";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                count++;
            }


            // Tabellenzeilen steuer-/sozialversicherungsfrei (AN + VL) bAV und UK/DZ
            // und Tabellenzeilen Nettoumrechnung
            if (count > 0) { newline = Environment.NewLine; }

            // Employer free UK/DZ row, selected like the §3 Nr. 63 row above but checking
            // UNTERSTUETZUNGSKASSE or DIREKTZUSAGE. In the combined case this output is used when
            // path one is UK/DZ, otherwise the V1 output.
            if ((pBAVGR.getBAVGR2Variante() == BAVGR2Variante.KOMBI_420g_XXX)
                && (vorschlag == "V1")
                         && (outputBavUmwandlung_V1 != null))
            {
                // Tabellenzeile steuer-/sozialversicherungsfrei (AN + VL) UKDZ im Rententyp 14 nur im VZ #1 darstellen
                if ((rententyp == Rententyp.UNTERSTUETZUNGSKASSE) || (rententyp == Rententyp.DIREKTZUSAGE))
                {
                    if (outputBavUmwandlung.getBAVBeitragUKDZAGSVFreiOhneVL() > 0)
                    {
                        BezeichnungBAV = BezeichnungBAV + newline + "Arbeitgeber Beitrag bAV UK/DZ - steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragUKDZAGSVFreiOhneVL());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
                else
                {
                    // Tabellenzeile steuer-/sozialversicherungsfrei (AN + VL) UKDZ nicht im Rententyp 14 nur im VZ #1 darstellen
                    if (outputBavUmwandlung_V1.getBAVBeitragUKDZAGSVFreiOhneVL() > 0)
                    {
                        BezeichnungBAV = BezeichnungBAV + newline + "Arbeitgeber Beitrag bAV UK/DZ - steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung_V1.getBAVBeitragUKDZAGSVFreiOhneVL());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
            }
            else
            {
                // Tabellenzeile steuer-/sozialversicherungsfrei (AN + VL) UKDZ nicht im Rententyp 14 nur im VZ #1 darstellen
                if (vorschlag == "V0")
                {
                    // Darstellung immer im VZ #0
                    if (outputBavUmwandlung.getBAVBeitragUKDZAGSVFrei() > 0)
                    {
                        // As above, "V0" uses the getter without OhneVL and every other key the
                        // OhneVL getter.
                        BezeichnungBAV = BezeichnungBAV + newline + "Arbeitgeber Beitrag bAV UK/DZ - steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragUKDZAGSVFrei());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
                else
                {
                    if (outputBavUmwandlung.getBAVBeitragUKDZAGSVFreiOhneVL() > 0)
                    {
                        BezeichnungBAV = BezeichnungBAV + newline + "Arbeitgeber Beitrag bAV UK/DZ - steuer- / sozialversicherungsfrei";
                        BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragUKDZAGSVFreiOhneVL());
                        bBS = bBS + newline + "F";
                        sozialversicherungsfrei = sozialversicherungsfrei + newline + "F";
                        nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
                        count++;
                    }
                }
            }

            // Tabellenzeilen für die Nettorechnung mit / ohne BAV
            if (count > 0) { newline = Environment.NewLine; }

            // The salary-waiver row is the last one. It is marked as a deduction and flagged
            // L/L/N. count is not advanced, and nothing after this reads it.
            if (outputBavUmwandlung.getBAVBeitragANMitBestand() > 0)
            {
                BezeichnungBAV = BezeichnungBAV + newline + "Betriebliche Altersversorgung Arbeitnehmer Gehaltsverzicht";
                BetragBAV = BetragBAV + newline + FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragANMitBestand()) + "-";
                bBS = bBS + newline + "L";
                sozialversicherungsfrei = sozialversicherungsfrei + newline + "L";
                nebenberuflichePensionskasse = nebenberuflichePensionskasse + newline + "N";
            }

            //Ausweise Tabelle Brutto-Bezüge
            textGenReportBasis.setTxCTextIfExists("<varTabBAVBruttobezuegeBezeichnung_{" + vorschlag + "}>",
                                                       BezeichnungBAV);
            // Each of the five columns goes into its own placeholder with the suffixes ST, SV and
            // GB for the flag columns, so the template can lay them out side by side.
            textGenReportBasis.setTxCTextIfExists("<varTabBAVBruttobezuegeST_{" + vorschlag + "}>",
                                                       bBS);
            textGenReportBasis.setTxCTextIfExists("<varTabBAVBruttobezuegeSV_{" + vorschlag + "}>",
                                                       sozialversicherungsfrei);
            textGenReportBasis.setTxCTextIfExists("<varTabBAVBruttobezuegeGB_{" + vorschlag + "}>",
                                                       nebenberuflichePensionskasse);
            textGenReportBasis.setTxCTextIfExists("<varTabBAVBruttobezuegeBetrag_{" + vorschlag + "}>",
                                                       BetragBAV);

            //Tabellenzeile AG/AN Beitrag bAV Gehaltsverzicht
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragAGMitBestand_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragAGMitBestand()));

            // The employee waiver amount is also written as its own placeholder, whether or not
            // its table row was added.
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragANMitBestand_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragANMitBestand()));

            // Tabellenzeile VLGesamt-Beitrag
            textGenReportBasis.setTxCTextIfExists("<varVLGesamtbeitrag_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getVlGesamtBeitrag()));


            //Tabellenzeile Sonstige Nettoabzüge AN
            decimal sonstigeNettoAbzuegeAN = person.getLohndaten().getSonstigeNettoAbzuege() + outputBavUmwandlung.getRVBeitragVersorgungswerkAN() + outputBavUmwandlung.getRVBeitragVersorgungswerkAG();
            // The other net deductions add both Versorgungswerk contributions to the person's own
            // value, so 100 + 150 + 150 gives 400. Unlike nettoauszahlung, this is done whatever
            // the display flag says.
            textGenReportBasis.setTxCTextIfExists("<varSonstigeNettoAbzuegeAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(sonstigeNettoAbzuegeAN));


            //Tabellenzeile Sonstige Nettobezüge AN

            decimal sonstigeNettoBezuegeAN = person.getLohndaten().getSonstigeNettoBezuege() + outputBavUmwandlung.getAGZuschussPKVPPV()+ outputBavUmwandlung.getRVBeitragVersorgungswerkAG();
            // The employee-side figure adds the PKV/PPV subsidy and the employer Versorgungswerk
            // contribution; the employer-side figure below leaves out the latter. With 100, 80 and
            // 150 this gives 330 against 180.
            textGenReportBasis.setTxCTextIfExists("<varSonstigeNettoBezuegeAN_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(sonstigeNettoBezuegeAN));


            //Tabellenzeile Sonstige Nettobezüge AG
            decimal sonstigeNettoBezuegeAG = person.getLohndaten().getSonstigeNettoBezuege() + outputBavUmwandlung.getAGZuschussPKVPPV();
            textGenReportBasis.setTxCTextIfExists("<varSonstigeNettoBezuegeAG_{" + vorschlag + "}>", FormatJN.WertLong(sonstigeNettoBezuegeAG));


            //Tabellenzeile Steuerfrei-/sozialversicherungsfreier BAV-Beitrag AN
            textGenReportBasis.setTxCTextIfExists("<varBAVBeitragSVFrei_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getBAVBeitragSVFrei()));

            //Tabellenzeile RV-Beitrag AG
            textGenReportBasis.setTxCTextIfExists("<varRVBeitragAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getRVBeitragAG()));
            //Tabellenzeile AV-Beitrag AG
            textGenReportBasis.setTxCTextIfExists("<varAVBeitragAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getAVBeitragAG()));
            //Tabellenzeile KV-Beitrag AG
            textGenReportBasis.setTxCTextIfExists("<varKVBeitragAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getKVBeitragAG()));
            //Tabellenzeile PV-Beitrag AG
            textGenReportBasis.setTxCTextIfExists("<varPVBeitragAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getPVBeitragAG()));

            //Tabellenzeile Pauschalsteur AG
            textGenReportBasis.setTxCTextIfExists("<varPauschalsteuer_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getPauschalsteuer()));

            //Kostenersparnisblock
            textGenReportBasis.setTxCTextIfExists("<varGesamtAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBavUmwandlung.getGesamtAG()));

            // This is the only place where outputBav is read; everything else comes from the
            // salary-conversion outputs.
            textGenReportBasis.setTxCTextIfExists("<varKostenersparnisAG_{" + vorschlag + "}>",
                                                       FormatJN.WertLong(outputBav.getAGErsparnis()));
        }
    }
}
