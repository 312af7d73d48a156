/*
 * Computes the 2018 income tax for one filer or a couple (VI, plus PA when input.isVerheiratet()
 * is true) and writes intermediate and final figures to the IOutputSteuer. A known taxable income
 * from the input is used as given. Otherwise it is derived in order: income sums per person, minus
 * age and single-parent relief, minus provisions and special expenses, minus the child allowance,
 * clamped at zero. That taxable income passes through the 2018 tariff, with the lower bound taken
 * from the parameters and splitting when both married flags hold. ermittleJahressteuer then adds
 * Kindergeld, the given flat capital tax and the Riester grants as the constructor flags select.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using System;
using System.Linq;

namespace ZaldeNor.Steuer.ST2018
{
    public class CalculatorSteuer
    {

        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;
        /// <summary>
        /// ABGELTUNGSSTEUERTARIF removes capital income from the sums (getKapitalEinkuenfte returns
        /// 0) and makes ermittleJahressteuer add input.getAbgeltungsteuer(); any other value keeps
        /// capital income in the progressive base.
        /// </summary>
        private readonly Abgeltungssteuertarif abgeltungssteuertarif;
        /// <summary>
        /// Controls both the Riester deduction in getSonderausgaben and the addition of the floored
        /// grants in ermittleJahressteuer.
        /// </summary>
        private readonly bool mitRiester;
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Splitting needs this flag together with input.isVerheiratet(). Without it, a married
        /// input sums both incomes but is taxed on the single table.
        /// </summary>
        private readonly bool checkVerheiratet;

        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Abgeltungssteuertarif abgeltungssteuertarif1, bool mitRiester1, bool checkVerheiratet1)
        {
            this.input = inputSteuer;
            this.output = outputSteuer;
            this.abgeltungssteuertarif = abgeltungssteuertarif1;
            this.mitRiester = mitRiester1;
            this.checkVerheiratet = checkVerheiratet1;

            // All parameters, including the tariff's lower bound, come from the 2018 set.
            this.kernparameter = KernparameterST.getKernparameter(2018);
        }

        public void calculate()
        {
            if (this.validateInput())
            {
                decimal zvEinkommen;
                // This path skips the derivation, leaving SummeEinkuenfte, Altersentlastung and
                // Sonderausgaben unset on output.
                if (input.isZVEBekannt())
                {
                    zvEinkommen = input.getZVEBekanntWert();
                }
                else
                {
                    // The order is fixed because each step consumes the previous result and writes
                    // its own part to output.
                    InternalOutput interneZahlen = ermittleEinkuenfte();
                    decimal summeEinkommenGesamt = ermittleEinkuenfteGesamt(interneZahlen.getSummeEinkuenfteVI(), interneZahlen.getSummeEinkuenftePA());
                    decimal einkommen = ermittleEinkommen(summeEinkommenGesamt);
                    zvEinkommen = ermittleZVE(einkommen);
                }
                output.setZVEinkommen(zvEinkommen);
                decimal tariflicheSteuer = ermittleTariflicheEST(zvEinkommen);
                output.setJahressteuer(ermittleJahressteuer(tariflicheSteuer));
            }
        }

        /// <summary>
        /// Sums five income types per person plus capital income after the allowance. PA stays 0
        /// unless married, and the sums go to both InternalOutput and output.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput interneZahlen = new InternalOutput();

            //Einkommen VI
            decimal einkuenfteSelbstaendigVI = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal einkuenfteNichtSelbstaendigVI = input.getPersonVI().getEinkuenfteNichtSelbstaendig();
            decimal einkuenfteKapitalVI = getKapitalEinkuenfte(VIPA.VI);
            decimal einkuenfteVermietungVI = input.getPersonVI().getEinkuenfteVermietung();
            decimal einkuenfteSonstigeVI = input.getPersonVI().getEinkuenfteSonstige();
            decimal einkuenfteAusserordentlicheVI = input.getPersonVI().getAusserordentlicheEinkuenfte();
            decimal summeEinkuenfteVI = einkuenfteSelbstaendigVI
                    + einkuenfteNichtSelbstaendigVI
                    + einkuenfteKapitalVI
                    + einkuenfteVermietungVI
                    + einkuenfteSonstigeVI
                    + einkuenfteAusserordentlicheVI;

            //Einkommen PA
            decimal einkuenfteSelbstaendigPA = 0;
            decimal einkuenfteNichtSelbstaendigPA = 0;
            decimal einkuenfteKapitalPA = 0;
            decimal einkuenfteVermietungPA = 0;
            decimal einkuenfteSonstigePA = 0;
            decimal einkuenfteAusserordentlichePA = 0;
            decimal summeEinkuenftePA = 0;
            // The partner's income enters only for married inputs.
            if (input.isVerheiratet())
            {
                einkuenfteSelbstaendigPA = input.getPersonPA().getEinkuenfteSelbstaendig();
                einkuenfteNichtSelbstaendigPA = input.getPersonPA().getEinkuenfteNichtSelbstaendig();
                // PA capital income is taken with VIPA.PA,
                // so the PA sum holds the PA share of capital income.
                einkuenfteKapitalPA = getKapitalEinkuenfte(VIPA.PA);
                einkuenfteVermietungPA = input.getPersonPA().getEinkuenfteVermietung();
                einkuenfteSonstigePA = input.getPersonPA().getEinkuenfteSonstige();
                einkuenfteAusserordentlichePA = input.getPersonPA().getAusserordentlicheEinkuenfte();
                summeEinkuenftePA = einkuenfteSelbstaendigPA
                        + einkuenfteNichtSelbstaendigPA
                        + einkuenfteKapitalPA
                        + einkuenfteVermietungPA
                        + einkuenfteSonstigePA
                        + einkuenfteAusserordentlichePA;
            }
            interneZahlen.setSummeEinkuenfteVI(summeEinkuenfteVI);
            interneZahlen.setSummeEinkuenftePA(summeEinkuenftePA);
            interneZahlen.setKapitalVI(einkuenfteKapitalVI);
            interneZahlen.setKapitalPA(einkuenfteKapitalPA);

            output.setSummeEinkuenfteVI(summeEinkuenfteVI);
            output.setSummeEinkuenftePA(summeEinkuenftePA);

            return interneZahlen;
        }

        /// <summary>
        /// Returns one person's capital income after the shared allowance; unmarried inputs ask for
        /// VI with a PA amount of 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            // Flat-tax mode keeps capital income out of the progressive sums.
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUERTARIF)
            {
                return 0;
            }
            decimal kapitalEinkuenfte;
            if (input.isVerheiratet())
            {
                kapitalEinkuenfte
                    = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                kapitalEinkuenfte
                    = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return kapitalEinkuenfte;
        }

        /// <summary>
        /// A partner below one allowance uses only their own income as allowance, and the remainder
        /// of the doubled allowance goes to the other. Example with an allowance of 1000, VI 500
        /// and PA 2000: VI keeps 500 and PA gets 1500, giving VI 0 and PA 500.
        /// </summary>
        private decimal getKapitalEinkuenfte(
            bool isVerheiratet,
            VIPA vipa,
            decimal einkuenfteKapitalVI,
            decimal einkuenfteKapitalPA
        )
        {
            decimal kapitalEinkuenfte;
            if (isVerheiratet)
            {
                decimal freibetragVI = kernparameter.getSparerfreibetrag();
                decimal freibetragPA = kernparameter.getSparerfreibetrag();
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    freibetragPA = einkuenfteKapitalPA;
                    freibetragVI = kernparameter.getSparerfreibetrag() * 2 - freibetragPA;
                }
                // When both partners are below one allowance this overrides the first check, but
                // both results are still 0.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    freibetragVI = einkuenfteKapitalVI;
                    freibetragPA = kernparameter.getSparerfreibetrag() * 2 - freibetragVI;
                }
                if (vipa == VIPA.VI)
                {
                    kapitalEinkuenfte = System.Math.Max(
                            einkuenfteKapitalVI - freibetragVI,
                            0
                    );
                }
                else
                {
                    kapitalEinkuenfte = System.Math.Max(
                            einkuenfteKapitalPA - freibetragPA,
                            0
                    );
                }
            }
            else
            {
                // With an allowance of 1000, capital income 1500 gives 500 and 600 gives 0.
                kapitalEinkuenfte = System.Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }

            return kapitalEinkuenfte;
        }

        /// <summary>
        /// Subtracts the age relief of one or both partners and the single-parent relief, after
        /// writing the age relief to output. The result may be negative.
        /// </summary>
        private decimal ermittleEinkuenfteGesamt(decimal summeEinkuenfteVI, decimal summeEinkuenftePA)
        {
            decimal altersentlastung = getAltersentlastung(VIPA.VI);
            if (input.isVerheiratet())
            {
                altersentlastung = altersentlastung + getAltersentlastung(VIPA.PA);
            }
            output.setAltersentlastung(altersentlastung);

            decimal alleinerziehend = getAlleinerziehend();

            return summeEinkuenfteVI + summeEinkuenftePA - altersentlastung - alleinerziehend;
        }

        /// <summary>
        /// Applies only to unmarried inputs with at least one eligible child: the base amount plus
        /// one surcharge for each further child, so two children give base plus one surcharge.
        /// </summary>
        private decimal getAlleinerziehend()
        {
            decimal alleinerziehend = 0;
            if (
                !input.isVerheiratet()
                &&
                input.getKindergeldberechigteKinder().size() > 0
                )
            {
                alleinerziehend = kernparameter.getEntlastungsbetragAlleinerziehende();
                decimal zuschlagKinderF = 0;
                if (input.getKindergeldberechigteKinder().size() > 1)
                {
                    zuschlagKinderF = (input.getKindergeldberechigteKinder().size() - 1) * kernparameter.getEntlastungsbetragAlleinerziehendeKinderzuschlag();
                }
                alleinerziehend = alleinerziehend + zuschlagKinderF;
            }
            return alleinerziehend;
        }

        /// <summary>
        /// Age relief applies above age 64 only: the smaller of income without capital times the
        /// rate and the cap, rounded up. Example with rate 0.2 and cap 950: 3000 gives 600, and
        /// 20000 gives 950.
        /// </summary>
        private decimal getAltersentlastung(VIPA vipa)
        {
            decimal altersentlastung = 0;
            decimal altersentlastungsbetragSatz = kernparameter.getAltersentlastungsbetragSatz(input.getPerson(vipa).getAltersentlastungsJahr());
            decimal altersentlastungsbetragHoechst = kernparameter.getAltersentlastungsbetragHoechst(input.getPerson(vipa).getAltersentlastungsJahr());
            if (input.getPerson(vipa).getAlter() > 64)
            {
                altersentlastung = System.Math.Min(
                        input.getPerson(vipa).getEinkunefteAltersentlastungOhneKapital() * altersentlastungsbetragSatz,
                        altersentlastungsbetragHoechst
                );
            }
            return System.Math.Ceiling(altersentlastung);
        }

        /// <summary>
        /// No clamp here; ermittleZVE clamps after the child allowance.
        /// </summary>
        private decimal ermittleEinkommen(decimal gesamtbeitragEinkuenfte)
        {
            return gesamtbeitragEinkuenfte - input.getVorsorgeaufwendungen() - getSonderausgaben();
        }

        /// <summary>
        /// Takes the larger of church tax rounded up and the lump sum, doubled when married. With
        /// mitRiester it adds each person's grant plus contribution, capped together at 2100.
        /// Example: grant 154 and contribution 500 give 654, while contribution 3000 gives 2100.
        /// </summary>
        private decimal getSonderausgaben()
        {
            decimal sonderausgabenbetrag = kernparameter.getSonderausgabenpauschale();
            if (input.isVerheiratet())
            {
                sonderausgabenbetrag = sonderausgabenbetrag * 2;
            }
            decimal gesamtbetrag = System.Math.Max(System.Math.Ceiling(input.getKirchensteuer()), sonderausgabenbetrag);
            if (mitRiester)
            {
                decimal altervorsorge = 2100 - input.getPersonVI().getRiesterzulage();
                gesamtbetrag = gesamtbetrag + System.Math.Ceiling(input.getPersonVI().getRiesterzulage() + System.Math.Min(input.getPersonVI().getRiesterbeitrag(), altervorsorge));

                if (input.isVerheiratet())
                {
                    altervorsorge = 2100 - input.getPersonPA().getRiesterzulage();
                    gesamtbetrag = gesamtbetrag + System.Math.Ceiling(input.getPersonPA().getRiesterzulage() + System.Math.Min(input.getPersonPA().getRiesterbeitrag(), altervorsorge));
                }
            }
            output.setSonderausgaben(gesamtbetrag);
            return gesamtbetrag;
        }

        private decimal ermittleZVE(decimal einkommen)
        {
            // The clamp keeps taxable income at 0 or above.
            return System.Math.Max(einkommen - input.getKinderfreibetrag(), 0);
        }

        /// <summary>
        /// zvx is the taxable income (halved under splitting) minus getErhoehungGrundfreibetrag,
        /// floored to whole euros so the integer zone bounds leave no gaps. The floored tax is
        /// doubled under splitting, and the marginal rate is the derivative of the zone's formula.
        /// </summary>
        private decimal ermittleTariflicheEST(decimal zuvEinkommen)
        {
            // tarifliche Einkommensteuer §32a das tarifliche EST des ZE
            decimal gfb = kernparameter.getGrundfreibetrag();

            //Splitting-Verfahren
            decimal zvx = zuvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                zvx = zvx / 2;
            }
            // Example: with splitting and taxable income 40000 with no increase, zvx is 20000.
            zvx = System.Math.Floor(zvx - input.getErhoehungGrundfreibetrag());

            decimal zve, est, grenzsteuersatzEst;
            // The zero zone ends at gfb inclusive, and the first zone's offset is gfb, both read
            // from the parameters.
            decimal x = (zvx - gfb) / 10000;
            decimal y = (zvx - 13996) / 10000;
            // A zvx made negative by a large increase also falls into this zero-tax zone.
            if (zvx <= gfb)
            {
                est = 0;
                grenzsteuersatzEst = 0;
            }
            else if (zvx > gfb && zvx <= 13996)
            {
                // For zvx 2000 above gfb, x is 0.2 and est = (199.56 + 1400) × 0.2 = 319.912,
                // floored to 319.
                est = (997.8m * x + 1400) * x;
                // For zvx 2000 above gfb the rate is 0.039912 + 0.14 = 0.179912 before
                // roundOffPercent.
                grenzsteuersatzEst = 2 * (997.8m / 100000000) * (zvx - gfb) + (decimal)(14.00 / 100);
            }
            else if (zvx >= 13997 && zvx <= 54949)
            {
                // For zvx 23996, y is 1 and est = 220.13 + 2397 + 948.49 = 3565.62, floored to
                // 3565.
                est = (220.13m * y + 2397) * y + 948.49m;
                grenzsteuersatzEst = 2 * (220.13m / 100000000) * (zvx - 13996) + (decimal)(23.97 / 100);
            }
            else if (zvx >= 54950 && zvx <= 260532)
            {
                // For zvx 100000 this gives 42000 - 8621.75 = 33378.25, floored to 33378.
                est = (decimal)0.42 * zvx - 8621.75m;
                grenzsteuersatzEst = (decimal)0.42;
            }
            else
            {//	 ZVx ab 260533 EUR
                est = (decimal)0.45 * zvx - 16437.7m;
                grenzsteuersatzEst = (decimal)0.45;
            }
            // Uses the same two conditions as the halving, so a halved zvx is always doubled back.
            if (input.isVerheiratet() && checkVerheiratet)
            {
                zve = System.Math.Floor(est) * 2;
            }
            else
            {
                zve = System.Math.Floor(est);
            }
            // The rate is taken at the halved zvx and is not doubled.
            output.setGrenzsteuersatzEinkommensteuer(MathUtilsJN.roundOffPercent(grenzsteuersatzEst));
            return zve;
        }

        /// <summary>
        /// Adds input.getKindergeld(), the given flat capital tax in flat-tax mode, and the floored
        /// Riester grant of each person counted when mitRiester is set.
        /// </summary>
        private decimal ermittleJahressteuer(decimal tariflicheSteuer)
        {
            //Steuer festsetzen

            decimal steuer = tariflicheSteuer + input.getKindergeld();
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUERTARIF)
            {
                steuer = steuer + input.getAbgeltungsteuer();
            }
            if (mitRiester)
            {
                steuer = steuer + System.Math.Floor(input.getPersonVI().getRiesterzulage());
                if (input.isVerheiratet())
                {
                    steuer = steuer + System.Math.Floor(input.getPersonPA().getRiesterzulage());
                }
            }

            return steuer;
        }


        private bool validateInput()
        {
            return true;
        }



    }
}
