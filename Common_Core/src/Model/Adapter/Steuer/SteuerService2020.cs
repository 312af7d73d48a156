/*
 * Computes the 2020 income tax of a single person or a married couple and stores the results in
 * two output objects. The results cover flat-rate tax on capital income, church tax, solidarity
 * surcharge, child benefit, and marginal and average rates. All work runs in the constructor.
 * calculate first runs the flat-rate calculator when there is capital income, then loops over the
 * standard and flat-rate tariffs until church tax settles, and finally reruns the chosen tariff to
 * derive the surcharge and the rates. The helpers share the mutable input object and set fields on
 * it before each CalculatorSteuer run, so the order of calls matters.
 */
namespace Common_Core.Model.Adapter.Steuer {
    using System;
    using ZaldeNor.Steuer.Input;
    using ZaldeNor.Steuer.Input.Kernparameter;
    using ZaldeNor.Steuer.Output;
    using ZaldeNor.Steuer.ST2020;
    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Personendaten.Interfaces;
    using EvraRia.Collection.Interfaces;
    using EvraRia.Util;

    public class SteuerService2020 : ISteuerService {
        /// <summary>
        /// Shared by every calculator run and changed between runs, so later steps read values that
        /// earlier steps wrote into it, such as the flat-rate tax set in calculate.
        /// </summary>
        private readonly IInputSteuer input;
        private readonly IKernparameterST kernparameter;
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;
        /// <summary>
        /// Reassigned during calculate to the winning tariff result and then to the final rerun;
        /// getOutput returns whichever object was assigned last.
        /// </summary>
        private OutputSteuer output;

        /// <summary>
        /// The 2020 parameter set must be loaded before calculate, because every helper reads its
        /// rates from it; since the whole calculation runs here, the getters only hand back stored
        /// results.
        /// </summary>
        public SteuerService2020(IInputSteuer input1) {
            input = input1;
            output = new OutputSteuer();
            outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            kernparameter = KernparameterST.getKernparameter(2020);
            calculate();
        }

        public IOutputSteuer getOutput() {
            return output;
        }

        public IOutputAbgeltungSteuer getOutputAbgeltungSteuer() {
            return outputAbgeltungSteuer;
        }

        private void calculate() {
            // Berechnung Abgeltungsteueraufkommem
            if (input.getEinkuenfteKapital() > 0) {
                // Only positive capital income triggers the flat-rate run; its tax is copied into
                // input so that later CalculatorSteuer runs can take it into account.
                CalculatorAbgeltungsteuer calculatorA = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                calculatorA.calculate();
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }

            // Berechnung der normalen Steuer und Einkommensteuer auf die Kapitaleinkünfte
            // Bei unbekanntem zu versteuerndem Einkommen ist dies wegen der Kirchenteuer ein iterativer Prozess
            bool berechnungErfolgreich = false;
            // Starts at zero so the first pass compares its church tax against zero; with no
            // church tax due, the first pass yields 0 and the loop stops at once.
            decimal letzteKirchensteuer = 0;
            Abgeltungssteuertarif tarif;
            // Each pass forces the taxable income to be treated as unknown, so the caller's
            // setting is kept here and put back after the loop.
            bool zveBekanntInput = input.isZVEBekannt();
            // For a married couple this becomes true when either spouse is liable, so church tax
            // is computed whenever at least one of them owes it.
            bool kirchensteuerpflichtigBeideEhepartner = input.getPersonVI().isKirchensteuerpflichtig();
            if (input.isVerheiratet()) {
                kirchensteuerpflichtigBeideEhepartner = input.getPersonVI().isKirchensteuerpflichtig() || input.getPersonPA().isKirchensteuerpflichtig();
            }
            // Each pass reuses the church tax stored in input by the previous pass, which changes
            // the tax result and so the next church tax; for example passes giving 412.3 and then
            // 411.8 stop after the second, because the difference 0.5 is below 1.
            do {
                decimal kirchensteuer = 0;
                input.setZVEBekannt(false);
                if (input.getEinkuenfteKapital() > 0) {
                    OutputSteuer outputTariflich1912 = berechne(Abgeltungssteuertarif.TARIFLICHER_1_12);
                    OutputSteuer outputAbgeltungssteuer = berechne(Abgeltungssteuertarif.ABGELTUNGSTEUER);
                    // The standard tariff wins only when it is strictly cheaper; on equal annual
                    // tax the flat-rate result is kept.
                    if (outputAbgeltungssteuer.getJahressteuer() > outputTariflich1912.getJahressteuer()) {
                        output = outputTariflich1912;
                        tarif = Abgeltungssteuertarif.TARIFLICHER_1_12;
                        if (kirchensteuerpflichtigBeideEhepartner)
                            kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.TARIFLICHER_1_12, output.isRiester());
                    }
                    else {
                        output = outputAbgeltungssteuer;
                        if (kirchensteuerpflichtigBeideEhepartner)
                            kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.ABGELTUNGSTEUER, output.isRiester());
                        tarif = Abgeltungssteuertarif.ABGELTUNGSTEUER;
                    }
                } else {
                    tarif = Abgeltungssteuertarif.TARIFLICHER_1_12;
                    output = berechne(Abgeltungssteuertarif.TARIFLICHER_1_12);
                    if (kirchensteuerpflichtigBeideEhepartner)
                        kirchensteuer = ermittleKirchensteuer(Abgeltungssteuertarif.TARIFLICHER_1_12, output.isRiester());
                }
                // Abbruch, wenn sich die KiSt nicht mehr wesentlich ändert
                if (Math.Abs(kirchensteuer - letzteKirchensteuer) < 1) {
                    berechnungErfolgreich = true;
                }
                letzteKirchensteuer = kirchensteuer;
                input.setKirchensteuer(letzteKirchensteuer);
            } while (!berechnungErfolgreich);
            // tarif holds the choice from the last pass, and that choice drives every later step.
            outputAbgeltungSteuer.setAbgeltungssteuertarif(tarif);
            input.setZVEBekannt(zveBekanntInput);

