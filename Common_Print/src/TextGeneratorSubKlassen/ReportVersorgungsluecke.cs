/*
 * Fills a report template's placeholders with one customer's retirement-provision figures and a
 * provision-gap chart. PrintData stores the customer from the report base in the field that
 * getKunde reads, then picks a reference year in the pension phase. It computes income, taxes, net
 * income and social contributions for that year and for the pension start year, formats them
 * mostly as monthly euro values, and sets or flags template sections through the report base. When
 * the scenario has tables, it also writes figures after implementing the recommended rent and
 * capital products. A gap calculation for pension type RentenbeginnArbeitgeber then feeds the gap
 * values, the required capital, the monthly savings rate and the chart, and reuses the same
 * service object for all of them.
 */
#region Imports

using System;
using Common_Base;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Charting.ChartUtil;
using Common_Base.Types.Chart.Enums;
using Common_Base.Types.Finance;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Output;
using Common_Core.Model.Adapter.Versorgungsluecke;
using Common_Core.Model.Adapter.Versorgungsluecke.Input;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using Common_Core.Util.Comparer;
using Common_Core.Module;
using Common_Core.Model.Personendaten.Versorgungssituation;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Steuer;
    
#endregion

namespace Common_Print.TextGeneratorSubKlassen {
    /// <summary>
    /// Auswertung der Versorgungsdaten fuer den Report
    /// </summary>
    public sealed class ReportVersorgungsluecke {
        #region Membervariables

        /// <summary>
        /// Customer being reported on; it is null until PrintData assigns it, so getKunde is only
        /// meaningful after that first step of PrintData.
        /// </summary>
        private Kunde kunde;
        
        #endregion

        /// <summary>
        /// Returns the stored field; PrintData uses this and the field directly, and both give the
        /// same object.
        /// </summary>
        private Kunde getKunde()
        {
            return kunde;
        }

        public void PrintData(TextGenerators.TXTextGenReportBasis textGenReportBasis)
        {
            // Must run first, since every later call, including getKunde(), reads this field.
            kunde = textGenReportBasis.getKunde();
            //------- Bezugsjahr Renten/Kapitalphase ---------------

            int bezugsjahr;
            // Default label, kept only when the reference year stays the due year of the last
            // product.
            string bezugsjahrText = "letztes Renten-/Kapitalprodukt wird fällig";
            // Pension start year of the customer (VIPA.I); it is the baseline for every
            // reference-year rule below.
            int rentenbeginn =  kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.I).getYear();
            if (kunde.getVersorgungssituation().getVersorgungswegListe().size() > 0)
            {
                // Sorts the customer's list in place with the ascending comparer, so the list
                // stays reordered after this report; the element last in that order supplies the
                // due year taken as the reference year.
                kunde.getVersorgungssituation().getVersorgungswegListe().sort(new VersorgungswegeComparer(SortDirection.ASC));  //Sortieren der VWL
                bezugsjahr = kunde.getVersorgungssituation().getVersorgungswegListe().get(kunde.getVersorgungssituation().getVersorgungswegListe().size()-1).getFaellig();
            }
            else
            {
                // No provision paths: the reference year falls back to the pension start year.
                bezugsjahr = rentenbeginn;
            }

            // Married customer: a later partner retirement wins. For example, start 2030 and
            // partner start 2033 gives 2033 even if the last product is due in 2040. Otherwise, a
            // product year at or before 2030 moves the reference year to 2031.
            if (kunde.isVerheiratet())
            {
                //Wenn PA nach RAG des User in Rente --> Bezugsjahr = RJ des PA
                int rentenBeginnPa =  kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.II).getYear();
                if (rentenBeginnPa > rentenbeginn)
                {
                    //(f. 01.02. HS Kapitalprodukt faellig im Jahr RAG PA --> Bezugsjahr Kapitalphase = RAG PA)
                    bezugsjahr = rentenBeginnPa;
                    bezugsjahrText = "Beginn des Ruhestands Ihres Partners";
                }
                else if (bezugsjahr <= rentenbeginn)  // f. 01.03b HS Rentenprodukt 1 faellig im Jahr RAG UA -- > Bezugsjahr Rentenphase = Folgejahr des RAG
                {
                    bezugsjahr = rentenbeginn + 1;
                    bezugsjahrText = "Folgejahr Ihres Ruhestandbeginns";
                }
            }
            else if (bezugsjahr <= rentenbeginn) //(f. 01.02. HS Kapitalprodukt faellig im Jahr RAG Inter --> Bezugsjahr Kapitalphase = Folgejahr des RAG)
            {
                // Single customer whose last product is due at or before the pension start: for
                // example, start 2030 and due 2029 gives 2031.
                bezugsjahr = rentenbeginn + 1;
                bezugsjahrText = "Folgejahr Ihres Ruhestandbeginns";
            }
                      
