/*
 * Computes the 2014 annual income tax for VI and, when married, PA, and writes intermediate and
 * final figures to the output object. calculate either takes a known taxable income or derives one
 * step by step. ermittleEinkuenfte sums each person's income kinds, ermittleEinkuenfteGesamt
 * subtracts age and single-parent relief, ermittleEinkommen subtracts Vorsorgeaufwendungen and
 * Sonderausgaben, and ermittleZVE subtracts the child allowance. The result then runs through the
 * piecewise tariff in ermittleTariflicheEST, and ermittleJahressteuer adds further amounts. All
 * parameters come from the 2014 Kernparameter loaded in the constructor, and the three constructor
 * flags switch capital income handling, Riester amounts and splitting.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2014
{
    public class CalculatorSteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;

        /// <summary>
        /// When NONE, capital income is left out of the income sums because getKapitalEinkuenfte
        /// returns 0. The separately supplied Abgeltungsteuer is then added to the annual tax
        /// instead.
        /// </summary>
        private readonly Abgeltungssteuertarif abgeltungssteuertarif;
        /// <summary>
        /// Enables the Riester terms in both getSonderausgaben and ermittleJahressteuer.
        /// </summary>
        private readonly bool mitRiester;
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Together with isVerheiratet, this selects splitting in ermittleTariflicheEST. A married
        /// couple with this flag false is taxed on the full joint income.
        /// </summary>
        private readonly bool checkVerheiratet;

        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Abgeltungssteuertarif abgeltungssteuertarif, 
				bool mitRiester, bool checkVerheiratet)
		{
            this.input = inputSteuer;
            this.output = outputSteuer;
            this.abgeltungssteuertarif = abgeltungssteuertarif;
            this.mitRiester = mitRiester;
            this.checkVerheiratet = checkVerheiratet;

            kernparameter = KernparameterST.getKernparameter(2014);
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal zve = 0;

                // With a known taxable income every derivation step is skipped, so the income
                // sums, Altersentlastung and Sonderausgaben are not written to output in that
                // case.
                if (input.isZVEBekannt() == false)
                {
                    // Einkuenfte 
                    InternalOutput internalOutput = ermittleEinkuenfte();
                    // Gesamtbetrag der Einkuenfte 
                    decimal gesamtbeitragEinkuenfte = ermittleEinkuenfteGesamt(internalOutput);
                    // Einkommen 
                    decimal einkommen = ermittleEinkommen(gesamtbeitragEinkuenfte);

                    //Zu versteuerndes Einkommen 
                    zve = ermittleZVE(einkommen);
                }
                else
                {
                    zve = input.getZVEBekanntWert();
                }

                output.setZVEinkommen(zve);
                //Tarifliche Einkommensteuer 
                decimal tariflicheSteuer = ermittleTariflicheEST(zve);

                decimal steuer = ermittleJahressteuer(tariflicheSteuer);

                output.setJahressteuer(steuer);
            }
        }

        /// <summary>
        /// Capital income enters net of the saver's allowance. Each person's capital part is also
        /// stored in InternalOutput, because ermittleEinkuenfteGesamt adds it to the age-relief
        /// base.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput retInternalOutput = new InternalOutput();

            // VI
            decimal esVISelbst = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal esVINichtSelbst = input.getPersonVI().getEinkuenfteNichtSelbstaendig();
            // Kapitalerträge werden anders behandelt!
            decimal esVIKapital = getKapitalEinkuenfte(VIPA.VI);
            decimal esVIVermietung = input.getPersonVI().getEinkuenfteVermietung();
            decimal esVISonstige = input.getPersonVI().getEinkuenfteSonstige();
            decimal esVIAusserordentlich = input.getPersonVI().getAusserordentlicheEinkuenfte();
            decimal summeEinkuenfteVI = esVISelbst + esVINichtSelbst + esVIKapital + esVIVermietung
                    + esVISonstige + esVIAusserordentlich;

            // PA
            decimal summeEinkuenftePA = 0;
            decimal esPAKapital = 0;
            // PA's values reuse the VI locals only after summeEinkuenfteVI is fixed, and PA's
            // capital goes to its own variable. When unmarried, PA's sum and capital stay 0.
            if (input.isVerheiratet())
            {
                esVISelbst = input.getPersonPA().getEinkuenfteSelbstaendig();
                esVINichtSelbst = input.getPersonPA().getEinkuenfteNichtSelbstaendig();
                // Kapitalerträge werden anders behandelt!
                esPAKapital = getKapitalEinkuenfte(VIPA.PA);
                esVIVermietung = input.getPersonPA().getEinkuenfteVermietung();
                esVISonstige = input.getPersonPA().getEinkuenfteSonstige();
                esVIAusserordentlich = input.getPersonPA().getAusserordentlicheEinkuenfte();
                summeEinkuenftePA = esVISelbst + esVINichtSelbst + esPAKapital + esVIVermietung + esVISonstige + esVIAusserordentlich;
            }

            retInternalOutput.setSummeEinkuenfteVI(summeEinkuenfteVI);
            retInternalOutput.setSummeEinkuenftePA(summeEinkuenftePA);
            retInternalOutput.setKapitalVI(esVIKapital);
            retInternalOutput.setKapitalPA(esPAKapital);

            output.setSummeEinkuenfteVI(summeEinkuenfteVI);
            output.setSummeEinkuenftePA(summeEinkuenftePA);

            return retInternalOutput;
        }

        /// <summary>
        /// Returns 0 in NONE mode. For a single person, VI's figures are used whatever vipa is, and
        /// PA's capital is taken as 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            if (abgeltungssteuertarif == Abgeltungssteuertarif.NONE)
            {
                return 0;
            }
            decimal ret;
            if (input.isVerheiratet())
            {
                ret = getKapitalEinkuenfte(input.isVerheiratet(), vipa,
                        input.getPersonVI().getEinkuenfteKapital(),
                        input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                ret = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return ret;
        }

        /// <summary>
        /// Each spouse starts with the full allowance S, and an unused part of one share moves to
        /// the other spouse. Example with S = 100, VI 500 and PA 40: PA keeps 40 and VI gets 160,
        /// so the results are 340 and 0. If both are below S, the second branch runs last, but both
        /// results are 0 anyway.
        /// </summary>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal ret;
            if (isVerheiratet)
            {
                decimal sparfreibetragVI = kernparameter.getSparerfreibetrag();
                decimal sparfreibetragPA = kernparameter.getSparerfreibetrag();

                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    sparfreibetragPA = einkuenfteKapitalPA;
                    sparfreibetragVI = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparfreibetragPA;
                }

                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    sparfreibetragVI = einkuenfteKapitalVI;
                    sparfreibetragPA = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparfreibetragVI;
                }
                if (vipa == VIPA.VI)
                {
                    ret = System.Math.Max(einkuenfteKapitalVI - sparfreibetragVI, 0);
                }
                else
                {
                    ret = System.Math.Max(einkuenfteKapitalPA - sparfreibetragPA, 0);
                }
            }
            else
            {
                ret = System.Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return ret;
        }


        /// <summary>
        /// The result can be negative. Both persons' sums are combined before the reliefs are taken
        /// off.
        /// </summary>
        private decimal ermittleEinkuenfteGesamt(InternalOutput internalOutput)
        {
            // Altersentlastung
            decimal entlastungAlter = getAltersentlastung(VIPA.VI, internalOutput.getKapitalVI());
            if (input.isVerheiratet())
            {
                entlastungAlter += getAltersentlastung(VIPA.PA, internalOutput.getKapitalPA());
            }
            output.setAltersentlastung(entlastungAlter);
            // alleinerziehend
            // max. 1. Kind
            decimal entlastungAlleinerziehend = getAlleinerziehend();

            decimal gesamtbeitragEinkuenfte = internalOutput.getSummeEinkuenfteVI() + internalOutput.getSummeEinkuenftePA() - entlastungAlter - entlastungAlleinerziehend;

            return gesamtbeitragEinkuenfte;
        }

        /// <summary>
        /// Grants the flat amount once if the taxpayer is unmarried and has at least one child
        /// entitled to Kindergeld. Further children do not raise it here.
        /// </summary>
        private decimal getAlleinerziehend()
        {
            decimal ret = 0;
            if (!input.isVerheiratet() && input.getKindergeldberechigteKinder().size() > 0)
            {
                ret = kernparameter.getEntlastungsbetragAlleinerziehende();
            }

            return ret;
        }

        /// <summary>
        /// Applies only when Alter &gt; 64. Rate and cap are looked up by the person's reference
        /// year, and the base is non-capital income plus the capital amount passed in. Example with
        /// rate 0.2 and cap 1000: a base of 3003 gives 600.6, which is rounded up to 601.
        /// </summary>
        private decimal getAltersentlastung(VIPA vipa, decimal kapital)
        {
            decimal altersentlastung = 0;
            decimal altersentlastungSatz = kernparameter.getAltersentlastungsbetragSatz(input.getPerson(vipa).getAltersentlastungsJahr());
            decimal altersentlastungHoechst = kernparameter.getAltersentlastungsbetragHoechst(input.getPerson(vipa).getAltersentlastungsJahr());
            if (input.getPerson(vipa).getAlter() > 64)
            {
                altersentlastung = System.Math.Min((input.getPerson(vipa).getEinkunefteAltersentlastungOhneKapital() + kapital) * altersentlastungSatz, altersentlastungHoechst);
            }
            return System.Math.Ceiling(altersentlastung);
        }

        private decimal ermittleEinkommen(decimal gesamtbeitragEinkuenfte)
        {
            return gesamtbeitragEinkuenfte - input.getVorsorgeaufwendungen() - getSonderausgaben();
        }

        private decimal getSonderausgaben()
        {
            // 36 EStG
            decimal ret = kernparameter.getSonderausgabenpauschale();
            if (input.isVerheiratet())
            {
                ret = ret * 2;
            }
            // Church tax, rounded up, replaces the flat amount only where it is larger. For a
            // married couple the flat amount is doubled first.
            decimal ret2 = System.Math.Max(System.Math.Ceiling(input.getKirchensteuer()), ret);
            if (mitRiester)
            {
                // Allowance plus contribution counts up to 2100 per person. Example: allowance 154
                // and contribution 2500 give 154 + min(2500, 1946) = 2100.
                decimal differenzRiesterzulagenhoechstbetrag = 2100 - input.getPersonVI().getRiesterzulage();
                ret2 += System.Math.Ceiling(input.getPersonVI().getRiesterzulage()
                        + System.Math.Min(input.getPersonVI().getRiesterbeitrag(), differenzRiesterzulagenhoechstbetrag));

                if (input.isVerheiratet())
                {
                    differenzRiesterzulagenhoechstbetrag = 2100 - input.getPersonPA().getRiesterzulage();
                    ret2 += System.Math.Ceiling(input.getPersonPA().getRiesterzulage()
                            + System.Math.Min(input.getPersonPA().getRiesterbeitrag(), differenzRiesterzulagenhoechstbetrag));
                }
            }

            output.setSonderausgaben(ret2);
            return ret2;
        }

        private decimal ermittleZVE(decimal einkommen)
        {
            // A negative Einkommen, or a child allowance larger than Einkommen, ends at 0.
            return System.Math.Max(einkommen - input.getKinderfreibetrag(), 0);
        }

        private decimal ermittleTariflicheEST(decimal zuvEinkommen)
        {
            decimal bemessungsgrundlage = zuvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                bemessungsgrundlage /= 2;
            }
            // The base is halved for splitting, reduced by the supplied increase of the basic
            // allowance, then floored. Because it is a whole number, the zone bounds below leave
            // no gaps.
            bemessungsgrundlage = System.Math.Floor(bemessungsgrundlage - input.getErhoehungGrundfreibetrag());

            decimal tariflicheSteuer;
            decimal grenzsteuersatz;
            decimal est;
            decimal y = (bemessungsgrundlage - 8354) / 10000;
            decimal z = (bemessungsgrundlage - 13469) / 10000;
            if (bemessungsgrundlage <= 8354)
            {
                tariflicheSteuer = 0;
                grenzsteuersatz = 0;
            }
            else if (bemessungsgrundlage >= 8355 && bemessungsgrundlage <= 13469)
            {
                // Example: base 10354 gives y = 0.2 and tax (974.58 × 0.2 + 1400) × 0.2 =
                // 318.9832, later floored to 318. The marginal rate is 2 × 0.0000097458 × 2000 +
                // 0.14 ≈ 0.179.
                tariflicheSteuer = ((974.58m * y + 1400) * y);
                decimal tmp = 0.0000097458m;
                decimal tmp2 = bemessungsgrundlage - 8354;
                grenzsteuersatz = 2 * tmp * tmp2 + 0.14m;
            }
            else if (bemessungsgrundlage >= 13470 && bemessungsgrundlage <= 52881)
            {
                tariflicheSteuer = 228.74m * z + 2397;
                tariflicheSteuer = tariflicheSteuer * z + 971;
                decimal tmp = 0.0000022874m;
                decimal tmp2 = bemessungsgrundlage - 13469;
                grenzsteuersatz = 2 * tmp * tmp2 + 0.2397m;
            }
            else if (bemessungsgrundlage >= 52882 && bemessungsgrundlage <= 250730)
            {
                tariflicheSteuer = 0.42m * bemessungsgrundlage - 8239;
                grenzsteuersatz = 0.42m;
            }
            else
            {
                tariflicheSteuer = 0.45m * bemessungsgrundlage - 15761;
                grenzsteuersatz = 0.45m;
            }

            if (input.isVerheiratet() && checkVerheiratet)
            {
                // Flooring before doubling makes the splitting result always even.
                est = System.Math.Floor(tariflicheSteuer) * 2;
            }
            else
            {
                est = System.Math.Floor(tariflicheSteuer);
            }

            output.setGrenzsteuersatzEinkommensteuer(MathUtilsJN.roundOffPercent(grenzsteuersatz));

            return est;
        }

        /// <summary>
        /// Adds the supplied Kindergeld, and in NONE mode the supplied Abgeltungsteuer. With
        /// Riester it also adds the floored allowances of VI and, if married, PA, which were
        /// included in getSonderausgaben.
        /// </summary>
        private decimal ermittleJahressteuer(decimal tariflicheSteuer)
        {
            decimal steuer = tariflicheSteuer + input.getKindergeld();
            if (abgeltungssteuertarif == Abgeltungssteuertarif.NONE)
            {
                steuer += input.getAbgeltungsteuer();
            }
            if (mitRiester)
            {
                steuer += System.Math.Floor(input.getPersonVI().getRiesterzulage());
                if (input.isVerheiratet())
                {
                    steuer += System.Math.Floor(input.getPersonPA().getRiesterzulage());
                }

            }

            return steuer;
        }

        /// <summary>
        /// calculate proceeds only when this is true, which holds for every input.
        /// </summary>
        private bool validateInput()
        {
            return true;
        }
    }
}