            // Read before the final rerun replaces output; it holds the share that
            // ermittleKirchensteuer stored on the loop's winning result.
            decimal kISTAnteilig = output.getKISTAnteilig();

            // Verrechnung paralleler Einkünfte (auch in Output zählt Abgeltungssteuer mit)
            if (tarif == Abgeltungssteuertarif.ABGELTUNGSTEUER) {
                // With the flat rate chosen, the final rerun sees the loop's church tax plus the
                // church tax on capital income.
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }
            // The final run uses the settled church tax, and the church tax computed from it is
            // then stored on this new result object.
            output = berechne(tarif);
            if (kirchensteuerpflichtigBeideEhepartner) {
                letzteKirchensteuer = ermittleKirchensteuer(tarif, output.isRiester());
                output.setKirchensteuer(letzteKirchensteuer);
            }
            // Records child benefit for every eligible child, independent of how many allowances
            // berechneII chose to claim.
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

            // The surcharge on the standard tax comes first; the flat-rate surcharge is added only
            // when the flat rate was chosen.
            decimal soli = ermittleSoli(tarif);
            output.setSolidaritaetszuschlag(soli);
            if (tarif == Abgeltungssteuertarif.ABGELTUNGSTEUER) {
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() + outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            if (kirchensteuerpflichtigBeideEhepartner) {
                ermittleKirchenGrenzsteuersatz(kISTAnteilig);
            }

            // Reads the final annual tax, church tax and surcharge, so it must run after all three
            // are set.
            ermittleDurschschnittsSteuersatz();
            // Ermittlung und Setzung des Abgeltungsteuersatz
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());
        }

        /// <summary>
        /// Vergleich mit einer Referenzanwendung hat ergeben, dass die Persönlichen Freibeträge (§32a Absatz 1, Satz 2, Nr. 1.) für die Ermittlung des Abgeltungsteuersatzes in Betracht gezogen werden sollen.
        /// Da diese aber rein personenbezogen sind, muss der Ermittlung des Abgelungsteuersatz eine Ermittlung des Steuersatzes der Einkommensteuer vorausgehen in der der Anteil des Personengebundenen Freibetrag in Relation
        /// zum Gesamten Einkommen steht und für das Ergebnis in Abzug gebracht wird.
        /// </summary>
        /// <returns></returns>
        private decimal ermittleAbgeltungsteuersatz() {
            // für VI
            decimal abschlagsSteuersatzEinkommensteuer = getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
            // With an assumed church tax rate of 0.09 and surcharge rate of 0.055, a liable person
            // gets about 0.2800 and a non-liable one 0.26375; a married couple with one of each
            // gets their average, about 0.2719.
            decimal abschlagsSteuersatzGesamt = getAbschlagsSteuersatzGesamt(VIPA.VI, abschlagsSteuersatzEinkommensteuer);
            // für PA
            if (input.isVerheiratet()) {
                decimal abschlagsSteuersatzEinkommensteuer2 = getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
                decimal abschlagsSteuersatzGesamt2 = getAbschlagsSteuersatzGesamt(VIPA.PA, abschlagsSteuersatzEinkommensteuer2);
                return MathUtilsJN.round((abschlagsSteuersatzGesamt + abschlagsSteuersatzGesamt2) / 2, 4);
            }
            return MathUtilsJN.round(abschlagsSteuersatzGesamt, 4);
        }

        private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer) {
            if (input.getPerson(vipa).isKirchensteuerpflichtig()) {
                // Scales the base rate by surcharge and church tax; for example 1/4.09 times (1 +
                // 0.055 + 0.09) gives about 0.27995.
                return abschlagsSteuersatzEinkommensteuer * ((1 + kernparameter.getSolidaritaetszuschlagSatz()) + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }
            return abschlagsSteuersatzEinkommensteuer * (1 + kernparameter.getSolidaritaetszuschlagSatz());
        }

        private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa) {
            if (input.getPerson(vipa).isKirchensteuerpflichtig()) {
                // The church tax rate lowers the base rate through the divisor, for example 1/(4 +
                // 0.09) ≈ 0.2445 instead of 0.25.
                return (1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland())));
            }
            return 0.25m;
        }

        private void ermittleDurschschnittsSteuersatz() {
            decimal summeSteuern = output.getJahressteuer() + output.getKirchensteuer() + output.getSolidaritaetszuschlag();
            // When taxable income plus flat-rate income is zero, the plain tax sum is stored
            // unchanged instead of being divided.
            if ((output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST()) != 0) {
                summeSteuern = summeSteuern / (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST());
            }
            output.setDurschschnittSteuersatz(MathUtilsJN.round(summeSteuern, 4));
        }

        /// <summary>
        /// Returns one result for the given tariff and marks on it whether the
        /// retirement-contribution deduction was applied.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif) {
            bool riester = false;
            OutputSteuer returnOut;
            // Günstigerprüfung Riester Rente
            decimal riesterNL = input.getPersonVI().getRiesterbeitrag();
            if (input.isVerheiratet()) {
                riesterNL += input.getPersonPA().getRiesterbeitrag();
            }
            // Both variants are computed only when at least one spouse paid contributions; on
            // equal annual tax the variant with the deduction is kept.
            if (riesterNL > 0) {
                OutputSteuer outputMitRiester = berechneII(abgeltungssteuertarif, true);
                OutputSteuer outputOhneRiester = berechneII(abgeltungssteuertarif, false);
                if (outputMitRiester.getJahressteuer() > outputOhneRiester.getJahressteuer()) {
                    returnOut = outputOhneRiester;
                } else {
                    riester = true;
                    returnOut = outputMitRiester;
                }
            } else {
                returnOut = berechneII(abgeltungssteuertarif, false);
            }
            returnOut.setRiester(riester);
            return returnOut;
        }

        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester) {
            // Clearing both values makes the first run a baseline with neither child benefit nor
            // child allowance.
            input.setKindergeld(0.0m);
            input.setKinderfreibetrag(0.0m);

            OutputSteuer outputTemp = new OutputSteuer();
            CalculatorSteuer calculator = new CalculatorSteuer(input, outputTemp, abgeltungssteuertarif, riester, true);
            calculator.calculate();
            if (input.getKindergeldberechigteKinder().size() > 0) {
                IListJN<IKind> kinder = input.getKindergeldberechigteKinder();
                int anzahlKinder = input.getKindergeldberechigteKinder().size();
                decimal jahressteuer = outputTemp.getJahressteuer();
                int anzahlKinderOptimal = 0;
                decimal summeKindergeld = getSummeKindergeld(anzahlKinder);
                // Compares two amounts: the tax minus the child benefit kept so far, and the tax
                // after granting one more child's allowance minus the benefit still kept for the
                // remaining children.
                decimal letzterNettosteuervorteil = summeKindergeld;
                for (int i = 0; i < kinder.size(); i++) {
                    anzahlKinderOptimal = i + 1;
                    input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderOptimal));
                    // Each run writes into the same outputTemp, so its annual tax always reflects
                    // the latest allowance count.
                    calculator = new CalculatorSteuer(input, outputTemp, abgeltungssteuertarif, riester, true);
                    calculator.calculate();
                    decimal jahressteuer2 = outputTemp.getJahressteuer();
                    decimal netsoVortAbzKinderG = summeKindergeld - getSummeKindergeld(anzahlKinderOptimal);
                    // Günstigerprüfung nach Abzug Kindergeld
                    if ((jahressteuer - letzterNettosteuervorteil) <= (jahressteuer2 - netsoVortAbzKinderG)) {
                        // Undoes the allowance that did not pay off, so the count keeps only
                        // allowances that lowered the net burden.
                        anzahlKinderOptimal--;
                        break;
                    }
                    jahressteuer = jahressteuer2;
                    letzterNettosteuervorteil = netsoVortAbzKinderG;
                }
                // The final run writes the chosen split between child benefit and allowances into
                // outputTemp.
                input.setKindergeld(getSummeKindergeld(anzahlKinderOptimal));
                input.setKinderfreibetrag(getKinderfreibetraege(anzahlKinderOptimal));
                calculator = new CalculatorSteuer(input, outputTemp, abgeltungssteuertarif, riester, true);
                calculator.calculate();
            }
            return outputTemp;
        }

        /// <summary>
        /// Sums child benefit over the first anzahlKinder children in list order. The first two use
        /// tier 1, the third tier 2 and all later ones tier 3, each weighted by the child's
        /// allowance factors.
        /// </summary>
        private decimal getSummeKindergeld(int anzahlKinder) {
            int i = 0;
            decimal summeKindergeld = 0;
            foreach (var item in input.getKindergeldberechigteKinder()) {
                if ((i < anzahlKinder)) {
                    if (i < 2) {
                        summeKindergeld = summeKindergeld + (kernparameter.getKindergeldStufe1() * item.getSummeKinderfreibetragFaktoren());
                    } else if (i == 2) {
                        summeKindergeld = summeKindergeld + (kernparameter.getKindergeldStufe2() * item.getSummeKinderfreibetragFaktoren());
                    } else {
                        summeKindergeld = summeKindergeld + (kernparameter.getKindergeldStufe3() * item.getSummeKinderfreibetragFaktoren());
                    }
                    i = i + 1;
                }
            }
            return summeKindergeld;
        }

        private decimal getKinderfreibetraege(int anzahlKinder) {
            int i = 0;
            decimal summeFreibetraege = 0;
            foreach (var item in input.getKindergeldberechigteKinder()) {
                if ((i < anzahlKinder)) {
                    // Each of the first anzahlKinder children adds the full allowance times its
                    // factors, so zero children yields 0.
                    summeFreibetraege = summeFreibetraege + (kernparameter.getKinderfreibetrag() * item.getSummeKinderfreibetragFaktoren());
                }
                i = i + 1;
            }
            return summeFreibetraege;
        }

        /// <summary>
        /// Church tax is based on the tax computed with full child allowances and no flat-rate tax.
        /// The three input values changed for that run are saved first and restored before
        /// returning. The share of the church tax rate that applies is stored on output.
        /// </summary>
        private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester) {
            decimal kirchensteuer = 0;
            decimal abgeltungsteuertemp = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0.0m);
            decimal kinderfreibetragTemp = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            decimal kindergeldTemp = input.getKindergeld();
            input.setKindergeld(0.0m);
            OutputSteuer outputTemp = new OutputSteuer();
            CalculatorSteuer calculator = new CalculatorSteuer(input, outputTemp, abgeltungssteuertarif, mitRiester, true);
            calculator.calculate();
            decimal kISTAnteilig = 0;
            // Uses the first person's state rate, which applies to singles and to couples where
            // both spouses are liable.
            decimal kISTSatz = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
            if (input.isVerheiratet()) {
                if (input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) {
                    kirchensteuer = outputTemp.getJahressteuer() * kISTSatz;
                    kISTAnteilig = kISTSatz;
                } else {
                    decimal kirchensteuer2 = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());
                    // EK-Anteile werden nur näherungsweise durch teilung beider Anteile am gesamtergebnis ermittelt
                    if (input.getPersonVI().getBundesland() != Bundesland.BAYERN) {
                        // für Berechnung der KiST-Anteile pro Steuerpflichtiger
                        bool zveBekannt = input.isZVEBekannt();
                        decimal zve = input.getZVEBekanntWert();
                        decimal kirchensteuerTemp = input.getKirchensteuer();
                        input.setKirchensteuer(0.0m);
                        // Each side run treats one spouse's income sum as a known taxable income,
                        // with church tax zeroed and no retirement deduction, and the saved values
                        // are put back afterwards.
                        input.setZVEBekannt(true);

                        input.setZVEBekanntWert(outputTemp.getSummeEinkuenfteVI());
                        OutputSteuer outputVI = new OutputSteuer();
                        calculator = new CalculatorSteuer(input, outputVI, abgeltungssteuertarif, false, false);
                        calculator.calculate();

                        OutputSteuer outputPA = new OutputSteuer();
                        input.setZVEBekanntWert(outputTemp.getSummeEinkuenftePA());
                        calculator = new CalculatorSteuer(input, outputPA, abgeltungssteuertarif, false, false);
                        calculator.calculate();

                        input.setZVEBekannt(zveBekannt);
                        input.setZVEBekanntWert(zve);
                        input.setKirchensteuer(kirchensteuerTemp);

                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) {
                            if ((outputVI.getJahressteuer() + outputPA.getJahressteuer()) != 0) {
                                // For example, separate taxes of 2000 and 6000 give a share of
                                // 0.25; a joint tax of 9000 then gives 2250 taxed at the spouse's
                                // rate, and the stored rate share is a quarter of that rate.
                                decimal quotientEK_PA = MathUtilsJN.round(outputPA.getJahressteuer() / (outputVI.getJahressteuer() + outputPA.getJahressteuer()), 4);
                                kISTAnteilig = kirchensteuer2 * quotientEK_PA;
                                decimal jahrestuerPA = Math.Floor(outputTemp.getJahressteuer() * quotientEK_PA);
                                kirchensteuer = jahrestuerPA * kirchensteuer2;
                            }
                        } else {
                            // Reached when only the first person is liable, since the both-liable
                            // case was handled above and this method runs only when someone is
                            // liable.
                            if ((outputVI.getJahressteuer() + outputPA.getJahressteuer()) != 0) {
                                decimal quotientEK_VI = MathUtilsJN.round(outputVI.getJahressteuer() / (outputVI.getJahressteuer() + outputPA.getJahressteuer()), 4);
                                kISTAnteilig = kISTSatz * quotientEK_VI;
                                decimal jahrestuerVI = Math.Floor(outputTemp.getJahressteuer() * quotientEK_VI);
                                kirchensteuer = jahrestuerVI * kISTSatz;
                            }
                        }
                    } else {
                        if (!input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) {
                            if ((outputTemp.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()) != 0) {
                                // In Bavaria the share comes from the income sums themselves
                                // rather than from separately computed taxes.
                                decimal quotientEK_PA = MathUtilsJN.round(outputTemp.getSummeEinkuenftePA() / (outputTemp.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                                kISTAnteilig = kirchensteuer2 * quotientEK_PA;
                                decimal jahrestuerPA = Math.Floor(outputTemp.getJahressteuer() * quotientEK_PA);
                                kirchensteuer = jahrestuerPA * kirchensteuer2;
                            }
                        } else {
                            if ((outputTemp.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()) != 0) {
                                decimal quotientEK_VI = MathUtilsJN.round(outputTemp.getSummeEinkuenfteVI() / (outputTemp.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA()), 4);
                                kISTAnteilig = kISTSatz * quotientEK_VI;
                                decimal jahrestuerVI = Math.Floor(outputTemp.getJahressteuer() * quotientEK_VI);
                                kirchensteuer = jahrestuerVI * kISTSatz;
                            }
                        }
                    }
                }
            } else {
                kirchensteuer = outputTemp.getJahressteuer() * kISTSatz;
                kISTAnteilig = kISTSatz;
            }
            // Stored on whatever object output holds at this moment, which is how calculate later
            // reads the share.
            output.setKISTAnteilig(kISTAnteilig);
            input.setAbgeltungsteuer(abgeltungsteuertemp);
            input.setKinderfreibetrag(kinderfreibetragTemp);
            input.setKindergeld(kindergeldTemp);
            return kirchensteuer;
        }

        /// <summary>
        /// Derives the marginal church tax rate and stores it on output.
        /// </summary>
        private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig) {
            int i = 0;

            decimal grenzsteuersatzKirchensteuerAlt = 0;

            decimal grenzsteuersatzKirchensteuer = kistAnteilig;

            // Iteration wird Solange durchgeführt bis sich der kirchenteuer-Grenzsteuersatz um weniger als 0,0001 verändert oder 5 mal durchgeführt
            if (!input.isKirchensteuerIstSonderausgabe()) {
                // When church tax is not deductible, the marginal rate is just the applicable
                // share.
                output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
            } else {
                if ((!input.isVerheiratet() && !input.getPersonVI().isKirchensteuerpflichtig())) {
                    output.setGrenzsteuersatzKirchensteuer(0);
                } else {
                    // Iterates the share scaled down by the income tax and surcharge margins plus
                    // the previous estimate. With share 0.09, income tax margin 0.42 and surcharge
                    // margin 0.055, the estimates run 0.0467, 0.0484, 0.0483, 0.0483, and the loop
                    // stops when two estimates match to four places or after five rounds.
                    while ((MathUtilsJN.round(grenzsteuersatzKirchensteuerAlt, 4) != MathUtilsJN.round(grenzsteuersatzKirchensteuer, 4) && i < 5)) {
                        grenzsteuersatzKirchensteuerAlt = MathUtilsJN.round(grenzsteuersatzKirchensteuer, 4);
                        grenzsteuersatzKirchensteuer = kistAnteilig * (1 - output.getGrenzsteuersatzEinkommensteuer() * (1 + output.getGrenzsteuersatzSoli() + grenzsteuersatzKirchensteuerAlt));
                        i = i + 1;
                    }
                    // grenzsteuersatzKirchensteuer am Ende auf 4 Kommastellen runden
                    output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(grenzsteuersatzKirchensteuer, 4));
                }
            }
        }

        /// <summary>
        /// Computes the surcharge on tax based on full child allowances, with no child benefit and
        /// no flat-rate tax, and leaves those three values set that way in input.
        /// </summary>
        private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif) {
            input.setAbgeltungsteuer(0.0m);
            input.setKindergeld(0.0m);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            OutputSteuer outputTemp = new OutputSteuer();
            CalculatorSteuer calculator = new CalculatorSteuer(input, outputTemp, abgeltungssteuertarif, output.isRiester(), true);
            calculator.calculate();
            decimal freigrenze = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            if (input.isVerheiratet()) {
                freigrenze *= 2;
            }
            // The surcharge is the lesser of 20% of the tax above the exemption limit and the full
            // rate; with an assumed rate of 0.055, a tax of 20000 and a limit of 19000 give
            // min(200, 1100) = 200.
            decimal midprod1 = Math.Max(outputTemp.getJahressteuer() - freigrenze, 0) * 0.2m;
            decimal midprod2 = outputTemp.getJahressteuer() * kernparameter.getSolidaritaetszuschlagSatz();
            decimal soli = Math.Min(midprod1, midprod2);
            // The marginal surcharge rate is derived from the same tax amount.
            ermittleSoliGrenzsteuersatz(outputTemp.getJahressteuer());
            return MathUtilsJN.roundOff(soli);
        }

        /// <summary>
        /// Sorts the tax into three zones, using doubled limits for married couples: up to the
        /// exemption limit the rate is 0, from the upper bound on it is the full rate, and in
        /// between it is the transition factor.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(decimal festzusetzendeEinkommensteuer) {
            IKernparameterST kernparameterNL = KernparameterST.getKernparameter(2021);
            decimal soliFreigrenze = kernparameterNL.getSolidaritaetszuschlagFreibetragsgrenze();
            decimal grenzsteuersatz = 0;
            decimal solizuschlagssatz = kernparameterNL.getSolidaritaetszuschlagSatz();
            decimal obereZuVersteuerndEkInStufe = kernparameterNL.getObereZuversteuerndeEinkommenSoliFreigrenze();
            if (input.isVerheiratet()) {
                soliFreigrenze *= 2;
            }
            if (festzusetzendeEinkommensteuer <= soliFreigrenze) {
                // es wird nichts gezahlt
                grenzsteuersatz = 0;
            } else if (festzusetzendeEinkommensteuer >= obereZuVersteuerndEkInStufe) {
                grenzsteuersatz = solizuschlagssatz;
            } else {
                grenzsteuersatz = kernparameterNL.getFaktorUebergangszoneSoli();
            }
            output.setGrenzsteuersatzSoli(MathUtilsJN.round(grenzsteuersatz, 4));
        }
    }
}
