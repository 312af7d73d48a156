/*
 * Computes a retirement provision gap and the savings rate needed to close it, writing each
 * intermediate value into the output object. calculate runs a fixed sequence. First, the yearly
 * net gap is pension need minus net income. Next, it is grossed up for tax and KV/PV shares and
 * discounted to a required capital at the payout-phase interest rate. That capital is annuitised
 * for actual and unisex life expectancy so it can be scaled by their ratio. Last, the capital,
 * floored at zero, feeds an iterative solver that rescales a savings target until the plan's end
 * capital after costs lies within 1 of it.
 */
using System;
using ZaldeNor.Calc_Financial;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor.Versorgungsluecke.Output;
using Common_Base_Calc.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;

namespace ZaldeNor.Versorgungsluecke.Rechner {
    /// <summary>
    ///   Diese Klasse ermittelt alle Werte für die Rentenlücke.
    /// </summary>
    public class CalculatorVersorgungsluecke {
        // input values
        private readonly IInputVersorgungsluecke input;

        // calculated values
        private readonly IOutputVersorgungsluecke output;

        /// <summary>
        /// Erstellt einen RenteRechner.
        /// </summary>
        /// <param name="inputVersorgungsluecke">die Klasse die die restlichen Input Werte bearbeitet.</param>
        public CalculatorVersorgungsluecke(IInputVersorgungsluecke inputVersorgungsluecke, IOutputVersorgungsluecke outputVersorgungsluecke) {
            this.input = inputVersorgungsluecke;
            this.output = outputVersorgungsluecke;
        }

        /// <summary>
        ///       Integration der Input Klassen und berechnet alle Werte für die Altersversorgungslücke.
        /// </summary>      
        public void calculate() {
            if (validateInput()) {
                // 1) Berechne den noetigen Kapitalbedarf, um den Rentenwunsch abzudecken
                IListJN<BetragDatum> listAltersversorgungsLueckeNetto = new ListJN<BetragDatum>();
                // These two lists and the net list above start empty and are filled only as side
                // outputs of berechneAltersversorgungsLuecke in the next statement, so they must
                // exist before that call and are handed to output only afterwards.
                IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung = new ListJN<BetragDatum>();
                IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung = new ListJN<BetragDatum>();

                // The returned list is the gap clamped at zero per year, while
                // listAltersversorgungsLueckeNetto keeps negative values; only the unclamped net
                // list feeds the gross-up in step 2, so years of overprovision reduce the capital
                // requirement.
                output.setAltersVersorgungsluecke(berechneAltersversorgungsLuecke(listAltersversorgungsLueckeNetto, listAltersUeberversorgungBestehendeVersorgung, listAltersDeckungBestehendeVersorgung));
                output.setAltersUeberversorgungBestehendeVersorgung(listAltersUeberversorgungBestehendeVersorgung);
                output.setAltersDeckungBestehendeVersorgung(listAltersDeckungBestehendeVersorgung);

                // 2) Berechne die Bruttowerte für die Jahre Rentenbedarf (Netto-Brutto) (75%-EKSt, KV/PV)
                IListJN<BetragDatum> listAltersversorgungsLueckeBrutto = berechneAltersversorgungsLueckeBrutto(listAltersversorgungsLueckeNetto);


                // 3) Berechne den noetigen Kapitalbedarf für die Bruttowerte mit Tatsächlicher Lebenserwartung
                // dieser entspricht dem, der im BV benötigt wird.
                Decimal noetigerKapitalbedarfTatsaechlicherLebenserwartung = berechneNoetigerKapitalbedarfAltersversorgungsLueckeMitTatsaechlicherLebenserwartung(listAltersversorgungsLueckeBrutto);
                // Annuitises the required capital using actual life expectancy and the input
                // pension increase; the same call with 0 in the next statement gives the
                // comparison value without dynamics.
                var bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr = berechneBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(noetigerKapitalbedarfTatsaechlicherLebenserwartung, input.getRentensteigerung(), false);
                output.setBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr);
                output.setBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahrOhneDyn(berechneBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(noetigerKapitalbedarfTatsaechlicherLebenserwartung, 0, false));

                // 3a) Berechne die evtl. benötigte Rente bei Unisextarif-Berechnung
                Decimal bruttorenteMitUnisexLebenserwartungRentenbeginnjahr = berechneBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(noetigerKapitalbedarfTatsaechlicherLebenserwartung, input.getRentensteigerung(), true);

                // 4) Berechne den corrigierten NoetigenKapitalbedarf mit Tatsächlicher Lebenserwartung und wende evtl. Prüfungslogik an.  
                Decimal noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung = berechneNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung(noetigerKapitalbedarfTatsaechlicherLebenserwartung, bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr, bruttorenteMitUnisexLebenserwartungRentenbeginnjahr);
                output.setNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung(noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung);
                // The unfloored value can be negative when overprovision years outweigh gap years;
                // it is stored as VorPruefung, and only the floored value is passed on to the
                // savings-rate calculation.
                Decimal noetigerKapitalbedarfAltersversorgungsLuecke = Math.Max(noetigerKapitalbedarfAltersversorgungsLueckeVorPruefung, 0);
                output.setNoetigerKapitalbedarfAltersversorgungsLuecke(noetigerKapitalbedarfAltersversorgungsLuecke);

                // 5) Berechne die noetige Sparrate im Falle eines Betrages mit Dynamik
                output.setNoetigeSparrateAltersversorgungsLuecke(berechneNoetigeSparrateAltersversorgungsLuecke(input.getAnzahlZahlungenEndjahr(), noetigerKapitalbedarfAltersversorgungsLuecke, input.getBruttorendite(), input.getBeitragsDynamikNoetigeSparrate(), input.getVerwaltungskostensatz(), input.getAbschlusskostensatz(),  input.getAnzahlVerteiljahre(), input.getBeitragsBeginnDatum().getYear(), input.getAnsparphaseEndjahr() ));

            }


        }