            // falls Todejahr enger am Bezugsjahr Rentenphase, dann Todejahr
            if ((kunde.getGrunddatenOutputs().getTodesDatum(VIPA.I).getYear() - rentenbeginn <= 1))
            {
                // Overrides every rule above when the death year is at most one year after the
                // pension start (for example, start 2030 and death 2031): the reference year
                // becomes the start year and the label is empty. The same condition later flags
                // the section for a pension phase longer than one year.
                bezugsjahr = rentenbeginn;
                bezugsjahrText = string.Empty;
            }
            
            // Written only after all overrides, so the label always matches the final reference
            // year.
            textGenReportBasis.setTxCTextIfExists("<varVariablesBezugsjahrRentenphaseText>", bezugsjahrText);

            //--------------------------------------

            //// Steuern im Bezugsjahr
            var inputSteuer = new InputSteuer(getKunde(), bezugsjahr);
            // Tax total for the reference year; the same total is passed into the net-income
            // calculation, so net income and displayed taxes come from one tax run.
            var steuerService = new SteuerService(inputSteuer);
            var summeEinkommenBezugsjahr = ModulEinkommen.getSummeAlleEinnahmen(getKunde(), bezugsjahr);
            var summeNettoEinkommenBezugsjahr = ModulEinkommen.getNettoEinkommen(getKunde(), bezugsjahr, steuerService.getOutput().getSteuerngesamt());
            var summeSteuernBezugsjahr = steuerService.getOutput().getSteuerngesamt();

            // Repeats the tax run for the pension start year; the variables are reused, but the
            // reference-year sums were already captured above.
            inputSteuer = new InputSteuer(getKunde(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.I).getYear());
            steuerService = new SteuerService(inputSteuer);
            var summeSteuernRentenbeginn = steuerService.getOutput().getSteuerngesamt();
            var summeEinkommenRentenbeginn = ModulEinkommen.getSummeAlleEinnahmen(getKunde(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.I).getYear());
            var summeNettoEinkommenRentenbeginn = ModulEinkommen.getNettoEinkommen(getKunde(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.I).getYear(), steuerService.getOutput().getSteuerngesamt());          

