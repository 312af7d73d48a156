/*
 * Computes the 2021 income tax result for the input, including church tax, solidarity surcharge,
 * the choice between child benefit and child allowance, and the flat tax on capital income, all
 * during construction. The constructor runs calculate. It first settles the flat tax, then repeats
 * full tax runs until the church tax fed back into the input settles, and finally recomputes with
 * the chosen tariff and adds surcharge, church tax and rates. Each figure comes from a fresh
 * CalculatorSteuer run over the shared input object. Helpers overwrite input fields such as
 * Kindergeld, Kinderfreibetrag and Abgeltungsteuer before a run, and only some restore them.
 */
using System;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using ZaldeNor.Steuer.ST2021;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Steuer {
    public class SteuerService2021 : ISteuerService {
        /// <summary>
        /// Shared mutable input; berechneII, ermittleKirchensteuer and ermittleSoli change its
        /// fields for their own calculator runs, so the order of calls in calculate matters.
        /// </summary>
        private readonly IInputSteuer input;
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Its amounts are filled by CalculatorAbgeltungsteuer only when capital income is
        /// positive, but calculate always stores the chosen tariff on it.
        /// </summary>
        private readonly OutputAbgeltungSteuer outputAbgeltungSteuer;
        /// <summary>
        /// Not readonly because calculate replaces it several times; getOutput returns the object
        /// assigned last, from the final berechne call.
        /// </summary>
        private OutputSteuer output;

        /// <summary>
        /// All results are computed here, so the input must be fully set before construction; later
        /// changes to it do not alter the stored outputs.
        /// </summary>
        public SteuerService2021(IInputSteuer input1) {
            input = input1;
            output = new OutputSteuer();
            outputAbgeltungSteuer = new OutputAbgeltungSteuer();
            kernparameter = KernparameterST.getKernparameter(2021);
            calculate();
        }

        public IOutputSteuer getOutput() {
            return output;
        }

        public IOutputAbgeltungSteuer getOutputAbgeltungSteuer() {
            return outputAbgeltungSteuer;
        }

        private void calculate() {
            // The flat tax runs first so that its amount is in the input before any income tax run
            // reads it.
            if (input.getEinkuenfteKapital() > 0) {
                var c = new CalculatorAbgeltungsteuer(input, outputAbgeltungSteuer);
                c.calculate();
                // ermittleKirchensteuer zeroes this value for its own run and restores it;
                // ermittleSoli zeroes it and leaves it at zero.
                input.setAbgeltungsteuer(outputAbgeltungSteuer.getAbgeltungsteuer());
            }

            var kist = false;
            decimal old = 0;
            Abgeltungssteuertarif ast;
            // The known-taxable-income flag is saved and switched off during the loop so each run
            // derives taxable income itself; it is restored right after the loop.
            var e = input.isZVEBekannt();
            // Church tax applies if the first person is liable, or for a married couple if either
            // partner is.
            var k = input.getPersonVI().isKirchensteuerpflichtig();
            if (input.isVerheiratet()) {
                k = input.getPersonVI().isKirchensteuerpflichtig() ||
                    input.getPersonPA().isKirchensteuerpflichtig();
            }

            // Fixed-point loop: each pass stores the church tax in the input, which can change the
            // next pass's result, and it ends once two successive values differ by less than 1.
            // Without liability i stays 0, so the loop ends after one pass.
            do {
                decimal i;
                OutputSteuer s;
                OutputSteuer t;

                i = 0;
                input.setZVEBekannt(false);

                // Both tariff variants are computed and the lower annual tax is kept; on a tie
                // OPTION wins, because only a strictly higher OPTION tax selects PFLICHT.
                if (input.getEinkuenfteKapital() > 0) {
                    s = berechne(Abgeltungssteuertarif.PFLICHT);
                    t = berechne(Abgeltungssteuertarif.OPTION);
                    if (t.getJahressteuer() > s.getJahressteuer()) {
                        output = s;
                        ast = Abgeltungssteuertarif.PFLICHT;
                        if (k) {
                            i = ermittleKirchensteuer(Abgeltungssteuertarif.PFLICHT, output.isRiester());
                        }
                    }
                    else {
                        output = t;
                        if (k) {
                            i = ermittleKirchensteuer(Abgeltungssteuertarif.OPTION, output.isRiester());
                        }

                        ast = Abgeltungssteuertarif.OPTION;
                    }
                }
                else {
                    ast = Abgeltungssteuertarif.PFLICHT;
                    output = berechne(Abgeltungssteuertarif.PFLICHT);
                    if (k) {
                        i = ermittleKirchensteuer(Abgeltungssteuertarif.PFLICHT, output.isRiester());
                    }
                }

                if (Math.Abs(i - old) < 1) {
                    kist = true;
                }

                old = i;
                input.setKirchensteuer(old);
            } while (!kist);

            outputAbgeltungSteuer.setAbgeltungssteuertarif(ast);

            input.setZVEBekannt(e);
            // Read before output is replaced below, because ermittleKirchensteuer stored the
            // church tax share on the output chosen in the last loop pass.
            var kistAnteilig = output.getKISTAnteilig();

            // Under OPTION the church tax on capital income is added to the input's church tax
            // before the final run.
            if (ast == Abgeltungssteuertarif.OPTION) {
                input.setKirchensteuer(input.getKirchensteuer() + outputAbgeltungSteuer.getAbgeltungsteuerKIST());
            }

            // Final run with the settled tariff; church tax, child benefit and surcharge are then
            // set on this new output.
            output = berechne(ast);

            if (k) {
                old = ermittleKirchensteuer(ast, output.isRiester());
                output.setKirchensteuer(old);
            }

            // Child benefit is reported for all eligible children, however many received the
            // allowance in berechneII.
            output.setKindergeld(getSummeKindergeld(input.getKindergeldberechigteKinder().size()));

            var soli = ermittleSoli(ast);
            output.setSolidaritaetszuschlag(soli);

            // Under OPTION the surcharge on the flat tax is added to the income-tax surcharge.
            if (ast == Abgeltungssteuertarif.OPTION) {
                output.setSolidaritaetszuschlag(output.getSolidaritaetszuschlag() +
                                                outputAbgeltungSteuer.getAbgeltungsteuerSOLI());
            }

            if (k) {
                ermittleKirchenGrenzsteuersatz(kistAnteilig);
            }

            ermittleDurschschnittsSteuersatz();
            output.setAbgeltungsteuersatz(ermittleAbgeltungsteuersatz());
        }

        /// <summary>
        /// Combined flat-rate tax rate including surcharge and church tax; for couples it is the
        /// plain mean of both partners' rates, rounded to four decimals.
        /// </summary>
        private decimal ermittleAbgeltungsteuersatz() {
            decimal bezahlt;

            var lstVI = getAbschlagsSteuersatzEinkommensteuer(VIPA.VI);
            var lstVIGesamt = getAbschlagsSteuersatzGesamt(VIPA.VI, lstVI);

            if (input.isVerheiratet()) {
                var lstPA = getAbschlagsSteuersatzEinkommensteuer(VIPA.PA);
                var lstPAGesamt = getAbschlagsSteuersatzGesamt(VIPA.PA, lstPA);
                bezahlt = (lstVIGesamt + lstPAGesamt) / 2;
                return MathUtilsJN.round(bezahlt, 4);
            }

            return MathUtilsJN.round(lstVIGesamt, 4);
        }

        /// <summary>
        /// Scales the rate by one plus the surcharge rate plus, for church tax payers, the church
        /// tax rate of their state; e.g. 0.25 with surcharge 0.055 and no church tax gives 0.26375.
        /// </summary>
        private decimal getAbschlagsSteuersatzGesamt(VIPA vipa, decimal abschlagsSteuersatzEinkommensteuer) {
            if (input.getPerson(vipa).isKirchensteuerpflichtig()) {
                return abschlagsSteuersatzEinkommensteuer *
                       (1 + kernparameter.getSolidaritaetszuschlagSatz() +
                        kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }

            return abschlagsSteuersatzEinkommensteuer *
                   (1 + kernparameter.getSolidaritaetszuschlagSatz());
        }

        /// <summary>
        /// Church tax payers get 1 / (4 + church tax rate), e.g. 1 / 4.08 ≈ 0.2451 at a rate of
        /// 0.08; everyone else gets 0.25.
        /// </summary>
        private decimal getAbschlagsSteuersatzEinkommensteuer(VIPA vipa) {
            if (input.getPerson(vipa).isKirchensteuerpflichtig()) {
                return 1 / (4 + kernparameter.getKirchensteuerSatz(input.getPerson(vipa).getBundesland()));
            }

            return (decimal) 25 / 100;
        }

        /// <summary>
        /// Income tax plus church tax plus surcharge, divided by taxable income plus flat-tax
        /// income; the division is skipped when that sum is zero, and the result is rounded to four
        /// decimals.
        /// </summary>
        private void ermittleDurschschnittsSteuersatz() {
            var durchschnittsteuersatz = output.getJahressteuer() + output.getKirchensteuer() +
                                         output.getSolidaritaetszuschlag();

            if (output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST() != 0) {
                durchschnittsteuersatz /= output.getZVEinkommen() + outputAbgeltungSteuer.getEinkommenAST();
            }

            output.setDurschschnittSteuersatz(MathUtilsJN.round(durchschnittsteuersatz, 4));
        }

        /// <summary>
        /// When the combined Riester contributions are positive, runs with and without Riester and
        /// keeps the lower tax, preferring Riester on a tie; the flag set on the returned output
        /// records the choice.
        /// </summary>
        private OutputSteuer berechne(Abgeltungssteuertarif abgeltungssteuertarif) {
            var riesterB = false;
            OutputSteuer o;
            var riesterBeitrag = input.getPersonVI().getRiesterbeitrag();
            if (input.isVerheiratet()) {
                riesterBeitrag += input.getPersonPA().getRiesterbeitrag();
            }

            if (riesterBeitrag > 0) {
                var osII = berechneII(abgeltungssteuertarif, true);
                var osI = berechneII(abgeltungssteuertarif, false);
                if (osII.getJahressteuer() > osI.getJahressteuer()) {
                    o = osI;
                }
                else {
                    riesterB = true;
                    o = osII;
                }
            }
            else {
                o = berechneII(abgeltungssteuertarif, false);
            }

            o.setRiester(riesterB);
            return o;
        }

        /// <summary>
        /// Starts from no child benefit and no allowance, then gives the allowance to one more
        /// child per step while that lowers the tax minus the benefit still paid for the remaining
        /// children.
        /// </summary>
        private OutputSteuer berechneII(Abgeltungssteuertarif abgeltungssteuertarif, bool riester) {
            input.setKindergeld(0);
            input.setKinderfreibetrag(0);

            var os = new OutputSteuer();
            var c = new CalculatorSteuer(input, os, abgeltungssteuertarif, riester, true);
            c.calculate();

            if (input.getKindergeldberechigteKinder().size() > 0) {
                var k = input.getKindergeldberechigteKinder();
                var j = input.getKindergeldberechigteKinder().size();
                var os1Jahressteuer = os.getJahressteuer();
                var l = 0;
                var working_Kindergeld = getSummeKindergeld(j);
                var working_Kindergeld_old = working_Kindergeld;

                for (var i = 0; i < k.size(); i++) {
                    l = i + 1;
                    input.setKinderfreibetrag(getKinderfreibetraege(l));
                    c = new CalculatorSteuer(input, os, abgeltungssteuertarif, riester, true);
                    c.calculate();

                    var os2JahressteuerI = os.getJahressteuer();
                    var working_KindergeldI = working_Kindergeld - getSummeKindergeld(l);

                    // Stops at the first step that brings no strict gain and steps l back. Example
                    // with two children: base tax 10000 minus benefit 5000 gives 5000; the
                    // allowance for one child gives 9000 minus the remaining 2500, i.e. 6500,
                    // which is worse, so l becomes 0.
                    if (os1Jahressteuer - working_Kindergeld_old <= os2JahressteuerI - working_KindergeldI) {
                        l -= 1;
                        break;
                    }

                    os1Jahressteuer = os2JahressteuerI;
                    working_Kindergeld_old = working_KindergeldI;
                }

                // The closing run uses the allowance for the first l children and sets their child
                // benefit in the input. If the loop never breaks, l equals the child count. os is
                // reused, so this run overwrites the values from the trial runs.
                input.setKindergeld(getSummeKindergeld(l));
                input.setKinderfreibetrag(getKinderfreibetraege(l));
                c = new CalculatorSteuer(input, os, abgeltungssteuertarif, riester, true);
                c.calculate();
            }

            return os;
        }

        /// <summary>
        /// Benefit for the first anzahlKinder children in collection order: the first two at level
        /// 1, the third at level 2 and any further child at level 3. Each is multiplied by the
        /// child's summed allowance factors, and 0 children gives 0.
        /// </summary>
        private decimal getSummeKindergeld(int anzahlKinder) {
            var i = 0;
            decimal kindergeld = 0;

            foreach (var k in input.getKindergeldberechigteKinder()) {
                if (i < anzahlKinder) {
                    if (i < 2) {
                        kindergeld += kernparameter.getKindergeldStufe1() * k.getSummeKinderfreibetragFaktoren();
                    }
                    else if (i == 2) {
                        kindergeld += kernparameter.getKindergeldStufe2() * k.getSummeKinderfreibetragFaktoren();
                    }
                    else {
                        kindergeld += kernparameter.getKindergeldStufe3() * k.getSummeKinderfreibetragFaktoren();
                    }

                    i++;
                }
            }

            return kindergeld;
        }

        /// <summary>
        /// Allowance times each child's summed factors, for the first anzahlKinder children in
        /// collection order.
        /// </summary>
        private decimal getKinderfreibetraege(int anzahlKinder) {
            decimal kindergeld = 0;
            var i = 0;

            foreach (var k in input.getKindergeldberechigteKinder()) {
                if (i < anzahlKinder) {
                    kindergeld += kernparameter.getKinderfreibetrag() * k.getSummeKinderfreibetragFaktoren();
                }

                i++;
            }

            return kindergeld;
        }

        /// <summary>
        /// The church tax base is an income tax run without flat tax and child benefit, with the
        /// allowance for all children; the three fields are restored before returning, and the
        /// effective church tax rate is stored on the current output.
        /// </summary>
        private decimal ermittleKirchensteuer(Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester) {
            decimal kist = 0;
            var a = input.getAbgeltungsteuer();
            input.setAbgeltungsteuer(0);
            var kif = input.getKinderfreibetrag();
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            var k = input.getKindergeld();
            input.setKindergeld(0);
            var os = new OutputSteuer();
            var c = new CalculatorSteuer(input, os, abgeltungssteuertarif, mitRiester, true);
            c.calculate();

            decimal abzufuehrendeKirchensteuerProzent = 0;
            // Singles, and couples where both partners are liable, pay the first person's state
            // rate on the whole tax.
            var kirchensteuersatzVI = kernparameter.getKirchensteuerSatz(input.getPersonVI().getBundesland());
            if (input.isVerheiratet()) {
                if (input.getPersonVI().isKirchensteuerpflichtig() && input.getPersonPA().isKirchensteuerpflichtig()) {
                    kist = os.getJahressteuer() * kirchensteuersatzVI;
                    abzufuehrendeKirchensteuerProzent = kirchensteuersatzVI;
                }
                else {
                    var kirchensteuersatzPA = kernparameter.getKirchensteuerSatz(input.getPersonPA().getBundesland());

                    // Married with one liable partner: the joint tax is split by shares. With a
                    // state set for the first person, each partner's income is taxed separately as
                    // a known taxable income with Riester and the input church tax switched off,
                    // and the saved input fields are restored afterwards.
                    if (input.getPersonVI().getBundesland() != Bundesland.EMPTY) {
                        var zveB = input.isZVEBekannt();
                        var eBW = input.getZVEBekanntWert();
                        var ks = input.getKirchensteuer();
                        input.setKirchensteuer(0);
                        input.setZVEBekannt(true);
                        input.setZVEBekanntWert(os.getSummeEinkuenfteVI());

                        var osVI = new OutputSteuer();
                        c = new CalculatorSteuer(input, osVI, abgeltungssteuertarif, false, false);
                        c.calculate();

                        var osPA = new OutputSteuer();
                        input.setZVEBekanntWert(os.getSummeEinkuenftePA());
                        c = new CalculatorSteuer(input, osPA, abgeltungssteuertarif, false, false);
                        c.calculate();

                        input.setZVEBekannt(zveB);
                        input.setZVEBekanntWert(eBW);
                        input.setKirchensteuer(ks);

                        if (!input.getPersonVI().isKirchensteuerpflichtig() &&
                            input.getPersonPA().isKirchensteuerpflichtig()) {
                            // If both separate taxes are zero, church tax and the stored rate stay
                            // 0.
                            if (osVI.getJahressteuer() + osPA.getJahressteuer() != 0) {
                                // Example: joint tax 20000 and separate taxes 12000 and 4000 give
                                // the liable partner a share of 0.25; at rate 0.09 the result is
                                // floor(5000) × 0.09 = 450 and the effective rate is 0.0225.
                                var relOsPA = MathUtilsJN.round(osPA.getJahressteuer() /
                                                                (osVI.getJahressteuer() + osPA.getJahressteuer()), 4);

                                abzufuehrendeKirchensteuerProzent = kirchensteuersatzPA * relOsPA;
                                var kistVI = Math.Floor(os.getJahressteuer() * relOsPA);
                                kist = kistVI * kirchensteuersatzPA;
                            }
                        }
                        else {
                            // Same calculation with the first person's share and rate.
                            if (osVI.getJahressteuer() + osPA.getJahressteuer() != 0) {
                                var relOsVI = MathUtilsJN.round(osVI.getJahressteuer() /
                                                                (osVI.getJahressteuer() + osPA.getJahressteuer()), 4);

                                abzufuehrendeKirchensteuerProzent = kirchensteuersatzVI * relOsVI;
                                var kistPA = Math.Floor(os.getJahressteuer() * relOsVI);
                                kist = kistPA * kirchensteuersatzVI;
                            }
                        }
                    }
                    else {
                        // Without a state for the first person, the share comes from income sums
                        // instead of separate tax runs.
                        if (!input.getPersonVI().isKirchensteuerpflichtig() &&
                            input.getPersonPA().isKirchensteuerpflichtig()) {
                            if (os.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0) {
                                var relOsPA = MathUtilsJN.round(os.getSummeEinkuenftePA() /
                                                                (os.getSummeEinkuenfteVI() +
                                                                 output.getSummeEinkuenftePA()), 4);

                                abzufuehrendeKirchensteuerProzent = kirchensteuersatzPA * relOsPA;
                                var kistVI = Math.Floor(os.getJahressteuer() * relOsPA);
                                kist = kistVI * kirchensteuersatzPA;
                            }
                        }
                        else {
                            if (os.getSummeEinkuenfteVI() + output.getSummeEinkuenftePA() != 0) {
                                var relOsVI = MathUtilsJN.round(os.getSummeEinkuenfteVI() /
                                                                (os.getSummeEinkuenfteVI() +
                                                                 output.getSummeEinkuenftePA()), 4);

                                abzufuehrendeKirchensteuerProzent = kirchensteuersatzVI * relOsVI;
                                var kistPA = Math.Floor(os.getJahressteuer() * relOsVI);
                                kist = kistPA * kirchensteuersatzVI;
                            }
                        }
                    }
                }
            }
            else {
                kist = os.getJahressteuer() * kirchensteuersatzVI;
                abzufuehrendeKirchensteuerProzent = kirchensteuersatzVI;
            }

            // Stored on the output current at call time, which calculate later reads as
            // kistAnteilig.
            output.setKISTAnteilig(abzufuehrendeKirchensteuerProzent);
            input.setAbgeltungsteuer(a);
            input.setKinderfreibetrag(kif);
            input.setKindergeld(k);

            return kist;
        }

        private void ermittleKirchenGrenzsteuersatz(decimal kistAnteilig) {
            var a = 0;
            decimal grenzsteuersatz_alt = 0;

            // When church tax is not a deductible special expense, the marginal rate is simply the
            // share.
            if (!input.isKirchensteuerIstSonderausgabe()) {
                output.setGrenzsteuersatzKirchensteuer(kistAnteilig);
                return;
            }

            if (!input.isVerheiratet() && !input.getPersonVI().isKirchensteuerpflichtig()) {
                output.setGrenzsteuersatzKirchensteuer(0);
                return;
            }

            // Iterates g = share × (1 − income-tax marginal rate × (1 + surcharge marginal rate +
            // previous g)), at most five times, until the four-decimal values repeat. E.g. share
            // 0.09, marginal rate 0.42 and surcharge 0.055 give about 0.0467, then 0.0484.
            var grenzsteuersatzKirchensteuer = kistAnteilig;

            while (MathUtilsJN.round(grenzsteuersatz_alt, 4) != MathUtilsJN.round(grenzsteuersatzKirchensteuer, 4) &&
                   a < 5) {
                grenzsteuersatz_alt = MathUtilsJN.round(grenzsteuersatzKirchensteuer, 4);
                grenzsteuersatzKirchensteuer = kistAnteilig * (1 - output.getGrenzsteuersatzEinkommensteuer() *
                                                               (1 + output.getGrenzsteuersatzSoli() +
                                                                grenzsteuersatz_alt));
                a++;
            }

            output.setGrenzsteuersatzKirchensteuer(MathUtilsJN.round(grenzsteuersatzKirchensteuer, 4));
        }

        /// <summary>
        /// The surcharge base is income tax without flat tax and child benefit, with the allowance
        /// for all children; these input changes are not undone here.
        /// </summary>
        private decimal ermittleSoli(Abgeltungssteuertarif abgeltungssteuertarif) {
            input.setAbgeltungsteuer(0);
            input.setKindergeld(0);
            input.setKinderfreibetrag(getKinderfreibetraege(input.getKindergeldberechigteKinder().size()));
            var os = new OutputSteuer();
            // Uses the Riester choice recorded on the final output, so the base matches that run.
            var c = new CalculatorSteuer(input, os, abgeltungssteuertarif, output.isRiester(), true);
            c.calculate();
            var festzusetzendeESt = os.getJahressteuer();

            var soliFB = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            var soliSatz = kernparameter.getSolidaritaetszuschlagSatz();
            decimal festzusetzendeESt_x_uez = 0;
            decimal festzusetzendeESt_x_uez_prov = 0;
            decimal returnObj;

            // The exemption limit is doubled for couples.
            if (input.isVerheiratet()) {
                soliFB *= 2;
            }

            // Above the limit the surcharge is the smaller of the transition amount and the full
            // rate; e.g. tax 20000, limit 16000, factor 0.1 and rate 0.055 give min(400, 1100) =
            // 400.
            if (festzusetzendeESt > soliFB) {
                festzusetzendeESt_x_uez = festzusetzendeESt;
                festzusetzendeESt_x_uez_prov = (festzusetzendeESt - soliFB) *
                                               kernparameter.getFaktorUebergangszoneSoli();
                var soli = festzusetzendeESt_x_uez * soliSatz;

                returnObj = Math.Min(festzusetzendeESt_x_uez_prov, soli);
            }
            else {
                returnObj = 0;
            }

            ermittleSoliGrenzsteuersatz(festzusetzendeESt);

            return MathUtilsJN.roundOff(returnObj);
        }

        /// <summary>
        /// Marginal surcharge rate: 0 up to the exemption limit, the full rate from the upper limit
        /// on, and the transition factor in between; both limits are doubled for couples.
        /// </summary>
        private void ermittleSoliGrenzsteuersatz(decimal festzusetzendeEinkommensteuer) {
            var soliFB = kernparameter.getSolidaritaetszuschlagFreibetragsgrenze();
            decimal soliGrenzsteuer = 0;
            var soliSatz = kernparameter.getSolidaritaetszuschlagSatz();
            var obereZuversteuerndeEinkommenSoliFreigrenze =
                kernparameter.getObereZuversteuerndeEinkommenSoliFreigrenze();

            if (input.isVerheiratet()) {
                soliFB *= 2;
                obereZuversteuerndeEinkommenSoliFreigrenze *= 2;
            }

            if (festzusetzendeEinkommensteuer <= soliFB) {
                soliGrenzsteuer = 0;
            }
            else if (festzusetzendeEinkommensteuer >= obereZuversteuerndeEinkommenSoliFreigrenze) {
                soliGrenzsteuer = soliSatz;
            }
            else {
                soliGrenzsteuer = kernparameter.getFaktorUebergangszoneSoli();
            }

            output.setGrenzsteuersatzSoli(MathUtilsJN.round(soliGrenzsteuer, 4));
        }
    }
}
