/*
 * Computes the annual income tax for one person or a married couple from an IInputSteuer and
 * writes partial and final figures into an IOutputSteuer, using the parameter set fetched for
 * 2020. calculate either takes a supplied taxable income or derives it by chaining
 * ermittleEinkuenfte, ermittleEinkuenfteGesamt, ermittleEinkommen and ermittleZVE. It then runs
 * the result through the zone tariff in ermittleTariflicheEST and adds further amounts in
 * ermittleJahressteuer. The constructor flags steer this chain: the Abgeltungssteuertarif mode
 * moves capital income out of the progressive sum and adds a supplied amount at the end,
 * mitRiester adds Riester amounts in two places, and checkVerheiratet enables halving and doubling
 * for married input. Several steps write to output as a side effect while computing their return
 * value.
 */
using System;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;

namespace ZaldeNor.Steuer.ST2020
{
    public class CalculatorSteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;
        /// <summary>
        /// When equal to ABGELTUNGSTEUERTARIF, getKapitalEinkuenfte returns 0 and
        /// ermittleJahressteuer adds input.getAbgeltungsteuer() instead. Any other value taxes
        /// capital income progressively after the saver allowance.
        /// </summary>
        private readonly Common_Base_Calc.Types.Enums.Abgeltungssteuertarif abgeltungssteuertarif;
        /// <summary>
        /// Adds Riester amounts twice: as Sonderausgaben in getSonderausgaben, and floored to the
        /// annual tax in ermittleJahressteuer.
        /// </summary>
        private readonly bool mitRiester;
        /// <summary>
        /// Fetched once in the constructor; every allowance, rate, cap and getGrundfreibetrag value
        /// read later comes from this 2020 set.
        /// </summary>
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Only together with input.isVerheiratet() does this make ermittleTariflicheEST halve the
        /// income before the tariff and double the floored tax after it. When false, married input
        /// is taxed on the full joint income.
        /// </summary>
        private readonly bool checkVerheiratet;

        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Common_Base_Calc.Types.Enums.Abgeltungssteuertarif abgeltungssteuertarif1, bool mitRiester1, bool checkVerheiratet1)
        {
            this.input = inputSteuer;
            this.output = outputSteuer;
            this.abgeltungssteuertarif = abgeltungssteuertarif1;
            this.mitRiester = mitRiester1;
            this.checkVerheiratet = checkVerheiratet1;
            this.kernparameter = KernparameterST.getKernparameter(2020);
        }

        public void calculate()
        {
            // validateInput returns true as shown, so the body runs on every call.
            if (validateInput())
            {
                // if zveKnown 
                decimal zve;
                // When the taxable income is supplied, the whole income chain is skipped. On that
                // path output receives no Einkuenfte sums, Altersentlastung or Sonderausgaben.
                if (!input.isZVEBekannt())
                {
                    InternalOutput einkuenfte = ermittleEinkuenfte();
                    decimal summeEinkuenfteVI = einkuenfte.getSummeEinkuenfteVI();
                    decimal summeEinkuenftePA = einkuenfte.getSummeEinkuenftePA();

                    // The order is fixed because each step subtracts from the previous result.
                    // ermittleEinkommen also triggers getSonderausgaben, which writes to output.
                    decimal einkuenfteGesamt = ermittleEinkuenfteGesamt(summeEinkuenfteVI, summeEinkuenftePA);
                    decimal einkommen = ermittleEinkommen(einkuenfteGesamt);
                    zve = ermittleZVE(einkommen);
                }
                else
                {
                    // zveWert ermmitteln
                    zve = input.getZVEBekanntWert();
                }
                output.setZVEinkommen(zve);

                // The supplied-ZVE path feeds the same tariff, so married halving applies there
                // too.
                decimal tarifEst = ermittleTariflicheEST(zve);

                // Adds Kindergeld, and depending on the flags Abgeltungsteuer and Riesterzulage,
                // on top of the floored tariff amount.
                decimal jahressteuer = ermittleJahressteuer(tarifEst);
                output.setJahressteuer(jahressteuer);
            }
        }

        /// <summary>
        /// Sums six income kinds per person. The PA values stay zero unless input.isVerheiratet(),
        /// so getPersonPA is not read for single input. Capital income enters only after
        /// getKapitalEinkuenfte, which may return 0 or subtract the allowance.
        /// </summary>
        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();
            // VIPA VI
            decimal vi_einkuenfteSelbstaendig = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal vi_einkuenfteNichtSelbstaendig = input.getPersonVI().getEinkuenfteNichtSelbstaendig();
            decimal vi_kapital = getKapitalEinkuenfte(Common_Base_Calc.Types.Enums.VIPA.VI);
            decimal vi_vermietung = input.getPersonVI().getEinkuenfteVermietung();
            decimal vi_sonstige = input.getPersonVI().getEinkuenfteSonstige();
            decimal vi_ausserordenlich = input.getPersonVI().getAusserordentlicheEinkuenfte();
            decimal summeEinkuenfteVI = vi_einkuenfteSelbstaendig + vi_einkuenfteNichtSelbstaendig + vi_kapital + vi_vermietung + vi_sonstige + vi_ausserordenlich;

            // VIPA PA
            decimal pa_einkuenfteSelbstaendig = 0;
            decimal pa_einkuenfteNichtSelbstaendig = 0;
            decimal pa_kapital = 0;
            decimal pa_vermietung = 0;
            decimal pa_sonstige = 0;
            decimal pa_ausserordenlich = 0;
            decimal summeEinkuenftePA = 0;
            if (input.isVerheiratet())
            {
                // VIPA PA
                pa_einkuenfteSelbstaendig = input.getPersonPA().getEinkuenfteSelbstaendig();
                pa_einkuenfteNichtSelbstaendig = input.getPersonPA().getEinkuenfteNichtSelbstaendig();
                pa_kapital = getKapitalEinkuenfte(Common_Base_Calc.Types.Enums.VIPA.PA);
                pa_vermietung = input.getPersonPA().getEinkuenfteVermietung();
                pa_sonstige = input.getPersonPA().getEinkuenfteSonstige();
                pa_ausserordenlich = input.getPersonPA().getAusserordentlicheEinkuenfte();
                summeEinkuenftePA = pa_einkuenfteSelbstaendig + pa_einkuenfteNichtSelbstaendig + pa_kapital + pa_vermietung + pa_sonstige + pa_ausserordenlich;
            }
            // out
            internalOutput.setSummeEinkuenfteVI(summeEinkuenfteVI);
            internalOutput.setSummeEinkuenftePA(summeEinkuenftePA);

            // The capital parts are kept in InternalOutput, but calculate reads only the two sums.
            internalOutput.setKapitalVI(vi_kapital);
            internalOutput.setKapitalPA(pa_kapital);

            output.setSummeEinkuenfteVI(summeEinkuenfteVI);
            output.setSummeEinkuenftePA(summeEinkuenftePA);
            return internalOutput;
        }

        /// <summary>
        /// Returns 0 in the ABGELTUNGSTEUERTARIF mode, so capital income drops out of the
        /// progressive sum. Otherwise it hands both persons' raw capital income to the overload.
        /// For single input it passes PA's amount as 0 and forces VI, whatever vipa was.
        /// </summary>
        private decimal getKapitalEinkuenfte(Common_Base_Calc.Types.Enums.VIPA vipa)
        {
            if (abgeltungssteuertarif == Common_Base_Calc.Types.Enums.Abgeltungssteuertarif.ABGELTUNGSTEUERTARIF) // bei Abgeltungssteuertarif prozentuale Steuern
            {
                return 0;
            }
            decimal einkuenfteKapital;
            if (input.isVerheiratet())
            {
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                einkuenfteKapital = getKapitalEinkuenfte(input.isVerheiratet(), Common_Base_Calc.Types.Enums.VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0m);
            }
            return einkuenfteKapital;
        }

        /// <summary>
        /// Subtracts the saver allowance S = kernparameter.getSparerfreibetrag() and floors the
        /// result at 0. For married input each person starts with S; a person whose income is below
        /// S keeps only that income as allowance, and the other gets 2S minus it. Example with S =
        /// 1000, VI 2500 and PA 400: PA allowance is 400 and VI allowance 1600, so VI yields 900
        /// and PA 0.
        /// </summary>
        private decimal getKapitalEinkuenfte(bool isVerheiratet, Common_Base_Calc.Types.Enums.VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal einkuenfteKapital;
            if (isVerheiratet)
            {
                decimal paSparerfreibetrag = kernparameter.getSparerfreibetrag();
                decimal viSparerfreibetrag = kernparameter.getSparerfreibetrag();
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    paSparerfreibetrag = einkuenfteKapitalPA;
                    viSparerfreibetrag = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - paSparerfreibetrag;
                }
                // This test runs after the PA test, so it wins when both incomes are below S. For
                // example, VI 300 and PA 500 give a VI allowance of 300 and a PA allowance of
                // 1700, and both results are 0.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    viSparerfreibetrag = einkuenfteKapitalVI;
                    paSparerfreibetrag = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - viSparerfreibetrag;
                }
                if (vipa == Common_Base_Calc.Types.Enums.VIPA.VI)
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalVI - viSparerfreibetrag, 0);
                }
                else
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalPA - paSparerfreibetrag, 0);
                }
            }
            else
            {
                einkuenfteKapital = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }
            return einkuenfteKapital;
        }

        /// <summary>
        /// Subtracts each person's Altersentlastung and the single-parent relief from the joint
        /// income. Nothing clamps the result, so a negative value is passed on to
        /// ermittleEinkommen. Despite its name, altersentlastungVI ends up holding the sum for both
        /// persons, and output receives that sum.
        /// </summary>
        private decimal ermittleEinkuenfteGesamt(decimal summeEinkuenfteVI, decimal summeEinkuenftePA)
        {
            // Altersentlastungsbetrag
            decimal altersentlastungVI = getAltersentlastung(Common_Base_Calc.Types.Enums.VIPA.VI);
            if (input.isVerheiratet())
            {
                altersentlastungVI += getAltersentlastung(Common_Base_Calc.Types.Enums.VIPA.PA);
            }
            output.setAltersentlastung(altersentlastungVI);
            // Alleinerziehende
            decimal alleinerziehend = getAlleinerziehend();
            // Summe
            return ((summeEinkuenfteVI + summeEinkuenftePA) - altersentlastungVI - alleinerziehend);
        }

        /// <summary>
        /// Non-zero only for unmarried input with at least one entry in
        /// getKindergeldberechigteKinder. It is the base amount plus one Kinderzuschlag for each
        /// further child; three children give base + 2 × Kinderzuschlag.
        /// </summary>
        private decimal getAlleinerziehend()
        {
            decimal entlastungsbetrag = 0;
            if (!input.isVerheiratet() && input.getKindergeldberechigteKinder().size() > 0)
            {
                entlastungsbetrag = kernparameter.getEntlastungsbetragAlleinerziehende();
                decimal kinderzuschlag = 0;
                if (input.getKindergeldberechigteKinder().size() > 1)
                {
                    kinderzuschlag = (input.getKindergeldberechigteKinder().size() - 1) * kernparameter.getEntlastungsbetragAlleinerziehendeKinderzuschlag();
                }
                entlastungsbetrag += kinderzuschlag;
            }
            return entlastungsbetrag;
        }

        private decimal getAltersentlastung(Common_Base_Calc.Types.Enums.VIPA vipa)
        {
            decimal altBetrag = 0;
            decimal satzAltersentlastungsbetrag = kernparameter.getAltersentlastungsbetragSatz(input.getPerson(vipa).getAltersentlastungsJahr());
            decimal hoechstbetragAltersentlastung = kernparameter.getAltersentlastungsbetragHoechst(input.getPerson(vipa).getAltersentlastungsJahr());
            // Applies only above 64, so from 65 on. For younger persons rate and cap are still
            // looked up but the result stays 0.
            if (input.getPerson(vipa).getAlter() > 64)
            {
                // The income without capital is multiplied by the rate and capped. For example,
                // rate 0.2, cap 1000 and income 4200 give min(840, 1000) = 840.
                altBetrag = Math.Min(input.getPerson(vipa).getEinkunefteAltersentlastungOhneKapital() * satzAltersentlastungsbetrag, hoechstbetragAltersentlastung);
            }
            // Rounded up to a whole number per person before the two amounts are added.
            return Math.Ceiling(altBetrag);
        }

        /// <summary>
        /// Subtracts Vorsorgeaufwendungen and the result of getSonderausgaben without any floor;
        /// clamping happens only in ermittleZVE.
        /// </summary>
        private decimal ermittleEinkommen(decimal gesamtbeitragEinkuenfte)
        {
            return gesamtbeitragEinkuenfte - input.getVorsorgeaufwendungen() - getSonderausgaben();
        }

        /// <summary>
        /// Takes the larger of the rounded-up Kirchensteuer and the flat amount, which doubles for
        /// married input. When mitRiester is set it then adds a Riester amount per person. The
        /// total is written to output and returned.
        /// </summary>
        private decimal getSonderausgaben()
        {
            // Sonderausgabenpauschale
            decimal sonderausgabenpauschale = kernparameter.getSonderausgabenpauschale(); // Einzelveranlagung
            if (input.isVerheiratet())
            {
                sonderausgabenpauschale *= 2; // Zusammenveranlagung
            }

            decimal sonderausgabenKST = Math.Max(Math.Ceiling(input.getKirchensteuer()), sonderausgabenpauschale);

            // Riester
            if (mitRiester)
            {
                // Per person this adds the Riesterzulage plus the contribution capped at 2100
                // minus the Zulage, rounded up. With Zulage 175 and contribution 3000 this adds
                // 175 + 1925 = 2100; with contribution 1000 it adds 1175.
                decimal maxRiesterbetragVI = 2100 - input.getPersonVI().getRiesterzulage();
                sonderausgabenKST = sonderausgabenKST + Math.Ceiling(input.getPersonVI().getRiesterzulage() + Math.Min(input.getPersonVI().getRiesterbeitrag(), maxRiesterbetragVI));
                if (input.isVerheiratet())
                {
                    decimal maxRiesterbetragPA = 2100 - input.getPersonPA().getRiesterzulage();
                    sonderausgabenKST = sonderausgabenKST + Math.Ceiling(input.getPersonPA().getRiesterzulage() + Math.Min(input.getPersonPA().getRiesterbeitrag(), maxRiesterbetragPA));
                }
            }
            output.setSonderausgaben(sonderausgabenKST);
            return sonderausgabenKST;
        }

        /// <summary>
        /// Subtracts getKinderfreibetrag and clamps at 0, so a negative Einkommen gives ZVE 0 and a
        /// zero tariff.
        /// </summary>
        private decimal ermittleZVE(decimal einkommen)
        {
            return Math.Max(einkommen - input.getKinderfreibetrag(), 0);
        }

        /// <summary>
        /// Evaluates a four-zone tariff on the floored income and reports the marginal rate, which
        /// in each zone is the derivative of that zone's formula with respect to income. Married
        /// input with checkVerheiratet is taxed on half the income, and the floored tax is doubled.
        /// Example, married with getErhoehungGrundfreibetrag 0 and ZVE 60000: the half, 30000,
        /// falls in the second zone, y = 1.5468, the tariff is about 5187.75, floored to 5187 and
        /// doubled to 10374.
        /// </summary>
        private decimal ermittleTariflicheEST(decimal zuvEinkommen)
        {
            /// <summary>
            /// ZVE auf volle Euro abrunden
            /// </summary>
            decimal grundfreibetrag = kernparameter.getGrundfreibetrag();
            decimal zuvEinkommenTmp = zuvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                zuvEinkommenTmp /= 2m;
            }
            // getErhoehungGrundfreibetrag is subtracted after halving, so for married input it
            // reduces each half. The floor makes the value an integer, so the gaps between 14532
            // and 14533 and between 57051 and 57052 in the zone tests are never hit.
            zuvEinkommenTmp = Math.Floor(zuvEinkommenTmp - input.getErhoehungGrundfreibetrag());

            decimal fiscTarif;
            decimal tempCalc;
            decimal grenzSteuersatz;
            // x and y are computed for every zone, but only the first and second zones use them.
            decimal x = ((zuvEinkommenTmp) - grundfreibetrag) / 10000m;
            decimal y = (zuvEinkommenTmp - 14532m) / 10000.0m;

            if (zuvEinkommenTmp <= grundfreibetrag)
            {
                fiscTarif = 0;
                grenzSteuersatz = 0;
            }
            else if (zuvEinkommenTmp > grundfreibetrag && zuvEinkommenTmp <= 14532m)
            {
                fiscTarif = (972.87m * x + 1400m) * x;
                decimal x2 = (9.7287e-6m);
                decimal dX = zuvEinkommenTmp - grundfreibetrag;
                // The marginal rate starts at 0.14 just above getGrundfreibetrag and rises by 2 ×
                // 9.7287e-6 per unit of income. 9.7287e-6 is 972.87 divided by 10000 squared.
                grenzSteuersatz = 2.0m * x2 * dX + 14.0e-2m;
            }
            else if (zuvEinkommenTmp >= 14533m && zuvEinkommenTmp <= 57051m)
            {
                // (((212.02 * y) + 2397) * y) + 972,79
                fiscTarif = ((212.02m * y + 2397m) * y) + 972.79m;
                decimal x3 = 2.1202e-6m;
                decimal dY = zuvEinkommenTmp - 14532;
                // For half-income 30000, dY = 15468 and the rate is 2 × 2.1202e-6 × 15468 + 0.2397
                // ≈ 0.3053.
                grenzSteuersatz = 2.0m * x3 * dY + (2397.0e-4m);
            }
            else if (zuvEinkommenTmp >= 57052m && zuvEinkommenTmp <= 270500)
            {
                // Up to 270500 the tariff is linear with a flat rate of 0.42; above that the else
                // branch uses 0.45.
                fiscTarif = (42.0e-2m * zuvEinkommenTmp) - 8963.74m;
                grenzSteuersatz = 42.0e-2m;
            }
            else
            {
                fiscTarif = (45.0e-2m * zuvEinkommenTmp) - 17078.74m;
                grenzSteuersatz = 45.0e-2m;
            }

            if (input.isVerheiratet() && checkVerheiratet)
            {
                // The half-income tax is floored before doubling, so the joint result is always an
                // even whole number.
                tempCalc = Math.Floor(fiscTarif) * 2.0m;
            }
            else
            {
                tempCalc = Math.Floor(fiscTarif);
            }
            // Only the rounded marginal rate goes to output; the tariff amount is returned to
            // calculate.
            output.setGrenzsteuersatzEinkommensteuer(EvraRia.Util.MathUtilsJN.roundOffPercent(grenzSteuersatz));
            return tempCalc;
        }

        /// <summary>
        /// Adds getAbgeltungsteuer only in the ABGELTUNGSTEUERTARIF mode, the counterpart to
        /// getKapitalEinkuenfte returning 0 there. With mitRiester, the floored Riesterzulage of
        /// each person is added after it was counted in getSonderausgaben.
        /// </summary>
        private decimal ermittleJahressteuer(decimal tariflicheSteuer)
        {
            decimal jahressteuer = tariflicheSteuer + input.getKindergeld();
            if (abgeltungssteuertarif == Common_Base_Calc.Types.Enums.Abgeltungssteuertarif.ABGELTUNGSTEUERTARIF)
            {
                jahressteuer += input.getAbgeltungsteuer();
            }
            if (mitRiester)
            {
                jahressteuer += Math.Floor(input.getPersonVI().getRiesterzulage());
                if (input.isVerheiratet())
                {
                    jahressteuer += Math.Floor(input.getPersonPA().getRiesterzulage());
                }
            }
            return jahressteuer;
        }

        /// <summary>
        /// calculate's gate; the shown body accepts every input.
        /// </summary>
        private bool validateInput()
        {
            return true;
        }

    }
}