            // Bei Eingabe Programmversion (Szenario) 
            if (getKunde().getSzenario().getTabellen() != null)
            {
                // Only scenarios with tables get the after-implementation figures; otherwise this
                // whole block is skipped and those placeholders are left untouched.
                IListJN<VersorgungsLueckeNachUmsetzung> tabelleVersorgungsLueckeNachUmsetzung = getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung();
                // The cast yields null when the scenario is not an AVCommonSzenario; the lists
                // then stay empty and every net-pension value below becomes zero.
                AVCommonSzenario szenarioAV = getKunde().getSzenario() as AVCommonSzenario;
                // Starts as an empty list so the size checks below work when no scenario data is
                // assigned.
                IListJN<BetragDatum> listeNettoRenteUmRenteAf = new ListJN<BetragDatum>();
                IListJN<BetragDatum> listeNettoRenteUmKapAf = new ListJN<BetragDatum>();
                // Each of the four values is assigned on every path through the following
                // try/catch blocks, which satisfies definite assignment.
                decimal nettoRenteUmRenteAfRentenBeginnJahr, nettoRenteUmRenteAfBezugsJahr, nettoRenteUmKapAfRentenBeginnJahr, nettoRenteUmKapAfBezugsJahr;

                if (szenarioAV != null)
                {
                    // Yearly net pensions from implemented rent products, as amount/date pairs.
                    listeNettoRenteUmRenteAf = szenarioAV.getEmpfehlungRentenProdukte().getIstNettoRenteUmgesetzteRentenProdukte();
                }

                // Net pensions from capital products are only taken for the program with
                // identifier "BRINONO"; for others that share stays zero.
                if (getKunde().getAktuellesProgramm().getProgrammIdentifier().Equals("BRINONO") && szenarioAV != null)
                {
                    listeNettoRenteUmKapAf =
                        szenarioAV.getEmpfehlungKapitalProdukte().getIstNettoRenteUmgesetzteKapitalProdukte();
                }

                // Any exception here, including one from a null list returned by the scenario,
                // leaves both rent-product values at zero.
                try
                {
                    if (listeNettoRenteUmRenteAf.size() > 0)
                    {
                        // The first list entry counts as the pension start year value; the
                        // reference-year value is looked up by year through ListHelper.
                        nettoRenteUmRenteAfRentenBeginnJahr = listeNettoRenteUmRenteAf.get(0).getBetragswert();
                        nettoRenteUmRenteAfBezugsJahr = ListHelper.getJahresWertBetragDatum(
                            listeNettoRenteUmRenteAf, bezugsjahr);
                    }
                    else
                    {
                        nettoRenteUmRenteAfRentenBeginnJahr = new decimal(0);
                        nettoRenteUmRenteAfBezugsJahr = new decimal(0);
                    }
                }
                catch (Exception ex)
                {
                    nettoRenteUmRenteAfRentenBeginnJahr = new decimal(0);
                    nettoRenteUmRenteAfBezugsJahr = new decimal(0);
                    // Logged at debug level only, and the report then continues with the zero
                    // values.
                    AppContextProvider.getApplicationContext().getLogger().debug(
                        "fillTabelleVersorgungsLueckeNachUmsetzung -> Exception: ", ex);
                }

                // Same handling as the rent-product block: any exception or an empty list gives
                // zero for both capital-product values.
                try
                {
                    if (listeNettoRenteUmKapAf.size() > 0)
                    {
                        // First entry for the start year, then a year lookup for the reference
                        // year, exactly as for the rent products.
                        nettoRenteUmKapAfRentenBeginnJahr = listeNettoRenteUmKapAf.get(0).getBetragswert();
                        nettoRenteUmKapAfBezugsJahr = ListHelper.getJahresWertBetragDatum(
                            listeNettoRenteUmKapAf, bezugsjahr);
                    }
                    else
                    {
                        nettoRenteUmKapAfRentenBeginnJahr = new decimal(0);
                        nettoRenteUmKapAfBezugsJahr = new decimal(0);
                    }
                }
                catch (Exception ex)
                {
                    // Logs at debug level, then falls back to zero for both capital-product
                    // values.
                    AppContextProvider.getApplicationContext().getLogger().debug(
                        "fillTabelleVersorgungsLueckeNachUmsetzung -> Exception: ", ex);
                    nettoRenteUmKapAfRentenBeginnJahr = new decimal(0);
                    nettoRenteUmKapAfBezugsJahr = new decimal(0);
                }


                // Requires at least one table row, because row 0 is read as the start-year gap.
                // The section flags are true when the gap or the rent-product net pension is zero
                // or negative.
                if (tabelleVersorgungsLueckeNachUmsetzung.size() > 0)
                {
                    //Abschnitt Versorgungsluecke vorhanden
                    textGenReportBasis.hideTxCTextConditional("<varLueckeVorhandenStart>", "<varLueckeVorhandenEnde>",
                                                  (tabelleVersorgungsLueckeNachUmsetzung.get(0).getVersorgungsluecke() <=
                                                   new decimal(0)));
                    //Aufbau Rentenprodukte
                    textGenReportBasis.hideTxCTextConditional("<varRentenprodukteUmgesetztStart>",
                                                  "<varRentenprodukteUmgesetztEnde>",
                                                  nettoRenteUmRenteAfRentenBeginnJahr <= new decimal(0));

                    // Yearly value, unlike most placeholders, which show twelfths.
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettorenteUmgesetzteRentenprodukteRentenBeginnJahr>",
                        FormatJN.EUROWert(nettoRenteUmRenteAfRentenBeginnJahr));
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettoversorgungRentenBeginnJahrNeu>",
                        FormatJN.EUROWert(summeNettoEinkommenRentenbeginn));
                    // Monthly figure as a yearly sum divided by 12; for example, 24,000 becomes
                    // 2,000.
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettoversorgungRentenBeginnJahr/12>",
                        FormatJN.EUROWert(summeNettoEinkommenRentenbeginn / 12));


                    // Net income after implementation in the start year: for example, 20,000 +
                    // 3,000 + 1,200 = 24,200, shown as 2,016.67 per month.
                    var summeNeu = summeNettoEinkommenRentenbeginn + nettoRenteUmRenteAfRentenBeginnJahr +
                                   nettoRenteUmKapAfRentenBeginnJahr;
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettoversorgungNachUmsetzungRentenBeginnJahr/12>",
                        FormatJN.EUROWert(summeNeu / 12));

                    // Same sum for the reference year, using the year-looked-up product values.
                    summeNeu = summeNettoEinkommenBezugsjahr + nettoRenteUmRenteAfBezugsJahr + nettoRenteUmKapAfBezugsJahr;
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettoversorgungNachUmsetzungBezugsjahrRentenphase/12>",
                        FormatJN.EUROWert(summeNeu / 12));

                    // Yearly gap after implementation, taken from table row 0.
                    textGenReportBasis.setTxCTextIfExists("<varAltersversorgungsLueckeRentenBeginnJahrNeu>",
                                              FormatJN.EUROWert(
                                                  tabelleVersorgungsLueckeNachUmsetzung.get(0).getVersorgungsluecke()));

                    // Reference-year gap comes from a year lookup in the table through ListUtil,
                    // not from row 0.
                    textGenReportBasis.setTxCTextIfExists(
                        "<varVersorgungslueckeNachUmsetzungBezugsjahrRentenphase/12>",
                        FormatJN.EUROWert(ListUtil.getVersorgungsLueckeNachUmsetzung(tabelleVersorgungsLueckeNachUmsetzung, bezugsjahr).getVersorgungsluecke() / 12));

                    // Monthly version of the row-0 gap written two calls above.
                    textGenReportBasis.setTxCTextIfExists("<varAltersversorgungsLueckeRentenBeginnJahrNeu/12>",
                                              FormatJN.EUROWert(
                                                  tabelleVersorgungsLueckeNachUmsetzung.get(0).getVersorgungsluecke() / 12));

                    //Aufbau Kapitalprodukte
                    textGenReportBasis.hideTxCTextConditional("<varKapitalprodukteUmgesetztStart>",
                                                  "<varKapitalprodukteUmgesetztEnde>",
                                                  nettoRenteUmKapAfRentenBeginnJahr <= new decimal(0));

                    // Yearly net pension from capital products; it stays zero unless the program
                    // condition above selected the capital list.
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettorenteUmgesetzteKapitalprodukteRentenBeginnJahr>",
                        FormatJN.EUROWert(nettoRenteUmKapAfRentenBeginnJahr));

                    // Monthly rent-product net pension for the start year.
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettorenteUmgesetzteRentenprodukteRentenBeginnJahr/12>",
                        FormatJN.EUROWert(nettoRenteUmRenteAfRentenBeginnJahr / 12));


                    // Monthly capital-product net pension for the start year.
                    textGenReportBasis.setTxCTextIfExists(
                        "<varNettorenteUmgesetzteKapitalprodukteRentenBeginnJahr/12>",
                        FormatJN.EUROWert(nettoRenteUmKapAfRentenBeginnJahr / 12));
                }
            }

            // Reused for both the reference year and the start year; it is reassigned before the
            // second write.
            decimal summeSozialabgaben;
            // Social contributions for the reference year; this value is written without division
            // by 12, unlike the income and tax placeholders next to it.
            summeSozialabgaben = SozialversicherungsUtil.getSozialversicherungGesamt(getKunde(), bezugsjahr);

            // Textersetzungen Rentenphase          
            // Steuern, Summe Einnahmen
            textGenReportBasis.hideTxCTextConditional(
                "<varRentenphaseGroesserEinJahrStart>", "<varRentenphaseGroesserEinJahrEnde>",
                (kunde.getGrunddatenOutputs().getTodesDatum(VIPA.I).getYear() - rentenbeginn <= 1));
            
            // Final reference year as plain text, matching the label written earlier.
            textGenReportBasis.setTxCTextIfExists("<varVariablesBezugsjahrRentenphase>", bezugsjahr.ToString()); 
                                          
            // Income, taxes and net income for the reference year, each divided by 12 to give
            // monthly values.
            textGenReportBasis.setTxCTextIfExists("<varSummeEinnahmenVariablesBezugsjahrRentenphase>", FormatJN.EUROWert(summeEinkommenBezugsjahr / 12));
            textGenReportBasis.setTxCTextIfExists("<varSozialabgabenVariablesBezugsjahrRentenphase>", FormatJN.EUROWert(summeSozialabgaben));
            textGenReportBasis.setTxCTextIfExists("<varSteuernVariablesBezugsjahrRentenphase>", FormatJN.EUROWert(summeSteuernBezugsjahr / 12));
            textGenReportBasis.setTxCTextIfExists("<varNettoversorgungVariablesBezugsjahrRentenphase>", FormatJN.EUROWert(summeNettoEinkommenBezugsjahr / 12));
                                        
                                          

            // Rentenbedarf
            var rentenbedarf = getKunde().getSzenario().getRentenbedarf().getRentenbedarfLeistungsPhase();
            // Pension need in the reference year, looked up by year in the benefit-phase list and
            // shown per month.
            textGenReportBasis.setTxCTextIfExists("<varRentenbedarfVariablesBezugsjahrRentenphase/12>",
                                          FormatJN.EUROWert(ListHelper.getJahresWertBetragDatum(rentenbedarf, bezugsjahr) / 12));
            // Today's yearly pension need shown per month, and on the next call unchanged as a
            // yearly value.
            textGenReportBasis.setTxCTextIfExists("<varRentenbedarfHeute>",
                                          FormatJN.EUROWert(getKunde().getSzenario().getRentenbedarf().getRentenbedarfHeuteProJahr() / 12));
            textGenReportBasis.setTxCTextIfExists("<varRentenbedarfHeuteJahr>",
                                          FormatJN.EUROWert(getKunde().getSzenario().getRentenbedarf().getRentenbedarfHeuteProJahr()));
            // Inflation rate from the same pension-need settings, formatted as a percentage.
            textGenReportBasis.setTxCTextIfExists("<varInflationsrate>",
                                          FormatJN.ProzentWert(getKunde().getSzenario().getRentenbedarf().getInflation()));
            // Pension need in the start year, found by the same year lookup as for the reference
            // year.
            textGenReportBasis.setTxCTextIfExists("<varRentenbedarfRentenbeginn>",
                                          FormatJN.EUROWert(ListHelper.getJahresWertBetragDatum(rentenbedarf, rentenbeginn) / 12));
            // Pension need as a percentage of net value.
            textGenReportBasis.setTxCTextIfExists("<varPrzNettowertRentenbedarf>",
                                          FormatJN.ProzentWert(getKunde().getSzenario().getRentenbedarf().getRentenbedarfInProzent()));

            // Start-year taxes, net income and income, each divided by 12 like the reference-year
            // set.
            textGenReportBasis.setTxCTextIfExists("<varSteuernRentenBeginnJahr>", FormatJN.EUROWert(summeSteuernRentenbeginn / 12));
            textGenReportBasis.setTxCTextIfExists("<varNettoversorgungRentenBeginnJahr>", FormatJN.EUROWert(summeNettoEinkommenRentenbeginn / 12));
            textGenReportBasis.setTxCTextIfExists("<varSummeEinnahmenRentenBeginnJahr>", FormatJN.EUROWert(summeEinkommenRentenbeginn / 12));
            // Recomputed for the start year, overwriting the reference-year value that was already
            // written.
            summeSozialabgaben = SozialversicherungsUtil.getSozialversicherungGesamt(getKunde(), getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.I).getYear());
            textGenReportBasis.setTxCTextIfExists("<varSozialabgabenRentenBeginnJahr>", FormatJN.EUROWert(summeSozialabgaben));

            var szenarioVersorgungsluecke = getKunde().getSzenario().getVersorgungsluecke();
            // Gap calculation for pension type RentenbeginnArbeitgeber, with dynamization and
            // product variant from the scenario's gap settings; its service is reused below for
            // required capital and savings rate.
            var inputVersorgungslueckeINR = new InputVersorgungsluecke(getKunde(), Rententyp.RentenbeginnArbeitgeber, szenarioVersorgungsluecke.getDynamisierung(), szenarioVersorgungsluecke.getProduktVariante());
            var versorgungslueckeServiceINR = new VersorgungslueckeService(inputVersorgungslueckeINR);
            IOutputVersorgungsluecke versorgungslueckeInr = versorgungslueckeServiceINR.getOutputVersorgungsluecke();
            // The first entry of the gap list is taken as the pension start year gap.
            var altersVersorgungsluecke = versorgungslueckeInr.getAltersversorgungsLuecke().get(0).getBetragswert();
            textGenReportBasis.setTxCTextIfExists("<varAltersversorgungsLueckeRentenBeginnJahr>", FormatJN.EUROWert(altersVersorgungsluecke));
            textGenReportBasis.setTxCTextIfExists("<varAltersversorgungsLueckeRentenBeginnJahr/12>", FormatJN.EUROWert(altersVersorgungsluecke / 12));

            // Pension-phase length of the customer (VIPA.I) as plain text.
            textGenReportBasis.setTxCTextIfExists("<varDauerRentenjahre_{VI}>", getKunde().getGrunddatenOutputs().getRentenjahre(VIPA.I).ToString());
            

            // Flag for the zero-gap section is true when a positive gap exists.
            textGenReportBasis.hideTxCTextConditional("<varVersorgungslückeNullStart>", "<varVersorgungslückeNullEnde>",
                                           (altersVersorgungsluecke > new decimal(0)));
            // Reference-year gap found by year in the gap list, shown per month.
            textGenReportBasis.setTxCTextIfExists("<varVersorgungsLueckeVariablesBezugsjahrRentenphase/12>", FormatJN.EUROWert(
                            ListHelper.getJahresWertBetragDatum(versorgungslueckeInr.getAltersversorgungsLuecke(), bezugsjahr) / 12));
            
            if (getKunde().isVerheiratet())
            {
                // Partner income flag: the third argument is the start year minus the calculation
                // year (for example, 2030 − 2025 = 5), and the flag is true when that income is
                // zero or less.
                textGenReportBasis.hideTxCTextConditional("<varNettoversorgungMitEinkommenPAStart>", "<varNettoversorgungMitEinkommenPAEnde>",
                                           (ModulEinkommen.getBeruflicheEinkommenJahrI(kunde, VIPA.II,
                                                                                       rentenbeginn -
                                                                                       AppContextProvider
                                                                                           .getApplicationContext()
                                                                                           .getBerechnungsdatum()
                                                                                           .getYear(),
                                                                                       false, rentenbeginn) <= 0));
                // Flag is true when compareDate of the partner's death date against the customer's
                // returns 0 or more.
                textGenReportBasis.hideTxCTextConditional("<varEhepartnerStirbtFrueherAlsInteressentJaStart>", "<varEhepartnerStirbtFrueherAlsInteressentJaEnde>",
                                         (getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.II).compareDate(getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.I)) > -1));
                // Partner's death year as plain text.
                textGenReportBasis.setTxCTextIfExists("<varTodesjahrPA>", getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.II).getYear().ToString());
            }
            else
            {
                // Unmarried: the partner-income section is always flagged.
                textGenReportBasis.hideTxCTextConditional("<varNettoversorgungMitEinkommenPAStart>", "<varNettoversorgungMitEinkommenPAEnde>", true);
            }

            // Product variant text from the scenario's gap settings.
            textGenReportBasis.setTxCTextIfExists("<varLueckeProduktVariante>", szenarioVersorgungsluecke.getProduktVarianteText());

            // The class comes from the application definition and is instantiated by reference;
            // the cast requires it to be a NoetigeSparrateUtil or a subclass.
            var noetigeSparrateUtil = (NoetigeSparrateUtil)ClassReference.instantiate(ConfigManager.getInstance().getApplicationDefinition().getNoetigeSparrateUtil());

            // Same pension type, dynamization, variant and service instance as the gap
            // calculation, so required capital matches the displayed gap; the key of the returned
            // pair is shown.
            var noetigerKapitalbedarf = noetigeSparrateUtil.getNoetigerKapitalbedarfAltersversorgungsLuecke(
                Rententyp.RentenbeginnArbeitgeber, getKunde(),
                szenarioVersorgungsluecke.getDynamisierung(),
                szenarioVersorgungsluecke.getProduktVariante(),
                versorgungslueckeServiceINR);
            textGenReportBasis.setTxCTextIfExists("<varNoetigerKapitalbedarf>", FormatJN.EUROWert(noetigerKapitalbedarf.getKey()));
            
            // Required savings rate, computed with the same inputs and service instance as the
            // required capital.
            var noetigeSparrate = noetigeSparrateUtil.getNoetigeSparrate(Rententyp.RentenbeginnArbeitgeber, getKunde(),
                                                                                szenarioVersorgungsluecke.getDynamisierung(),
                                                                                szenarioVersorgungsluecke.getProduktVariante(),
                                                                                versorgungslueckeServiceINR);
            // Yearly rate divided by 12 and rounded with roundDefault before formatting.
            textGenReportBasis.setTxCTextIfExists("<varMonatlicheSparrateVersorgungsbedarf>", FormatJN.EUROWert(MathUtilsJN.roundDefault(noetigeSparrate / 12)));

            // Complementary flags: a dynamization above zero flags only the no-dynamics section,
            // and zero or less flags only the dynamics section.
            textGenReportBasis.hideTxCTextConditional("<varDynamikStart>", "<varDynamikEnde>",
                           (szenarioVersorgungsluecke.getDynamisierung() <= new decimal(0)));
            textGenReportBasis.hideTxCTextConditional("<varkeineDynamikStart>", "<varkeineDynamikEnde>",
                           (szenarioVersorgungsluecke.getDynamisierung() > new decimal(0)));
            // Dynamization rate formatted as a percentage.
            textGenReportBasis.setTxCTextIfExists("<varDynamisierung>", FormatJN.ProzentWert(szenarioVersorgungsluecke.getDynamisierung()));
            // Chart -------------------------

            if (!versorgungslueckeInr.isHatAltersversorgungsLuecke() && !versorgungslueckeInr.isHatAltersDeckungBestehendeVersorgung() && !versorgungslueckeInr.isHatAltersUeberversorgungBestehendeVersorgung())
            {
                // No gap, no coverage and no over-provision: the image placeholder gets null
                // instead of a chart.
                textGenReportBasis.setTxCGrafikIfExists("<IMAGE_LUECKE>", null);
            }
            else
            {
                // Chart built from the three gap series and their presence flags, exported at 600
                // by 400 with the legend on the left.
                textGenReportBasis.setTxCGrafikIfExists("<IMAGE_LUECKE>", TeeChartUtil.exportChart(ChartFactory.createVersorgungslueckeChart(
                        versorgungslueckeInr.getAltersversorgungsLuecke(),
                        versorgungslueckeInr.getAltersDeckungBestehendeVersorgung(),
                        versorgungslueckeInr.getAltersUeberversorgungBestehendeVersorgung(),
                        true,
                        versorgungslueckeInr.isHatAltersversorgungsLuecke(),
                        versorgungslueckeInr.isHatAltersDeckungBestehendeVersorgung(),
                        versorgungslueckeInr.isHatAltersUeberversorgungBestehendeVersorgung()),
                       600, 400, LegendPlacement.LEFT));
            }
        }

    }
}