        /// <summary>
        /// For each year of pension need it looks up the summed net income of the same year.
        /// Example with need 2000 and income 2500: net gap -500, overprovision 500, coverage
        /// 2500-500 = 2000, clamped gap 0. With need 2000 and income 1500: net gap 500,
        /// overprovision 0, coverage 1500, clamped gap 500. One entry per need year is added to
        /// each of the three caller lists and to the returned list, all with the need's date.
        /// </summary>
        private IListJN<BetragDatum> berechneAltersversorgungsLuecke(IListJN<BetragDatum> listAltersversorgungsLueckeNetto, IListJN<BetragDatum> listAltersUeberversorgungBestehendeVersorgung,
                                                                 IListJN<BetragDatum> listAltersDeckungBestehendeVersorgung) {
            var listAltersVersorgungsluecke= new ListJN<BetragDatum>();

            // Each flag turns true at the first year with a positive amount and never resets; with
            // an empty need list all three stay false.
            var hatAltersDeckungBestehendeVersorgung = false;
            var hatAltersUeberversorgungBestehendeVersorgung = false;
            var hatAltersVersorgungsluecke = false;

            foreach (var data in input.getRentenbedarfLeistungsphase()) {
                var summe = ListHelper.getJahresWertBetragDatum(input.getSummeNettoeinnahmenLeistungsphase(), data.getDatum().getYear());
                var altersLueckeNetto = data.getBetragswert() - summe;
                var altersUeberversorgungBestehendeVersorgung = Math.Max(new decimal(0), summe - data.getBetragswert());
                var altersDeckungBestehendeVersorgung = Math.Max(new decimal(0), summe - altersUeberversorgungBestehendeVersorgung);
                if (!hatAltersDeckungBestehendeVersorgung && altersDeckungBestehendeVersorgung > 0) {
                    hatAltersDeckungBestehendeVersorgung = true;
                }
                if (!hatAltersUeberversorgungBestehendeVersorgung && altersUeberversorgungBestehendeVersorgung > 0) {
                    hatAltersUeberversorgungBestehendeVersorgung = true;
                }

                listAltersversorgungsLueckeNetto.add(new BetragDatum(altersLueckeNetto, data.getDatum()));
                listAltersUeberversorgungBestehendeVersorgung.add(new BetragDatum(altersUeberversorgungBestehendeVersorgung, data.getDatum()));
                listAltersDeckungBestehendeVersorgung.add(new BetragDatum(altersDeckungBestehendeVersorgung, data.getDatum()));
                var altersVersorgungsLueckeNettoMin0 = Math.Max(new decimal(0), altersLueckeNetto);
                if (!hatAltersVersorgungsluecke && altersVersorgungsLueckeNettoMin0 > 0) {
                    hatAltersVersorgungsluecke = true;
                }
                listAltersVersorgungsluecke.add(new BetragDatum(altersVersorgungsLueckeNettoMin0, data.getDatum()));
            }

            // The flags are written even when no year was processed, so output always gets a
            // definite true or false.
            output.setHatAltersDeckungBestehendeVersorgung(hatAltersDeckungBestehendeVersorgung);
            output.setHatAltersUeberversorgungBestehendeVersorgung(hatAltersUeberversorgungBestehendeVersorgung);
            output.setHatAltersVersorgungsluecke(hatAltersVersorgungsluecke);

            return listAltersVersorgungsluecke;
        }
       
