/*
 * Computes the saving phase of a Wohn-Riester comparison for three financing alternatives: a
 * building-savings contract without Riester, one with Riester embedded, and a Riester pension
 * contract. Two combined-loan variants take their loan sums from the building-savings cases. One
 * public call stores the input, the output and the Riester input in fields, then runs a fixed
 * chain of steps. Each step reads lists and totals that earlier steps wrote into the shared output
 * object. The chain runs from the phase years, through the yearly Riester contributions, tax
 * savings and grants from the Riester calculator, to reinvested tax savings and building-savings
 * balances and sums found by iteration, and ends with the equity put in and the loan amounts for
 * each alternative.
 */
using System;

namespace ZaldeNor.Calc_WohnRiester.Rechner
{
    /// <summary>
    /// Keeps its inputs and its output in instance fields for the length of one berechneAnsparphase
    /// call, so one instance must not run two calculations at the same time. The output object
    /// passed in is filled in place, and several of its totals are added onto their current values.
    /// </summary>
    public sealed class WohnRiesterRechnerAnsparphase
    {
        private Input.Types.IWohnRiesterAnsparphaseInput input;
        private Output.WohnRiesterOutput output;
        /// <summary>
        /// Riester calculator input, passed unchanged to the Riester annuity calculation in the
        /// first contribution step.
        /// </summary>
        private Calc_Base_Versorgungswege.Input.VersorgungswegeInput inputRiester;

        /// <summary>
        /// Entry point: stores the three arguments in the fields and runs all steps; nothing is
        /// returned, and the results are read from output1 afterwards.
        /// </summary>
        public void berechneAnsparphase(Input.Types.IWohnRiesterAnsparphaseInput input1,
            Output.WohnRiesterOutput output1, Calc_Base_Versorgungswege.Input.VersorgungswegeInput inputRiester1)
        {
            input = input1;
            output = output1;
            inputRiester = inputRiester1;

            // The order matters. The phase years come first because every later range check reads
            // them. The Riester grants and tax savings must be split into phases before they can
            // be reinvested or fed into the building-savings contracts. The loan sums need the
            // equity and the building-savings loan computed just before them.
            berechneZeitdatenAnsparUndDarlehensphase();
            berechneEigenkapitalwertAusRiesterRentenVertrag();
            berechneRiesterFoerderungAnsparUndDarlehensphase();
            berechneEigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr();
            berechneEigenkapitalwertAusBausparvertrag();
            berechneEingesetztesEigenkapitalDerFinanzierungsalternativen();
            berechneDarlehenssummeFuerDieFinanzierungsalternativen();
        }

        /// <summary>
        /// Works out the boundary years of the saving and loan phases and stores them in the
        /// output; several getters read a year set by an earlier line, so the set calls must keep
        /// this order.
        /// </summary>
        private void berechneZeitdatenAnsparUndDarlehensphase()
        {
            output.setAnsparEndjahr(getAnsparEndJahr());
            output.setDarlehensStartjahr(getDarlehensStartjahr());
            output.setBauspardarlehensEndjahr(getBauspardarlehensEndjahr());
            output.setDarlehensEndjahr(getDarlehensEndjahr());
            output.setFinanzierungsbausparDarlehensStartjahr(getFinanzierungsbausparDarlehensStartjahr());
            // The financing building-savings loan runs for its effective duration counted
            // inclusively, so a start year S and a duration of 3 give an end year of S+2.
            output.setFinanzierungsbausparDarlehensEndjahrEffektiv(output.getFinanzierungsbausparDarlehensStartjahr()
                .addYears(input.getFinanzierungsbausparDarlehensDauerEffektiv() - 1));
        }

        /// <summary>
        /// Last saving year, inclusive: a start year S with a saving duration of 5 gives S+4. With
        /// no saving duration the end year is S-1, one before the start, so every later range from
        /// the start year up to this year is empty.
        /// </summary>
        private EvraRia.Util.DateTimeJN getAnsparEndJahr()
        {
            if (input.getAnsparDauer() > 0)
            {
                return input.getAnsparStartjahr().addYears(input.getAnsparDauer() - 1);
            }
            return input.getAnsparStartjahr().addYears(-1);
        }

        /// <summary>
        /// First loan year: the year after saving ends, or the start year itself when there is no
        /// saving phase. For start S and duration 5 this is S+5; for duration 0 it is S, which also
        /// equals (S-1)+1, so both branches agree.
        /// </summary>
        private EvraRia.Util.DateTimeJN getDarlehensStartjahr()
        {
            if (input.getAnsparDauer() == 0)
            {
                return input.getAnsparStartjahr();
            }
            return output.getAnsparEndjahr().addYears(1);
        }

        /// <summary>
        /// Building-savings loan end, counting the start year: a loan start L with a duration of 10
        /// gives L+9.
        /// </summary>
        private EvraRia.Util.DateTimeJN getBauspardarlehensEndjahr()
        {
            return output.getDarlehensStartjahr().addYears(input.getBauspardarlehensDauer() - 1);
        }

        /// <summary>
        /// Counted from the saving end year rather than the loan start, which gives the same
        /// inclusive span: a saving end E and a loan duration of 10 give E+10, the tenth year of a
        /// loan that begins at E+1.
        /// </summary>
        private EvraRia.Util.DateTimeJN getDarlehensEndjahr()
        {
            return output.getAnsparEndjahr().addYears(input.getDarlehensDauer());
        }

        /// <summary>
        /// The financing building-savings loan starts after its own saving period inside the loan
        /// phase: a loan start L and a saving period of 3 give L+3.
        /// </summary>
        private EvraRia.Util.DateTimeJN getFinanzierungsbausparDarlehensStartjahr()
        {
            return output.getDarlehensStartjahr().addYears(input.getFinanzierungsbausparAnsparDauer());
        }

