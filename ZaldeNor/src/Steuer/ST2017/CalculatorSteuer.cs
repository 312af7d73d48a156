/*
 * Computes the 2017 income tax figures for one filer, or for a couple (VI plus PA when
 * input.isVerheiratet() is true), and writes them to the IOutputSteuer passed in. calculate either
 * takes a known taxable income from the input or derives one in a fixed chain. That chain is:
 * per-person income sums, minus age relief and single-parent relief, minus provisions and special
 * expenses, minus the child allowance, clamped at zero. The result goes through the 2017 tariff
 * zones, with splitting only when both the married flag and checkVerheiratet are set.
 * ermittleJahressteuer then adds Kindergeld and, depending on the constructor flags, the given
 * flat capital tax and the Riester grants. The intermediate steps write their partial results to
 * output as they run, so those fields are filled only on the derived path.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;


namespace ZaldeNor.Steuer.ST2017
{
    public class CalculatorSteuer
    {

        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;
        /// <summary>
        /// When this equals ABGELTUNGSSTEUERTARIF, getKapitalEinkuenfte returns 0, so capital
        /// income stays out of the income sums, and ermittleJahressteuer adds
        /// input.getAbgeltungsteuer() instead. Any other value puts capital income, after the
        /// allowance, into the progressive base.
        /// </summary>
        private readonly Abgeltungssteuertarif abgeltungssteuertarif;
        /// <summary>
        /// Switches on both halves of the Riester handling: getSonderausgaben deducts grant plus
        /// capped contribution, and ermittleJahressteuer adds the floored grant to the tax.
        /// </summary>
        private readonly bool mitRiester;
        /// <summary>
        /// Supplies the saver's allowance, the relief amounts and the special-expense lump sum; the
        /// constructor pins it to the 2017 set.
        /// </summary>
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Splitting in ermittleTariflicheEST needs this flag as well as input.isVerheiratet(). A
        /// married input with this flag false still has both partners' income summed, but it is
        /// taxed on the single table with no halving or doubling.
        /// </summary>
        private readonly bool checkVerheiratet;

        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Abgeltungssteuertarif abgeltungssteuertarif1, bool mitRiester1, bool checkVerheiratet1)
        {
            this.input = inputSteuer;
            this.output = outputSteuer;
            this.abgeltungssteuertarif = abgeltungssteuertarif1;
            this.mitRiester = mitRiester1;
            this.checkVerheiratet = checkVerheiratet1;

            this.kernparameter = KernparameterST.getKernparameter(2017);
        }

        public void calculate()
        {
            if (this.validateInput())
            {
                decimal zvEinkommen;
                // A known taxable income skips the whole derivation, so SummeEinkuenfte,
                // Altersentlastung and Sonderausgaben are not written to output on this path.
                if (input.isZVEBekannt())
                {
                    zvEinkommen = input.getZVEBekanntWert();
                }
                else
                {
                    // Each step consumes the previous result. ermittleEinkuenfte,
                    // ermittleEinkuenfteGesamt and getSonderausgaben (reached through
                    // ermittleEinkommen) each write their intermediate value to output.
                    InternalOutput interneZahlen = ermittleEinkuenfte();
                    decimal summeEinkommenGesamt = ermittleEinkuenfteGesamt(interneZahlen.getSummeEinkuenfteVI(), interneZahlen.getSummeEinkuenftePA());
                    decimal einkommen = ermittleEinkommen(summeEinkommenGesamt);
                    zvEinkommen = ermittleZVE(einkommen);
                }
                output.setZVEinkommen(zvEinkommen);
                // The tariff step also writes the marginal rate to output before
                // ermittleJahressteuer adds the further amounts.
                decimal tariflicheSteuer = ermittleTariflicheEST(zvEinkommen);
                output.setJahressteuer(ermittleJahressteuer(tariflicheSteuer));

            }
        }


        /// <summary>
        /// Adds the five income types read from the input to capital income after the saver's
        /// allowance, per person. The PA values stay 0 unless the input is married. Both sums go to
        /// the returned InternalOutput and to output.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput interneZahlen = new InternalOutput();

            //Einkommen VI
            decimal einkuenfteSelbstaendigVI = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal einkuenfteNichtSelbstaendigVI = input.getPersonVI().getEinkuenfteNichtSelbstaendig();
            // Already reduced by the allowance, and 0 in flat-tax mode.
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
            // Only the married flag decides whether the partner counts; this method does not read
            // getPersonPA otherwise.
            if (input.isVerheiratet())
            {
                einkuenfteSelbstaendigPA = input.getPersonPA().getEinkuenfteSelbstaendig();
                einkuenfteNichtSelbstaendigPA = input.getPersonPA().getEinkuenfteNichtSelbstaendig();
                // PA capital income is taken with VIPA.PA, so the PA sum holds the PA share of
                // capital income after the shared allowance.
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
        /// Returns one person's capital income after the shared allowance. For married inputs both
        /// raw amounts are passed on, because how the joint allowance is split depends on both.
        /// Unmarried inputs ask for VI with a PA amount of 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            // In flat-tax mode capital income is kept out of the progressive sums altogether.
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
        /// Splits a joint allowance of twice getSparerfreibetrag between the partners: a partner
        /// below one allowance uses only their own income and hands the rest to the other. Example
        /// with an allowance of 1000, VI 500 and PA 2000: the PA check does nothing, and the VI
        /// check sets VI to 500 and PA to 1500. That gives VI 0 and PA 500.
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
                // When both partners are below one allowance, this check overrides the first one;
                // both results are still 0, because each allowance then covers that person's
                // income.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    freibetragVI = einkuenfteKapitalVI;
                    freibetragPA = kernparameter.getSparerfreibetrag() * 2 - freibetragVI;
                }
                // The Max with 0 stops an allowance larger than the income from producing a
                // negative amount that would lower other income.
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
                // A single filer gets one allowance: with an allowance of 1000, capital income
                // 1500 gives 500 and 600 gives 0.
                kapitalEinkuenfte = System.Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }

            return kapitalEinkuenfte;
        }

        /// <summary>
        /// Subtracts both partners' age relief and the single-parent relief from the two sums,
        /// writing the age relief total to output first. The result is not clamped and can be
        /// negative.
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
        /// Applies only to unmarried inputs with at least one child entitled to Kindergeld: the
        /// base amount plus one surcharge per child beyond the first, so three children give base
        /// plus two surcharges.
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
        /// Age relief counts only above age 64. It is the smaller of income without capital times
        /// the year's rate and the year's cap, rounded up. Rate and cap are looked up even when the
        /// age test fails. Example with rate 0.2 and cap 950: income 3000 gives 600, and income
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
        /// Not clamped; a negative value flows on to ermittleZVE, which clamps only after
        /// subtracting the child allowance.
        /// </summary>
        private decimal ermittleEinkommen(decimal gesamtbeitragEinkuenfte)
        {
            return gesamtbeitragEinkuenfte - input.getVorsorgeaufwendungen() - getSonderausgaben();
        }

        /// <summary>
        /// Takes the larger of church tax rounded up and the lump sum, which is doubled for married
        /// inputs. With mitRiester it then adds each person's grant plus contribution, capped at
        /// 2100 combined. Example: grant 154 and contribution 3000 give 154 + min(3000, 1946) =
        /// 2100; contribution 500 gives 654.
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
            // Clamped at 0, so taxable income never goes negative even when deductions exceed
            // income.
            return System.Math.Max(einkommen - input.getKinderfreibetrag(), 0);
        }

        /// <summary>
        /// Taxes zvx, which is the taxable income (halved under splitting) minus
        /// getErhoehungGrundfreibetrag, floored to whole euros. Flooring makes zvx an integer, so
        /// the integer zone bounds leave no gaps. The tax is floored and doubled under splitting,
        /// and the marginal rate is the derivative of the zone's formula.
        /// </summary>
        private decimal ermittleTariflicheEST(decimal zuvEinkommen)
        {
            //Splitting-Verfahren
            decimal zvx = zuvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                zvx = zvx / 2;
            }
            // Example: with splitting, taxable income 21640 and no increase, zvx is 10820.
            zvx = System.Math.Floor(zvx - input.getErhoehungGrundfreibetrag());

            decimal zve, est, grenzsteuersatzEst;
            // Both offsets are computed for every zvx, but each is used only in its own zone.
            decimal x = (zvx - 8820) / 10000;
            decimal y = (zvx - 13769) / 10000;
            // A zvx made negative by a large getErhoehungGrundfreibetrag also lands in this
            // zero-tax zone.
            if (zvx < 8821)
            {
                est = 0;
                grenzsteuersatzEst = 0;
            }
            else if (zvx >= 8821 && zvx <= 13769)
            {
                // For zvx 10820, x is 0.2 and est = (201.454 + 1400) × 0.2 = 320.2908, which is
                // floored to 320 and, under splitting, doubled to 640.
                est = (1007.27m * x + 1400) * x;
                // This is the derivative of the formula above; for zvx 10820 it is 0.0402908 +
                // 0.14 = 0.1802908 before roundOffPercent.
                grenzsteuersatzEst = 2 * (1007.27m / 100000000) * (zvx - 8820) + (decimal)(14.00 / 100);
            }
            else if (zvx >= 13770 && zvx <= 54057)
            {
                est = (223.76m * y + 2397) * y + 939.57m;
                grenzsteuersatzEst = 2 * (223.76m / 100000000) * (zvx - 13769) + (decimal)(23.97 / 100);
            }
            else if (zvx >= 54058 && zvx <= 256303)
            {
                // For zvx 100000 this gives 42000 - 8475.44 = 33524.56, floored to 33524.
                est = (decimal)0.42 * zvx - 8475.44m;
                grenzsteuersatzEst = (decimal)0.42;
            }
            else
            {//	 ZVx ab 256304 EUR
                est = (decimal)0.45 * zvx - 16164.53m;
                grenzsteuersatzEst = (decimal)0.45;
            }
            // Must test the same two conditions as the halving above, so that only a halved zvx is
            // doubled back.
            if (input.isVerheiratet() && checkVerheiratet)
            {
                zve = System.Math.Floor(est) * 2;
            }
            else
            {
                zve = System.Math.Floor(est);
            }
            // The rate belongs to the halved zvx and is not doubled.
            output.setGrenzsteuersatzEinkommensteuer(MathUtilsJN.roundOffPercent(grenzsteuersatzEst));
            return zve;
        }

        /// <summary>
        /// Adds input.getKindergeld() to the tariff tax, then the given flat capital tax in
        /// flat-tax mode, then each person's Riester grant floored to whole euros when mitRiester
        /// is set.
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