        /// <summary>
        /// Gross = net / (1 - (steuersatz - k * grenzsteuersatzImAlter) - k), where k is the year's
        /// KV/PV share. Example: net 500, steuersatz 0.2, k 0.1, grenzsteuersatz 0.3 gives 1 - 0.17
        /// - 0.1 = 0.73, so 500 / 0.73 ≈ 684.93 before roundDefault. Negative net years stay
        /// negative. A denominator of exactly zero throws DivideByZeroException for decimal.
        /// </summary>
        private IListJN<BetragDatum> berechneAltersversorgungsLueckeBrutto(IListJN<BetragDatum> listAltersversorgungsLueckeNetto) {
            var listAltersversorgungsLueckeBrutto = new ListJN<BetragDatum>();
            foreach (var data in listAltersversorgungsLueckeNetto) {
                // The clone supplies the date of the new entry; only its amount is replaced by the
                // grossed-up value.
                var datum = (BetragDatum)data.Clone();
                var summeKVPVEK = ListHelper.getJahresWertValueDatum(input.getKPVPflichtigerAnteil(), data.getDatum().getYear());
                datum.setBetragswert(MathUtilsJN.roundDefault(data.getBetragswert() / (1 - (input.getSteuersatz() - summeKVPVEK *
                                                                                     input.getGrenzsteuersatzGesamtImAlter()) -
                                                                           summeKVPVEK)));
                listAltersversorgungsLueckeBrutto.add(datum);
            }

            return listAltersversorgungsLueckeBrutto;
        }
       
        private Decimal berechneNoetigerKapitalbedarfAltersversorgungsLueckeMitTatsaechlicherLebenserwartung(IListJN<BetragDatum> jahreszahlungen) {
            // Present value at the payout-phase interest rate of the whole gross series, including
            // negative years, which lower the result.
            Decimal noetigerKapitalbedarf = FinancialRechner.getNoetigerAnfangsKapitalWertFuerZahlungsreihe(jahreszahlungen, input.getZinssatzVerrentungsphase());

            return noetigerKapitalbedarf;
        }

        private Decimal berechneBruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr(Decimal noetigerKapitalbedarf, decimal rentensteigerung, bool isUnisextarif) {
            // Payouts run from pension start to the input death date, paid monthly. isUnisextarif
            // together with the input unisex end date selects the unisex variant used in step 3a.
            Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr = FinancialRechner.getVerrentungEinesKapitalwertsBeginnJahr(input.getRentenbeginnDatum(),
                                                                                                                                              input.getTodesdatum(),
                                                                                                                                              noetigerKapitalbedarf,
                                                                                                                                              input.getZinssatzVerrentungsphase(),
                                                                                                                                              rentensteigerung,
                                                                                                                                              isUnisextarif,
                                                                                                                                              input.getUnisexEnddatum(),
                                                                                                                                              false,
                                                                                                                                              Zahlungsweise.monatlich,
                                                                                                                                              true,
                                                                                                                                              input.getUnterjaehrigeVerzinsungsart());

            return bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr;
        }

        /// <summary>
        /// Example: actual annuity 1000 and unisex annuity 950 give a factor of about 1.0526. If
        /// the unisex annuity is zero or negative, the factor is 1 and the capital stays unchanged.
        /// </summary>
        private Decimal berechneUnisexVersorgungslueckeAnpassungsfaktor(Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr, Decimal bruttorenteMitUnisexLebenserwartungRentenbeginnjahr) {
            if (bruttorenteMitUnisexLebenserwartungRentenbeginnjahr > 0) {
                return bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr / bruttorenteMitUnisexLebenserwartungRentenbeginnjahr;
            }

            return 1;
        }