        /// <summary>
        /// Copies the yearly saving-phase rows of the Riester result into the output. Rows from the
        /// saving start up to the loan end fill the provisional lists, and rows up to the saving
        /// end also supply the Riester contract's yearly capital value.
        /// </summary>
        private void berechneEigenkapitalwertAusRiesterRentenVertrag()
        {
            // The Riester calculation runs once per call, with the Riester input given to
            // berechneAnsparphase.
            var outputRiesterRente = Calc_Riester.Output.RiesterRechner.getRiesterRente(inputRiester);
            // Only these two lists are emptied here; the other lists below are only appended to,
            // so they rely on the output starting empty.
            output.getSparleistungMaximalFoerderbarAlleJahre().clear();
            output.getVorlaeufigeSteuerersparnisAlleJahre().clear();
            for (var i = 0; i < outputRiesterRente.getVersorgungGesamt().getAnsparphase().size(); i++)
            {
                var ansparphaseAktuell = outputRiesterRente.getVersorgungGesamt().getAnsparphase().get(i);
                //SPARPHASE WOHN-RIESTER:
                if (ansparphaseAktuell.getEinzahlungsjahr() >= input.getAnsparStartjahr().getYear() &&
                    ansparphaseAktuell.getEinzahlungsjahr() <= output.getDarlehensEndjahr().getYear())
                {
                    // All provisional lists are appended in the same branch, so at any index they
                    // hold the same year; later steps depend on this when they read several of
                    // them at one index.
                    output.getSparleistungMaximalFoerderbarAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(
                                
                                    ansparphaseAktuell
                                        .getSparleistungMaximalFoerderbar(),
                                ansparphaseAktuell.getEinzahlungsjahr()
                                ));
                    
                    output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(ansparphaseAktuell.getSparleistung(),
                                ansparphaseAktuell.getEinzahlungsjahr()));
                    output.getVorlaeufigeSteuerersparnisAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(ansparphaseAktuell.getSteuerersparnis(),
                                ansparphaseAktuell.getEinzahlungsjahr()));
                    output.getVorlaeufigeZulagen().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(
                                ansparphaseAktuell.getSonstigeFoerderung(),
                                ansparphaseAktuell.getEinzahlungsjahr()));
                    output.getVorlaeufigerEigenbeitragAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(
                                ansparphaseAktuell.getNettobeitragVorSteuerersparnis(),
                                ansparphaseAktuell.getEinzahlungsjahr()));
                    output.getVorlaeufigerNettobeitragAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(
                                ansparphaseAktuell.getNettobeitrag(),
                                ansparphaseAktuell.getEinzahlungsjahr()));
                }

                // ANSPRUNGPHASE WOHN-RIESTER:
                if (ansparphaseAktuell.getEinzahlungsjahr() >= input.getAnsparStartjahr().getYear() &&
                    ansparphaseAktuell.getEinzahlungsjahr() <= output.getAnsparEndjahr().getYear())
                {
                    // The capital value is taken at the same index i as the saving-phase row, so
                    // the two lists of the Riester result are read as parallel by position.
                    var kapitalwert =
                        outputRiesterRente.getVersorgungGesamt().getKapitalwerte().getKapitalwertAlleJahre()
                            .getAlleJahre()
                            .get(i).getKapitalwert();
                    output.getRiesterRentenVertrag().getEigenkapitalwertAnsparAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(kapitalwert,
                                ansparphaseAktuell.getEinzahlungsjahr()));
                }
            }

            // The last entry is the value in the saving end year. The list stays empty when the
            // saving duration is 0, because no year lies between the start year and the year
            // before it; the end value is then left as it was.
            if (output.getRiesterRentenVertrag().getEigenkapitalwertAnsparAlleJahre().size() > 0)
            {
                output.getRiesterRentenVertrag().setEigenkapitalwertAnsparEndjahr(
                    output.getRiesterRentenVertrag()
                        .getEigenkapitalwertAnsparAlleJahre()
                        .get(output.getRiesterRentenVertrag().getEigenkapitalwertAnsparAlleJahre().size() - 1)
                        .getBetragswert());
            }
        }

        /// <summary>
        ///     Die Einzahlungen des Riestervertrages werden so auf die Ansparphase des Einzahlungsjahres
        ///     und die Steuerersparnis/Zulage auf Darlehensphase ausgeglichen.
        /// </summary>
        private void berechneRiesterFoerderungAnsparUndDarlehensphase()
        {
            // Copies each saving-phase year into the phase lists. When the support is paid in the
            // following year, each saving year takes the grant and tax saving of the previous
            // index, and the first year gets zero: amounts of 100, 110 and 120 for years S, S+1
            // and S+2 become 0, 100 and 110.
            for (var i = 0; i < output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().size(); i++)
            {
                //Alle Jahre in der Ansparphase
                if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(i).getJahr() >=
                    input.getAnsparStartjahr().getYear() &&
                    output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(i).getJahr() <=
                    output.getAnsparEndjahr().getYear())
                {
                    output.getRiesterRentenVertrag().getSparleistungAnsparphaseAlleJahre().add(
                        output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre().get(i));

                    //Steuerersparnis Darlehensphase
                    if (!input.isRiesterFoerderungFolgejahr())
                    {
                        // Without the following-year option, the grant and the tax saving count in
                        // the year they arise.
                        output.getZulagenAnsparphaseAlleJahre().add(output.getVorlaeufigeZulagen().get(i));
                        output.getSteuerersparnisAnsparphaseAlleJahre().add(
                            output.getVorlaeufigeSteuerersparnisAlleJahre().get(i));
                    }
                    else if (output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre()
                                 .get(i)
                                 .getJahr() ==
                             input.getAnsparStartjahr().getYear())
                    {
                        // The zero entries are dated to the saving start year, since no earlier
                        // support falls into the saving phase.
                        output.getZulagenAnsparphaseAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(0, input.getAnsparStartjahr()));
                        output.getSteuerersparnisAnsparphaseAlleJahre().add(
                            new Common_Base_Calc.Types.Finance.BetragDatum(0, input.getAnsparStartjahr()));
                    }
                    else
                    {
                        // Reads the entry at the previous index as the prior year's grant and tax
                        // saving.
                        output.getZulagenAnsparphaseAlleJahre().add(output.getVorlaeufigeZulagen().get(i - 1));
                        output.getSteuerersparnisAnsparphaseAlleJahre().add(
                            output.getVorlaeufigeSteuerersparnisAlleJahre().get(i - 1));
                    }

                    // Own contribution and net contribution are never shifted. The running sum
                    // below also uses the unshifted tax saving and grant at index i, so it comes
                    // out the same with or without the following-year option.
                    output.getEigenbeitragAnsparphaseAlleJahre().add(
                        output.getVorlaeufigerEigenbeitragAlleJahre().get(i));
                    output.getNettobeitragAnsparphaseAlleJahre().add(
                        output.getVorlaeufigerNettobeitragAlleJahre().get(i));

                    //Gesamtsumme Steuerersparnis und Zulagen
                    output.setSummeRiesterFoerderungAnsparphase(output.getSummeRiesterFoerderungAnsparphase() +
                                                                (output.getVorlaeufigeSteuerersparnisAlleJahre()
                                                                     .get(i).getBetragswert() +
                                                                 output.getVorlaeufigeZulagen().get(i)
                                                                     .getBetragswert()));
                }
            }

            // Sums tax saving plus grant over the loan years; an entry counts only when the
            // tax-saving list and the grant list hold the same year at index j.
            for (var j = 0; j < output.getVorlaeufigeSteuerersparnisAlleJahre().size(); j++)
            {
                //Nur in der Darlehensphase die Steuerersparnis und Zulagen berücksichtigen
                if (output.getVorlaeufigeSteuerersparnisAlleJahre().get(j).getJahr() >=
                    output.getDarlehensStartjahr().getYear() &&
                    output.getVorlaeufigeSteuerersparnisAlleJahre().get(j).getJahr() <=
                    output.getDarlehensEndjahr().getYear() &&
                    output.getVorlaeufigeSteuerersparnisAlleJahre().get(j).getJahr() ==
                    output.getVorlaeufigeZulagen().get(j).getJahr())
                {
                    // Adds onto the value already in the output, so that value must start at zero
                    // for a single run.
                    output.setVorlaeufigeSummeRiesterFoerderungDarlehensphase(
                        output.getVorlaeufigeSummeRiesterFoerderungDarlehensphase() +
                        (output.getVorlaeufigeSteuerersparnisAlleJahre().get(j).getBetragswert() +
                         output.getVorlaeufigeZulagen().get(j).getBetragswert()));
                }
            }
            //Durchschnittlich anrechenbare WR-Förderung in der Darlehensphase
            if (input.getDarlehensDauer() > 0)
            {
                // Spreads the loan-phase sum evenly over the loan years; for example, 6,000 over
                // 10 years gives 600 per year. A loan duration of 0 skips this step, because
                // decimal division by zero would throw.
                output.setVorlaeufigerSchnittRiesterFoerderungDarlehensphase(
                    output.getVorlaeufigeSummeRiesterFoerderungDarlehensphase() / input.getDarlehensDauer());
            }
        }

        /// <summary>
        ///     Banksachbearbeiter 24.03.2011
        ///     Anlage der Steuerersparnis bei Wohn-Riester:
        ///     - für Bausparverträge getrennt oder
        ///     - als Einheitsanlage (auch über  Fondswechsel)
        ///     Die Wiederanlage der Steuerersparnis erfolgt i.d.R. über eine Fondssparplan, kann aber auch in einem
        ///     Bausparvertrag angelegt werden. Dann zählt sie aber NICHT für eine Zuteilung!
        ///     --> Vereinfachung und gleichzeitige Anlage im Bausparvertrag aber denkbar, wichtig auch für Prämienzuschlag.
        /// </summary>
        private void berechneEigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr()
        {
            // Both stay zero when tax savings are not reinvested or there is no saving phase.
            decimal eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr = 0;
            decimal summeZinsenWiederanlageSteuerersparnis = 0;
            // Compounds the saving-phase tax savings, after any following-year shift, at the
            // reinvestment rate from the saving start to the saving end year, with year-end
            // payments; the end value and the summed yield are read from the returned result.
            if (input.isWiederanlageSteuerersparnis() && input.getAnsparDauer() > 0)
            {
                output.setEigenkapitalwertWiederanlageSteuerersparnisAlleJahre(
                    Calc_Financial.FinancialRechner.getEndKapitalwertEinerZahlungsreiheAlleJahre(
                        input.getAnsparStartjahr(),
                        output.getAnsparEndjahr(),
                        output.getSteuerersparnisAnsparphaseAlleJahre(),
                        input.getZinsWiederanlageSteuerersparnis(),
                        false, 0, 0,
                        false,
                        0,
                        0,
                        5, true,
                        Common_Base_Calc.Types.Enums.Zahlungsweise.Jahresende,
                        Calc_Financial.FinancialRechner.getAnzahlPerioden(
                            Common_Base_Calc.Types.Enums.Zahlungsweise.Jahresende),
                        0,
                        0,
                        false, true));
                eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr =
                    output.getEigenkapitalwertWiederanlageSteuerersparnisAlleJahre()
                        .getKapitalwertEndjahr();

                summeZinsenWiederanlageSteuerersparnis =
                    output.getEigenkapitalwertWiederanlageSteuerersparnisAlleJahre().getSummeErtrag();
            }
            else
            {
                //Keine Wiederanlage der Steuerersparnis, wird für den Bankvergleich aber mit Null in die Tabelle eingetragen
                output.setEigenkapitalwertWiederanlageSteuerersparnisAlleJahre(
                    new Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe());
                // Writes one zero row per saving year, so that later reads of this table by index
                // find an entry for each year; with no saving phase the loop runs zero times,
                // because the end year is one before the start.
                for (var i = input.getAnsparStartjahr().getYear(); i <= output.getAnsparEndjahr().getYear(); i++)
                {
                    output.getEigenkapitalwertWiederanlageSteuerersparnisAlleJahre().getAlleJahre().add(
                        new Common_Base_Calc.Types.Finance.EndKapitalwertEinerZahlungsreihe(i, 0,
                            0, 0));
                }
            }
            // These two totals are written in both branches, so they reflect the current run.
            output.setEigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr(
                eigenkapitalwertWiederanlageSteuerersparnisAnsparEndjahr);
            output.setSummeZinsenWiederanlageSteuerersparnis(summeZinsenWiederanlageSteuerersparnis);
        }

        /// <summary>
        /// Builds the yearly payments into both building-savings contracts and then evaluates each
        /// one. Without Riester, the payment is the own contribution when tax savings are
        /// reinvested and the net contribution otherwise, each plus the input surcharge. With
        /// Riester, it is the Riester contract's saving-phase payment plus the same surcharge.
        /// </summary>
        private void berechneEigenkapitalwertAusBausparvertrag()
        {
            // Bausparvertrag ohne Riester
            if (input.isWiederanlageSteuerersparnis()) //*3 Optionsfeld anders besetzt
            {
                for (var i = 0; i < output.getEigenbeitragAnsparphaseAlleJahre().size(); i++)
                {
                    if (!input
                            .isRiesterFoerderungFolgejahr()) //*3 Optionsfeld anders besetzt, Wert entsprechend angepasst!
                    {
                        // Each year pays its own amount plus the surcharge, dated with that year's
                        // date.
                        output.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                            .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                                    output.getEigenbeitragAnsparphaseAlleJahre().get(i)
                                        .getBetragswert() + input.getZuschlagSparleistung(),
                                    output.getEigenbeitragAnsparphaseAlleJahre().get(i).getDatum()));
                    }
                    //3. Option
                    else if (output.getEigenbeitragAnsparphaseAlleJahre().get(i).getJahr() ==
                             input.getAnsparStartjahr().getYear())
                    {
                        // In the first saving year under the following-year option, the payment is
                        // the first provisional Riester saving amount plus the surcharge, not the
                        // own contribution.
                        output.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                            .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                                    output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre()
                                        .get(0).getBetragswert() + input.getZuschlagSparleistung(),
                                    output.getEigenbeitragAnsparphaseAlleJahre().get(i).getDatum()));
                    }
                    else
                    {
                        // Later years under the following-year option take the previous index's
                        // amount, so the payments carry the same one-year shift as the grants.
                        output.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                            .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                                    output.getEigenbeitragAnsparphaseAlleJahre().get(i - 1).getBetragswert() +
                                    input.getZuschlagSparleistung(),
                                    output.getEigenbeitragAnsparphaseAlleJahre().get(i).getDatum()));
                    }
                }
            }
            else
            {
                // The same three cases as above, based on the net contribution.
                for (var i = 0; i < output.getNettobeitragAnsparphaseAlleJahre().size(); i++)
                {
                    if (!input.isRiesterFoerderungFolgejahr())
                    {
                        output.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                            .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                                    output.getNettobeitragAnsparphaseAlleJahre().get(i)
                                        .getBetragswert() + input.getZuschlagSparleistung(),
                                    output.getNettobeitragAnsparphaseAlleJahre().get(i).getDatum()));
                    }
                    //3. Option
                    else if (output.getNettobeitragAnsparphaseAlleJahre().get(i).getJahr() ==
                             input.getAnsparStartjahr().getYear())
                    {
                        output.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                            .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                                    output.getRiesterRentenVertrag().getVorlaeufigeSparleistungAlleJahre()
                                        .get(0).getBetragswert() + input.getZuschlagSparleistung(),
                                    output.getNettobeitragAnsparphaseAlleJahre().get(i).getDatum()));
                    }
                    else
                    {
                        output.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                            .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                                    output.getNettobeitragAnsparphaseAlleJahre().get(i - 1).getBetragswert() +
                                    input.getZuschlagSparleistung(),
                                    output.getNettobeitragAnsparphaseAlleJahre().get(i).getDatum()));
                    }
                }
            }
            // ----------------------------------------- Bausparen mit eingebundenem Riester
            foreach (var sl in output.getRiesterRentenVertrag().getSparleistungAnsparphaseAlleJahre())
            {
                // Every Riester saving-phase payment, plus the surcharge, becomes a payment into
                // the contract with Riester embedded.
                output.getBausparvertragMitRiester().getSparleistungAnsparphaseAlleJahre()
                    .add(new Common_Base_Calc.Types.Finance.BetragDatum(
                            sl.getBetragswert() + input.getZuschlagSparleistung(), sl.getDatum()));
            }

            // The contract without Riester is evaluated with one distribution year and the
            // contract with Riester with the count from the input; each call writes only into its
            // own contract.
            berechneEigenkapitalwertAusBausparvertragFuerBausparvertrag(output.getBausparvertragOhneRiester(),
                anzahlVerteiljahreBausparvertrag: 1);
            berechneEigenkapitalwertAusBausparvertragFuerBausparvertrag(output.getBausparvertragMitRiester(),
                input.getAnzahlVerteiljahreRiesterBausparvertrag());
        }

        /// <summary>
        /// Finds a building-savings sum for the contract's payment stream by iteration, then stores
        /// the balances, bonus, sum, loan, fee and allocation quota. The balance depends on the
        /// closing fee, and the fee is a rate on the sum. Each pass therefore recomputes the
        /// balance with the fee for the current sum and compares the balance divided by the sum
        /// with the minimum allocation quota.
        /// </summary>
        private void berechneEigenkapitalwertAusBausparvertragFuerBausparvertrag(Output.Vertrag bausparvertrag,
            int anzahlVerteiljahreBausparvertrag)
        {
            // Result Finanzmathematik
            EvraRia.Collection.Interfaces.IListJN<Common_Base_Calc.Types.Finance.EndKapitalwertEinerZahlungsreihe>
                ausgabeAllejahre;
            decimal bausparendguthaben;
            // Bausparsumme und Zuteilungsquote iterativ ermitteln.
            decimal bausparsumme = 0;
            // The first pass runs without a fee, because no sum is known yet.
            decimal abschlussgebuehr = 0.00M; // Grundannahme initial
            decimal zuteilungsquote_1 = 0;
            decimal zinsbonus;
            bool berechnungStart = true;
            bool berechnungBeenden = false;
            // On the first pass the sum is the balance divided by the minimum quota, rounded down
            // to whole hundreds: a balance of 12,345 and a minimum of 0.4 give 30,862.5, so
            // 30,800. A later pass ends the loop when the quota equals the minimum, or is above it
            // while the previous pass was below. The first pass records a quota of 0, so a second
            // pass above the minimum ends at once; below it, the sum drops by 100 and the loop
            // repeats until the quota reaches or passes the minimum.
            do
            {
                decimal zuteilungsquote = 0.00M;
                Calc_Financial.Types.OutputEndKapitalwertEinerZahlungsreihe outputEndKapitalwert =
                    Calc_Financial.FinancialRechner.getEndKapitalwertEinerZahlungsreiheAlleJahre(
                        input.getAnsparStartjahr(), output.getAnsparEndjahr(),
                        bausparvertrag.getSparleistungAnsparphaseAlleJahre(),
                        input.getZinsAnsparphaseBausparvertrag(), false,
                        0, 0,
                        true,
                        abschlussgebuehr,
                        0,
                        anzahlVerteiljahreBausparvertrag, false,
                        Common_Base_Calc.Types.Enums.Zahlungsweise.Jahresanfang,
                        Calc_Financial.FinancialRechner.getAnzahlPerioden(
                            Common_Base_Calc.Types.Enums.Zahlungsweise.Jahresanfang),
                        0,
                        0,
                        true, false);
                // Kept from the last pass. Its balance was computed with the fee for the final
                // sum, because the pass that ends the loop changes neither the sum nor the fee.
                ausgabeAllejahre = outputEndKapitalwert.getAlleJahre();
                bausparendguthaben = outputEndKapitalwert.getKapitalwertEndjahr();
                zinsbonus = outputEndKapitalwert.getSummeZinsen();
                if (!berechnungStart)
                {
                    // A sum of 0 counts as meeting the minimum, which ends the loop without
                    // dividing by zero; this happens when the first balance is below one hundred
                    // times the minimum quota.
                    if (bausparsumme == 0)
                    {
                        zuteilungsquote = input.getMindestZuteilungsQuote();
                    }
                    else
                    {
                        zuteilungsquote = bausparendguthaben / bausparsumme;
                        
                    }
                }

                if (!berechnungStart && (zuteilungsquote == input.getMindestZuteilungsQuote() || zuteilungsquote > input.getMindestZuteilungsQuote() && zuteilungsquote_1 < input.getMindestZuteilungsQuote()))
                {
                    berechnungBeenden = true;
                }
                else
                {
                    bausparsumme = berechnungStart ?
                        Math.Floor(bausparendguthaben / input.getMindestZuteilungsQuote() / 100) * 100
                        : zuteilungsquote < input.getMindestZuteilungsQuote() ?
                            bausparsumme - 100
                            : bausparsumme + 100;


                    // The fee recomputed from the new sum changes the balance on the next pass.
                    abschlussgebuehr = bausparsumme * input.getQuoteBausparabschlussgebuehr();
                }

                berechnungStart = false;
                // Remembered for the next pass's crossing test and, after the loop, stored as the
                // contract's quota.
                zuteilungsquote_1 = zuteilungsquote;
            } while (!berechnungBeenden);

            // One capital-value row per year from the last pass; with no saving phase, every row
            // is written as zero.
            for (var i = 0; i < ausgabeAllejahre.size(); i++)
            {
                decimal eigenkapitalwertBausparvertragAnsparAlleJahre = 0;
                if (input.getAnsparDauer() > 0)
                {
                    eigenkapitalwertBausparvertragAnsparAlleJahre = ausgabeAllejahre.get(i).getKapitalwert();
                }
                bausparvertrag.getEigenkapitalwertAnsparAlleJahre().add(
                    new Common_Base_Calc.Types.Finance.BetragDatum(
                        eigenkapitalwertBausparvertragAnsparAlleJahre,
                        ausgabeAllejahre.get(i).getJahr()));
            }
            // Without a saving phase, the end value, sum, loan and fee are set to zero, whatever
            // the loop produced.
            if (input.getAnsparDauer() == 0)
            {
                bausparvertrag.setEigenkapitalwertAnsparEndjahr(0);
                bausparvertrag.setBausparsumme(0);
                bausparvertrag.setBauspardarlehen(0);
                bausparvertrag.setBausparAbschlussgebuehr(0);
            }
            else
            {
                // The bonus applies only to the interest earned. A balance of 20,000 with 2,000 of
                // interest and a rate of 0.5 gives 1,000
                // bonus, so the end value is 21,000.
                bausparvertrag.setEigenkapitalwertAnsparEndjahr(
                    bausparendguthaben + input.getZinsbonus() * zinsbonus);
                bausparvertrag.setZinsbonus(input.getZinsbonus() * zinsbonus);
                bausparvertrag.setBausparsumme(bausparsumme);
                // The building-savings loan is the sum less the end value including the bonus: a
                // sum of 50,000 and an end value of 21,000 give 29,000.
                bausparvertrag.setBauspardarlehen(
                    bausparvertrag.getBausparsumme() - bausparvertrag.getEigenkapitalwertAnsparEndjahr());
                bausparvertrag.setBausparAbschlussgebuehr(abschlussgebuehr);
            }
            // The quota is stored in both branches, including when the saving duration is 0.
            bausparvertrag.setZuteilungsQuote(zuteilungsquote_1);
        }

        /// <summary>
        /// Runs three steps in order: the saved equity for each alternative, the support as the
        /// difference from plain building savings, and the equity each alternative puts into the
        /// financing.
        /// </summary>
        private void berechneEingesetztesEigenkapitalDerFinanzierungsalternativen()
        {
            berechneDasJeweilsAngesparteEigenkapital();
            berechneJeweilsDieWohnriesterFoerderung();
            berechneDasJeweilsZurFinanzierungEingesetzteEigenkapital();
        }

        private void berechneDasJeweilsAngesparteEigenkapital()
        {
            // Bausparen ohne Riester = Basis, in die beiden anderen Alternativen wird jeweils der WR-Förderung mit eingerechnet
            output.getBausparvertragOhneRiester().setAngespartesEigenkapitalAlleJahre(
                output.getBausparvertragOhneRiester().getEigenkapitalwertAnsparAlleJahre());
            // Both Riester alternatives get new lists, each filled with its own capital value plus
            // the reinvested tax saving at the same index.
            output.getBausparvertragMitRiester()
                .setAngespartesEigenkapitalAlleJahre(
                    new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>());
            output.getRiesterRentenVertrag()
                .setAngespartesEigenkapitalAlleJahre(
                    new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>());

            // The loop length comes from the contract with Riester. The Riester contract's list
            // and the reinvestment table are read at the same index, so they must hold at least as
            // many entries.
            for (var j = 0; j < output.getBausparvertragMitRiester().getEigenkapitalwertAnsparAlleJahre().size(); j++)
            {
                // (getEigenkapitalwertAnsparAlleJahre trifft nur auf Option 2 zu - Riester gleich als Bauspareinlage mit Wiederanlage Steuerersparnis
                //(getWiederanlageSteuerersparnisAlleJahre().Rows(j)) nur auf Option 3 zu - Riester immer bis zum Ende der Ansparphase als Bauspareinlage
                //und dann Wiederanlage der Steuerersparnis
                output.getBausparvertragMitRiester().getAngespartesEigenkapitalAlleJahre().add(
                    new Common_Base_Calc.Types.Finance.BetragDatum(
                        output.getBausparvertragMitRiester().getEigenkapitalwertAnsparAlleJahre()
                                   .get(j)
                                   .getBetragswert() + output.getEigenkapitalwertWiederanlageSteuerersparnisAlleJahre()
                                   .getAlleJahre()
                                   .get(j).getKapitalwert(),
                        output.getBausparvertragMitRiester().getEigenkapitalwertAnsparAlleJahre().get(j)
                            .getJahr()));
                //getEigenkapitalwertAnsparAlleJahre trifft nur auf Option 1 - möglichst lange Besparung des WR-Vertrages zu (Auszahlung vom Riestervertrag
                //eine Lücke könnte aber zwischen Beendigung des WR-Riestervertrages und Zuteilung im Bausparvertrag entstehen, deshalb wird entweder
                //die Steuerersparnis oder die Zulage auf unbestimmte Zeit nach Vertragsende angelegt
                // -- Annahme bis hier her, dass immer nur entweder die Steuerersparnis oder Zulage angesetzt werden!!
                output.getRiesterRentenVertrag().getAngespartesEigenkapitalAlleJahre().add(
                    new Common_Base_Calc.Types.Finance.BetragDatum(
                        output.getRiesterRentenVertrag().getEigenkapitalwertAnsparAlleJahre()
                                   .get(j)
                                   .getBetragswert() + output.getEigenkapitalwertWiederanlageSteuerersparnisAlleJahre()
                                   .getAlleJahre()
                                   .get(j).getKapitalwert(),
                        output.getRiesterRentenVertrag().getEigenkapitalwertAnsparAlleJahre().get(j)
                            .getJahr()));
            }
            //Foerderung wird in Darlehensphase auf Bauspardarlehen oder (unverzinsten) Riesterkredit angerechnet
            if (output.getRiesterRentenVertrag().getAngespartesEigenkapitalAlleJahre().size() > 0)
            {
                // The end-year saved equity is the last yearly value plus the contract's interest
                // bonus, dated to that year; an empty list gives zero, dated to the saving start
                // year. The two building-savings contracts below follow the same rule.
                output.getRiesterRentenVertrag().setAngespartesEigenkapitalAnsparEndjahr(
                    new Common_Base_Calc.Types.Finance.BetragDatum(
                        output.getRiesterRentenVertrag()
                                   .getAngespartesEigenkapitalAlleJahre().get(
                                       output.getRiesterRentenVertrag().getAngespartesEigenkapitalAlleJahre().size() - 1)
                                   .getBetragswert() + output.getRiesterRentenVertrag().getZinsbonus(),
                        output.getRiesterRentenVertrag().getAngespartesEigenkapitalAlleJahre().get(
                            output.getRiesterRentenVertrag().getAngespartesEigenkapitalAlleJahre().size() - 1)
                            .getJahr()));
            }
            else
            {
                output.getRiesterRentenVertrag().setAngespartesEigenkapitalAnsparEndjahr(
                    new Common_Base_Calc.Types.Finance.BetragDatum(0, input.getAnsparStartjahr()));
            }

            if (output.getBausparvertragMitRiester().getAngespartesEigenkapitalAlleJahre().size() > 0)
            {
                output.getBausparvertragMitRiester().setAngespartesEigenkapitalAnsparEndjahr(
                    new Common_Base_Calc.Types.Finance.BetragDatum(
                        output.getBausparvertragMitRiester()
                                   .getAngespartesEigenkapitalAlleJahre().get(
                                       output.getBausparvertragMitRiester().getAngespartesEigenkapitalAlleJahre()
                                           .size() - 1).getBetragswert() +
                               output.getBausparvertragMitRiester().getZinsbonus(),
                        output.getBausparvertragMitRiester().getAngespartesEigenkapitalAlleJahre().get(
                            output.getBausparvertragMitRiester().getAngespartesEigenkapitalAlleJahre().size() - 1)
                            .getJahr()));
            }
            else
            {
                output.getBausparvertragMitRiester().setAngespartesEigenkapitalAnsparEndjahr(
                    new Common_Base_Calc.Types.Finance.BetragDatum(0, input.getAnsparStartjahr()));
            }
            if (output.getBausparvertragOhneRiester().getAngespartesEigenkapitalAlleJahre().size() > 0)
            {
                output.getBausparvertragOhneRiester().setAngespartesEigenkapitalAnsparEndjahr(
                    new Common_Base_Calc.Types.Finance.BetragDatum(
                        output.getBausparvertragOhneRiester()
                                   .getAngespartesEigenkapitalAlleJahre().get(
                                       output.getBausparvertragOhneRiester().getAngespartesEigenkapitalAlleJahre()
                                           .size() - 1).getBetragswert() +
                               output.getBausparvertragOhneRiester().getZinsbonus(),
                        output.getBausparvertragOhneRiester().getAngespartesEigenkapitalAlleJahre().get(
                            output.getBausparvertragOhneRiester().getAngespartesEigenkapitalAlleJahre().size() - 1)
                            .getJahr()));
            }
            else
            {
                output.getBausparvertragOhneRiester().setAngespartesEigenkapitalAnsparEndjahr(
                    new Common_Base_Calc.Types.Finance.BetragDatum(0, input.getAnsparStartjahr()));
            }
        }

        /// <summary>
        /// Saving-phase support is measured against plain building savings, whose own support is
        /// zero: an end-year equity of 30,000 with Riester against 25,000 without gives 5,000.
        /// </summary>
        private void berechneJeweilsDieWohnriesterFoerderung()
        {
            // Reine Bausparen als Basis, als Differenz zu diesem Wert wird für die beiden Alternativen die WR-Förderung  ausgewiesen
            output.getBausparvertragOhneRiester().setWohnRiesterFoerderungAnsparphase(0);
            output.getBausparvertragMitRiester().setWohnRiesterFoerderungAnsparphase(
                output.getBausparvertragMitRiester().getAngespartesEigenkapitalAnsparEndjahr().getBetragswert() -
                output.getBausparvertragOhneRiester().getAngespartesEigenkapitalAnsparEndjahr().getBetragswert());
            output.getRiesterRentenVertrag().setWohnRiesterFoerderungAnsparphase(
                output.getRiesterRentenVertrag().getAngespartesEigenkapitalAnsparEndjahr().getBetragswert() -
                output.getBausparvertragOhneRiester().getAngespartesEigenkapitalAnsparEndjahr().getBetragswert());
            // The totals are summed over the Riester saving-phase years and read the other lists
            // at the same index, so those lists need at least as many entries; each total is added
            // onto its current output value.
            for (var i = 0; i < output.getRiesterRentenVertrag().getSparleistungAnsparphaseAlleJahre().size(); i++)
            {
                output.getRiesterRentenVertrag().setSummeSparleistungAnsparphase(
                    output.getRiesterRentenVertrag().getSummeSparleistungAnsparphase() + output.getRiesterRentenVertrag()
                        .getSparleistungAnsparphaseAlleJahre()
                        .get(i).getBetragswert());
                output.getBausparvertragMitRiester().setSummeSparleistungAnsparphase(
                    output.getBausparvertragMitRiester().getSummeSparleistungAnsparphase() + output
                        .getBausparvertragMitRiester().getSparleistungAnsparphaseAlleJahre()
                        .get(i).getBetragswert());
                output.getBausparvertragOhneRiester().setSummeSparleistungAnsparphase(
                    output.getBausparvertragOhneRiester().getSummeSparleistungAnsparphase() + output
                        .getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre()
                        .get(i).getBetragswert());
                output.setSummeZulagenAnsparphase(output.getSummeZulagenAnsparphase() +
                                                  output.getZulagenAnsparphaseAlleJahre().get(i).getBetragswert());
                output.setSummeEigenbeitragAnsparphase(output.getSummeEigenbeitragAnsparphase() +
                                                       output.getEigenbeitragAnsparphaseAlleJahre().get(i)
                                                           .getBetragswert());
                output.setSummeSteuerersparnisAnsparphase(output.getSummeSteuerersparnisAnsparphase() +
                                                          output.getSteuerersparnisAnsparphaseAlleJahre()
                                                              .get(i)
                                                              .getBetragswert());
                output.setSummeNettobeitragAnsparphase(output.getSummeNettobeitragAnsparphase() + output
                    .getNettobeitragAnsparphaseAlleJahre()
                    .get(i).getBetragswert());
            }
            // Interest on the support is what remains after the summed grants and tax savings:
            // 5,000 less 2,000 in grants and 1,500 in tax savings gives 1,500.
            output.getBausparvertragMitRiester().setZinsenRiesterFoerderungAnsparphase(
                output.getBausparvertragMitRiester().getWohnRiesterFoerderungAnsparphase() -
                output.getSummeZulagenAnsparphase() - output.getSummeSteuerersparnisAnsparphase());
            output.getRiesterRentenVertrag().setZinsenRiesterFoerderungAnsparphase(
                output.getRiesterRentenVertrag().getWohnRiesterFoerderungAnsparphase() -
                output.getSummeZulagenAnsparphase() - output.getSummeSteuerersparnisAnsparphase());
            //Nur mit Nullwerten gelistet
            output.getBausparvertragMitRiester()
                .setZinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis(
                    output.getBausparvertragMitRiester().getZinsenRiesterFoerderungAnsparphase() -
                    output.getSummeZinsenWiederanlageSteuerersparnis());
            // Taking away the interest from reinvested tax savings leaves the interest on the
            // support alone; the subtracted total is zero when no reinvestment took place.
            output.getRiesterRentenVertrag()
                .setZinsenRiesterFoerderungAnsparphaseOhneWiederanlageSteuerersparnis(
                    output.getRiesterRentenVertrag().getZinsenRiesterFoerderungAnsparphase() -
                    output.getSummeZinsenWiederanlageSteuerersparnis());
        }

        private void berechneDasJeweilsZurFinanzierungEingesetzteEigenkapital()
        {
            //für Bausparen wird nur das reine Eigenkapital eingesetzt:
            output.getBausparvertragOhneRiester().setEingesetztesEigenkapital(input.getEigenkapital());
            // The Riester alternatives add their saving-phase support to the input equity, so a
            // negative difference lowers the equity put in.
            output.getBausparvertragMitRiester().setEingesetztesEigenkapital(
                input.getEigenkapital() + output.getBausparvertragMitRiester().getWohnRiesterFoerderungAnsparphase());
            output.getRiesterRentenVertrag().setEingesetztesEigenkapital(
                input.getEigenkapital() + output.getRiesterRentenVertrag().getWohnRiesterFoerderungAnsparphase());
        }

        /// <summary>
        /// Loan sums for each alternative; the combined loans reuse the loan sums of the matching
        /// building-savings contracts.
        /// </summary>
        private void berechneDarlehenssummeFuerDieFinanzierungsalternativen()
        {
            // In den Fällen ist immer nur die Bausparsumme vorhanden
            output.getBausparvertragOhneRiester().setDarlehenssumme(getDarlehenssumme(output.getBausparvertragOhneRiester()));
            output.getBausparvertragMitRiester().setDarlehenssumme(getDarlehenssumme(output.getBausparvertragMitRiester()));
            output.getRiesterRentenVertrag().setDarlehenssumme(getDarlehenssumme(output.getRiesterRentenVertrag()));
            // Beim Kombidarlehen werden unterschiedliche Maximaldarlehen zugrunde gelegt - ansonsten mit V10 vergleichbar
            output.getKombiDarlehenOhneRiester().setDarlehenssumme(getDarlehenssumme(output.getBausparvertragOhneRiester()));
            output.getKombiDarlehenMitRiester().setDarlehenssumme(getDarlehenssumme(output.getBausparvertragMitRiester()));
            output.getBausparvertragOhneRiester().setBankdarlehen(getBankDarlehen(output.getBausparvertragOhneRiester()));
            output.getBausparvertragMitRiester().setBankdarlehen(getBankDarlehen(output.getBausparvertragMitRiester()));
            // The Riester contract has no building-savings loan here, so its whole loan sum is
            // taken as the bank loan.
            output.getRiesterRentenVertrag().setBankdarlehen(output.getRiesterRentenVertrag().getDarlehenssumme());
        }

        /// <summary>
        /// The property price less the equity the alternative puts in: 300,000 less 65,000 gives
        /// 235,000.
        /// </summary>
        private decimal getDarlehenssumme(Calc_WohnRiester.Output.Vertrag vertrag)
        {
            return input.getImmobilienpreis() - vertrag.getEingesetztesEigenkapital();
        }
        
        /// <summary>
        /// The bank loan is the part the building-savings loan does not cover: a loan sum of
        /// 235,000 and a building-savings loan of 29,000 give 206,000. With no saving phase, the
        /// building-savings loan counts as zero, so the whole loan sum becomes the bank loan.
        /// </summary>
        private decimal getBankDarlehen(Calc_WohnRiester.Output.Vertrag vertrag)
        {
            decimal bauspardarlehen;
            if (input.getAnsparDauer() == 0)
            {
                bauspardarlehen = 0;
            }
            else
            {
                bauspardarlehen = vertrag.getBauspardarlehen();
            }
            return vertrag.getDarlehenssumme() - bauspardarlehen;
        }
    }
}
