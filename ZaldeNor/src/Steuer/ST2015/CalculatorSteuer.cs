/*
 * Computes the 2015 annual income tax for VI and, when married, PA, and writes intermediate and
 * final figures to the output object. calculate either takes a known taxable income or derives
 * one. It sums each person's income kinds, subtracts age and single-parent relief, subtracts
 * Vorsorgeaufwendungen and Sonderausgaben, then subtracts the child allowance. The taxable income
 * runs through the piecewise tariff, and ermittleJahressteuer adds further amounts. All parameters
 * come from the 2015 Kernparameter loaded in the constructor, and the constructor flags switch
 * capital income handling, Riester amounts and splitting.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2015
{
    public class CalculatorSteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;

        /// <summary>
        /// When NONE, getKapitalEinkuenfte returns 0, so capital income is left out of the sums.
        /// The separately supplied Abgeltungsteuer is then added to the annual tax.
        /// </summary>
        private readonly Abgeltungssteuertarif abgeltungssteuertarif;
        /// <summary>
        /// Enables the Riester terms in getSonderausgaben and in ermittleJahressteuer.
        /// </summary>
        private readonly bool mitRiester;
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Together with isVerheiratet, this selects splitting: half the income is taxed and the
        /// floored result is doubled. A married couple with this flag false is taxed on the full
        /// joint income.
        /// </summary>
        private readonly bool checkVerheiratet;


        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Abgeltungssteuertarif abgeltungssteuertarif, bool mitRiester, bool checkVerheiratet)
		{
            this.input = inputSteuer;
            this.output = outputSteuer;
            this.abgeltungssteuertarif = abgeltungssteuertarif;
            this.mitRiester = mitRiester;
            this.checkVerheiratet = checkVerheiratet;

            kernparameter = KernparameterST.getKernparameter(2015);
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal zve = 0;

                // A known taxable income skips every derivation step, so the income sums,
                // Altersentlastung and Sonderausgaben are not written to output then.
                if (input.isZVEBekannt() == false)
                {
                    // Einkuenfte 
                    InternalOutput internalOutput = ermittleEinkuenfte();
                    // Gesamtbetrag der Einkuenfte 
                    decimal gesamtbeitragEinkuenfte = ermittleEinkuenfteGesamt(internalOutput.getSummeEinkuenfteVI(), internalOutput.getSummeEinkuenftePA());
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
        /// Capital income enters net of the saver's allowance. Only the totals feed the later
        /// steps, because age relief here does not use the capital parts stored in InternalOutput.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput retInternalOutput = new InternalOutput();

            decimal summeEinkuenfteVI;
            decimal summeEinkuenftePA;

            // VI
            decimal esVISelbst = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal esVINichtSelbst = input.getPersonVI().getEinkuenfteNichtSelbstaendig();
            // Kapitalerträge werden anders behandelt!
            decimal esVIKapital = getKapitalEinkuenfte(VIPA.VI);
            decimal esVIVermietung = input.getPersonVI().getEinkuenfteVermietung();
            decimal esVISonstige = input.getPersonVI().getEinkuenfteSonstige(); 
            decimal esVIAusserordentlich = input.getPersonVI().getAusserordentlicheEinkuenfte();
            summeEinkuenfteVI = esVISelbst + esVINichtSelbst + esVIKapital + esVIVermietung
                    + esVISonstige + esVIAusserordentlich;

            // PA
            decimal esPAKapital = 0;
            summeEinkuenftePA = 0;
            // PA's values overwrite the VI locals only after summeEinkuenfteVI is fixed. When
            // unmarried, PA's sum and capital stay 0.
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
        /// Returns 0 in NONE mode. A single person uses VI's capital, with PA's taken as 0,
        /// whatever vipa is.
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
                ret = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(),
                        input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                ret = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return ret;
        }

        /// <summary>
        /// Both spouses start with the full allowance S, and the unused part of one share goes to
        /// the other. Example with S = 100, VI 500 and PA 40: PA keeps 40 and VI gets 160, giving
        /// 340 and 0. If both are below S, the later branch wins, but both results are 0.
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
        /// Reliefs are taken off the combined income of both persons, and the result can be
        /// negative.
        /// </summary>
        private decimal ermittleEinkuenfteGesamt(decimal summeEinkuenfteVI, decimal summeEinkuenftePA)
        {
            // Altersentlastung
            decimal entlastungAlter = getAltersentlastung(VIPA.VI);
            if (input.isVerheiratet())
            {
                entlastungAlter += getAltersentlastung(VIPA.PA);
            }
            output.setAltersentlastung(entlastungAlter);

            // alleinerziehend max. 1. Kind!
            decimal entlastungAlleinerziehend = getAlleinerziehend();
            decimal gesamtbeitragEinkuenfte = summeEinkuenfteVI + summeEinkuenftePA - entlastungAlter - entlastungAlleinerziehend;

            return gesamtbeitragEinkuenfte;
        }

        /// <summary>
        /// Unmarried with at least one child entitled to Kindergeld: the base amount, plus one
        /// Kinderzuschlag for each child beyond the first. Example: three children give the base
        /// amount plus 2 × the Kinderzuschlag. With no child, or when married, the result is 0.
        /// </summary>
        private decimal getAlleinerziehend()
        {
            decimal ret = 0;
            if (input.isVerheiratet() == false && input.getKindergeldberechigteKinder().size() > 0)
            {
                ret = kernparameter.getEntlastungsbetragAlleinerziehende();
                decimal erhoehungUm = 0;
                if (input.getKindergeldberechigteKinder().size() > 1)
                {
                    erhoehungUm = (input.getKindergeldberechigteKinder().size() - 1) * kernparameter.getEntlastungsbetragAlleinerziehendeKinderzuschlag();
                }
                ret += erhoehungUm;
            }

            return ret;
        }

        /// <summary>
        /// Applies only when Alter &gt; 64. The base is non-capital income times the rate for the
        /// person's reference year, capped, then rounded up to a whole amount.
        /// </summary>
        private decimal getAltersentlastung(VIPA vipa)
        {
            decimal altersentlastung = 0;
            decimal altersentlastungSatz = kernparameter.getAltersentlastungsbetragSatz(input.getPerson(vipa).getAltersentlastungsJahr());
            decimal altersentlastungHoechst = kernparameter.getAltersentlastungsbetragHoechst(input.getPerson(vipa).getAltersentlastungsJahr());
            if (input.getPerson(vipa).getAlter() > 64)
            {
                altersentlastung = System.Math.Min(input.getPerson(vipa).getEinkunefteAltersentlastungOhneKapital() * altersentlastungSatz, altersentlastungHoechst);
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
            decimal so = kernparameter.getSonderausgabenpauschale();
            if (input.isVerheiratet())
            {
                so *= 2;
            }
            // Church tax, rounded up, counts only where it exceeds the flat amount. For a married
            // couple that amount is doubled first.
            decimal ret = System.Math.Max(System.Math.Ceiling(input.getKirchensteuer()), so);

            if (mitRiester)
            {
                // Allowance plus contribution counts up to 2100 per person. Example: allowance 154
                // and contribution 2500 give 154 + min(2500, 1946) = 2100.
                decimal zzDiff = 2100 - input.getPersonVI().getRiesterzulage();
                ret += System.Math.Ceiling(input.getPersonVI().getRiesterzulage() + System.Math.Min(input.getPersonVI().getRiesterbeitrag(), zzDiff));

                if (input.isVerheiratet())
                {
                    zzDiff = 2100 - input.getPersonPA().getRiesterzulage();
                    ret += System.Math.Ceiling(input.getPersonPA().getRiesterzulage() + System.Math.Min(input.getPersonPA().getRiesterbeitrag(), zzDiff));
                }
            }

            output.setSonderausgaben(ret);
            return ret;
        }

        private decimal ermittleZVE(decimal einkommen)
        {
            // A negative Einkommen, or a child allowance larger than Einkommen, gives 0.
            return System.Math.Max(einkommen - input.getKinderfreibetrag(), 0);
        }

        private decimal ermittleTariflicheEST(decimal zvEinkommen)
        {
            decimal bemessungsgrundlage = zvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                bemessungsgrundlage /= 2;
            }
            // The base is halved under splitting, reduced by the supplied increase of the basic
            // allowance, and floored. As a whole number it always falls into exactly one of the
            // zones below.
            bemessungsgrundlage = System.Math.Floor(bemessungsgrundlage - input.getErhoehungGrundfreibetrag());

            decimal tariflicheSteuer;
            decimal grenzsteuersatz;
                
            decimal est;
            // y and z measure the base above the first and second zone starts in units of 10000.
            // Each is used only in its own zone.
            decimal y = (bemessungsgrundlage - 8472) / 10000;
            decimal z = (bemessungsgrundlage - 13469) / 10000;

            if (bemessungsgrundlage < 8473)
            {
                tariflicheSteuer = 0;
                grenzsteuersatz = 0;
            }
            else if (bemessungsgrundlage >= 8473 && bemessungsgrundlage <= 13469)
            {
                // Example: base 10472 gives y = 0.2 and tax (997.6 × 0.2 + 1400) × 0.2 = 319.904,
                // floored to 319. The marginal rate is 2 × 0.000009976 × 2000 + 0.14 ≈ 0.1799.
                tariflicheSteuer = ((997.6m * y + 1400) * y);
                decimal tmp = 0.000009976m;
                decimal tmp2 = bemessungsgrundlage - 8472;
                grenzsteuersatz = 2 * tmp * tmp2 + 0.14m;
            }
            else if (bemessungsgrundlage >= 13470 && bemessungsgrundlage <= 52881)
            {
                // Example: base 23469 gives z = 1 and tax (228.74 + 2397) × 1 + 948.68 = 3574.42,
                // floored to 3574.
                tariflicheSteuer = 228.74m * z + 2397;
                tariflicheSteuer = tariflicheSteuer * z + 948.68m;
                decimal tmp = 0.0000022874m;
                decimal tmp2 = bemessungsgrundlage - 13469;
                grenzsteuersatz = 2 * tmp * tmp2 + 0.2397m;
            }
            else if (bemessungsgrundlage >= 52882 && bemessungsgrundlage <= 250730)
            {
                tariflicheSteuer = 0.42m * bemessungsgrundlage - 8261.29m;
                grenzsteuersatz = 0.42m;
            }
            else
            {
                tariflicheSteuer = 0.45m * bemessungsgrundlage - 15783.19m;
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
            
            // The marginal rate reported is that of the possibly halved base.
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