        private Decimal berechneNoetigerKapitalbedarfAltersversorgungsLueckeVorPruefung(Decimal noetigerKapitalbedarfMitTatsaechlicherLebenserwartung, Decimal bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr, Decimal bruttorenteMitUnisexLebenserwartungRentenbeginnjahr) {
            // Example: capital 200000 with factor 1.0526 gives about 210526 after roundDefault.
            Decimal noetigerKapitalbedarfAltersversorgungsLuecke = MathUtilsJN.roundDefault(noetigerKapitalbedarfMitTatsaechlicherLebenserwartung * berechneUnisexVersorgungslueckeAnpassungsfaktor(bruttorenteMitTatsaechlicherLebenserwartungRentenbeginnjahr, bruttorenteMitUnisexLebenserwartungRentenbeginnjahr));

            return noetigerKapitalbedarfAltersversorgungsLuecke;
        }

        /// <summary>
        /// Builds a yearly payment plan from beginJahr to endJahr that reaches the given capital at
        /// rendite with yearly increase dynamik. Only the final year is adjusted here, and only
        /// when the plan has exactly one entry per year, so that index endJahr - beginJahr is its
        /// last element. That amount is scaled by 12/anzahlZahlungenEndjahr, rounded as a monthly
        /// rate, and multiplied back by 12. Example: 1200 with 6 payments gives 2400, then a
        /// monthly 200, stored as 2400.
        /// </summary>
        private IListJN<BetragDatum> berechneNoetigeSparrateAltersversorgungsLuecke_Vorlaeufig(int anzahlZahlungenEndjahr, decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal rendite, decimal dynamik,  int beginnJahr, int endJahr) {
            var sparrate = FinancialRechner.getNoetigeZahlungsreiheFuerEndkapitalAlleJahre(
                new DateTimeJN(beginnJahr, 1, 1),
                new DateTimeJN(endJahr, 1, 1),
                noetigerKapitalbedarfAltersversorgungsLuecke,
                rendite,
                dynamik,
                true,
                Zahlungsweise.monatlich);

            if (sparrate.size() > 0 && sparrate.size() == endJahr - beginnJahr + 1) {
                var wert = sparrate.get(endJahr - beginnJahr).getBetragswert();
                sparrate.get(endJahr - beginnJahr).setBetragswert(MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(wert * new decimal(12) / anzahlZahlungenEndjahr) / new decimal(12)) * new decimal(12));

            }

            return sparrate;
        }


        /// <summary>
        /// Rescales a savings target iteratively because costs reduce the plan's end capital. Each
        /// pass builds a plan for the current target and computes its end capital with
        /// administration and closing costs. The rest is the true required capital minus that end
        /// capital. While the rest exceeds 1 in absolute value, the target is multiplied by
        /// required/end. Example: required 100000, end capital 95000, so the target becomes about
        /// 105263.16 for the next pass. The first year's amount of the last plan is returned.
        /// </summary>
        public Decimal berechneNoetigeSparrateAltersversorgungsLuecke(int anzahlZahlungenEndjahr, decimal noetigerKapitalbedarfAltersversorgungsLuecke, decimal rendite, decimal dynamik, decimal verwaltungskostensatz, decimal abschlusskostensatz, int verteiljahre, int beginnJahr, int endJahr) {
            var production = false;
            IListJN<BetragDatum> beitragsUbersichtVorlaeufig;
            Decimal noetigerKapitalbedarfAltersversorgungsLueckeIteration = MathUtilsJN.roundDefault(noetigerKapitalbedarfAltersversorgungsLuecke);

            // These two fields store the rests of alternating passes, selected by loopNr toggling
            // 0 and 1. They start at 0, but they are compared only when the absolute rest exceeds
            // 1, so the initial zeros can never match.
            Decimal restAufStelleVorNoetigeSParrate = 0;
            Decimal restAufStelleNachNoetigeSParrate = 0;
            int loopNr = 0;
            do {
                // 5) berechne Sparplan vorwärts
                beitragsUbersichtVorlaeufig = berechneNoetigeSparrateAltersversorgungsLuecke_Vorlaeufig(anzahlZahlungenEndjahr, noetigerKapitalbedarfAltersversorgungsLueckeIteration, rendite, dynamik, beginnJahr, endJahr);

                // 6) Endkapital Sparplan
                Decimal endkapitalEinmaligVorlaeufigErrechnet = FinancialRechner.getEndKapitalwertEinerZahlungsreiheEndJahr(
                                                                                 new DateTimeJN(beginnJahr, 1, 1),
                                                                                 new DateTimeJN(endJahr, 1, 1),
                                                                                 beitragsUbersichtVorlaeufig,
                                                                                 rendite,
                                                                                 false,
                                                                                 0,
                                                                                 verwaltungskostensatz,
                                                                                 false,
                                                                                 0,
                                                                                 abschlusskostensatz,
                                                                                 verteiljahre,
                                                                                 false,
                                                                                 Zahlungsweise.monatlich,
                                                                                 anzahlZahlungenEndjahr, 0, 0,
                                                                                 false,
                                                                                 true);
                // 7) Rest auf Stelle
                Decimal restAufStelleEinmaligVorlaeufigErrechnet = noetigerKapitalbedarfAltersversorgungsLuecke - endkapitalEinmaligVorlaeufigErrechnet;
                // With a single savings year only anzahlZahlungenEndjahr of 12 months are paid.
                // The end capital is therefore scaled by n/12 before it is compared; for example,
                // 12000 with 6 payments counts as 6000.
                if (endJahr == beginnJahr) {
                    restAufStelleEinmaligVorlaeufigErrechnet = noetigerKapitalbedarfAltersversorgungsLuecke -
                                                               endkapitalEinmaligVorlaeufigErrechnet *
                                                               anzahlZahlungenEndjahr / new decimal(12);
                }
                // 8) Wird der Rest auf Stelle < 1 abgebrochen, neuen Endkapitalplan bestätigen. Wenn > 1
                if (Math.Abs(restAufStelleEinmaligVorlaeufigErrechnet) > 1 && endkapitalEinmaligVorlaeufigErrechnet != 0) {
                    // 9) Prüfe bei AbbruchSchleife ob eine Merkmal vorhanden war
                    if ((restAufStelleVorNoetigeSParrate == restAufStelleEinmaligVorlaeufigErrechnet) ||
                        (restAufStelleNachNoetigeSParrate == restAufStelleEinmaligVorlaeufigErrechnet)) {
                        // A rest equal to the value from one or two passes earlier means the
                        // scaling is cycling, so the loop stops with the current plan even though
                        // the rest exceeds 1.
                        production = true;
                    } else {
                        // 10) Neuen KapitalbedarfLeistung2 übernehmen
                        // 11) Berechnung auf Basis der neuen Werte starten

                        // Merker zur Absicherung gegen Endlosschleife
                        if (loopNr == 0) {
                            restAufStelleVorNoetigeSParrate = restAufStelleEinmaligVorlaeufigErrechnet;
                            loopNr++;
                        } else {
                            restAufStelleNachNoetigeSParrate = restAufStelleEinmaligVorlaeufigErrechnet;
                            loopNr = 0;
                        }
                        
                        // The outer condition guarantees a nonzero end capital here. A factor
                        // above 1 raises the target when the plan fell short after costs, and a
                        // factor below 1 lowers it when the plan overshot.
                        Decimal faktorSparrate = noetigerKapitalbedarfAltersversorgungsLuecke / endkapitalEinmaligVorlaeufigErrechnet;
                        if(endJahr == beginnJahr) {
                            // Uses the same n/12 scaling as the rest calculation above, so that
                            // the factor and the rest refer to the same counted end capital.
                            faktorSparrate = noetigerKapitalbedarfAltersversorgungsLuecke / (endkapitalEinmaligVorlaeufigErrechnet * anzahlZahlungenEndjahr / new decimal(12));
                        }
                        noetigerKapitalbedarfAltersversorgungsLueckeIteration *= faktorSparrate;
                        // Rounding the target each pass keeps successive rests comparable for the
                        // repeat check above.
                        noetigerKapitalbedarfAltersversorgungsLueckeIteration = MathUtilsJN.roundDefault(noetigerKapitalbedarfAltersversorgungsLueckeIteration);
                    }
                } else {
                    // Stops when the rest is within 1, or when the end capital is 0 because no
                    // rescaling factor can be formed then.
                    production = true;
                }

            } while (production == false);



            // Returns the first year's amount of the last plan; when dynamik is nonzero, later
            // years differ from it.
            return beitragsUbersichtVorlaeufig.get(0).getBetragswert();
        }



        /// <summary>
        /// Validiert alle Input Werte.
        /// </summary>
        /// <returns>Falls alle Inputwerte valide sind, wird true zurückgegeben.</returns>
        private bool validateInput() {
            bool valid = true;

            return valid;
        }
    }
}
