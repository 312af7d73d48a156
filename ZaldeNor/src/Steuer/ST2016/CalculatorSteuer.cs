/*
 * Computes the yearly income tax for 2016 for one person or a married couple and writes
 * intermediate and final values to the output object. Unless a known taxable income is supplied,
 * calculate chains the steps. ermittleEinkuenfte sums each spouse's income types,
 * ermittleEinkuenfteGesamt subtracts age relief and single-parent relief, ermittleEinkommen
 * subtracts provision expenses and special expenses, and ermittleZVE subtracts the child
 * allowance. ermittleTariflicheEST then applies the 2016 tariff, with optional splitting, and
 * ermittleJahressteuer adds further amounts. Constructor flags choose whether capital income is
 * taxed at the flat rate instead of the tariff, whether Riester amounts count, and whether
 * splitting applies.
 */
using System;

using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Steuer.Output;

using Common_Base_Calc.Types.Enums;

using EvraRia.Util;

namespace ZaldeNor.Steuer.ST2016
{
    public class CalculatorSteuer
    {
        private readonly IInputSteuer input;
        private readonly IOutputSteuer output;
        /// <summary>
        /// When set to ABGELTUNGSSTEUER, capital income is left out of the income sums, and
        /// input.getAbgeltungsteuer is added to the yearly tax instead.
        /// </summary>
        private readonly Abgeltungssteuertarif abgeltungssteuertarif;
        /// <summary>
        /// Read in two places: it enables the Riester deduction in getSonderausgaben and adds the
        /// Riester bonus in ermittleJahressteuer.
        /// </summary>
        private readonly bool mitRiester;
        private readonly IKernparameterST kernparameter;
        /// <summary>
        /// Splitting in ermittleTariflicheEST applies only when this flag and isVerheiratet are
        /// both true.
        /// </summary>
        private readonly bool checkVerheiratet;

        public CalculatorSteuer(IInputSteuer inputSteuer, IOutputSteuer outputSteuer, Abgeltungssteuertarif abgeltungssteuertarif1, bool mitRiester1, bool checkVerheiratet1)
        {
            input = inputSteuer;
            output = outputSteuer;
            abgeltungssteuertarif = abgeltungssteuertarif1;
            mitRiester = mitRiester1;
            checkVerheiratet = checkVerheiratet1;
            kernparameter = KernparameterST.getKernparameter(2016);
        }

        public void calculate()
        {
            if (validateInput())
            {
                decimal zuvEinkommen;
                // A known taxable income skips the whole deduction chain, so in that case no
                // income sums, age relief or special expenses are written to the output.
                if (!input.isZVEBekannt())
                {
                    InternalOutput internalOutput = ermittleEinkuenfte();
                    decimal einkommen = ermittleEinkuenfteGesamt(internalOutput.getSummeEinkuenfteVI(), internalOutput.getSummeEinkuenftePA());
                    decimal aktieneinkommen = ermittleEinkommen(einkommen);
                    zuvEinkommen = ermittleZVE(aktieneinkommen);
                }
                else
                {
                    zuvEinkommen = input.getZVEBekanntWert();
                }

                output.setZVEinkommen(zuvEinkommen);

                decimal tariflicheEst = ermittleTariflicheEST(zuvEinkommen);
                decimal jahressteuer = ermittleJahressteuer(tariflicheEst);
                output.setJahressteuer(jahressteuer);
            }
        }

        private InternalOutput ermittleEinkuenfte()
        {
            InternalOutput internalOutput = new InternalOutput();
            decimal selbstaendigEinkuenfteVI = input.getPersonVI().getEinkuenfteSelbstaendig();
            decimal nichtselbstaendigEinkuenfteVI = input.getPersonVI().getEinkuenfteNichtSelbstaendig();
            decimal kapitalEinkuenfteVI = getKapitalEinkuenfte(VIPA.VI);
            decimal vermietungEinkuenfteVI = input.getPersonVI().getEinkuenfteVermietung();
            decimal sonstigeEinkuenfteVI = input.getPersonVI().getEinkuenfteSonstige();
            decimal aussergewoehnlicheEinkuenfteVI = input.getPersonVI().getAusserordentlicheEinkuenfte();

            decimal summeVI = selbstaendigEinkuenfteVI + nichtselbstaendigEinkuenfteVI + kapitalEinkuenfteVI +
                    vermietungEinkuenfteVI + sonstigeEinkuenfteVI + aussergewoehnlicheEinkuenfteVI;

            decimal summePA = 0;
            decimal kapitalEinkuenftePA = 0;
            // The PA figures are read into the VI-named locals after summeVI is fixed, so summeVI
            // is not affected; summePA stays zero for a single person.
            if (input.isVerheiratet())
            {
                selbstaendigEinkuenfteVI = input.getPersonPA().getEinkuenfteSelbstaendig();
                nichtselbstaendigEinkuenfteVI = input.getPersonPA().getEinkuenfteNichtSelbstaendig();
                kapitalEinkuenftePA = getKapitalEinkuenfte(VIPA.PA);
                vermietungEinkuenfteVI = input.getPersonPA().getEinkuenfteVermietung();
                sonstigeEinkuenfteVI = input.getPersonPA().getEinkuenfteSonstige();
                aussergewoehnlicheEinkuenfteVI = input.getPersonPA().getAusserordentlicheEinkuenfte();

                summePA = selbstaendigEinkuenfteVI + nichtselbstaendigEinkuenfteVI + kapitalEinkuenftePA +
                        vermietungEinkuenfteVI + sonstigeEinkuenfteVI + aussergewoehnlicheEinkuenfteVI;
            }

            internalOutput.setSummeEinkuenfteVI(summeVI);
            internalOutput.setSummeEinkuenftePA(summePA);
            internalOutput.setKapitalVI(kapitalEinkuenfteVI);
            internalOutput.setKapitalPA(kapitalEinkuenftePA);

            output.setSummeEinkuenfteVI(summeVI);
            output.setSummeEinkuenftePA(summePA);

            return internalOutput;

        }

        private decimal getKapitalEinkuenfte(VIPA vipa)
        {
            // Under the flat-rate choice capital income is taxed separately, so it contributes
            // zero here.
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUER)
            {
                return 0;
            }

            decimal summeKapital;
            if (input.isVerheiratet())
            {
                summeKapital = getKapitalEinkuenfte(input.isVerheiratet(), vipa, input.getPersonVI().getEinkuenfteKapital(), input.getPersonPA().getEinkuenfteKapital());
            }
            else
            {
                // Attention: In case of not married only VI is relevant
                summeKapital = getKapitalEinkuenfte(input.isVerheiratet(), VIPA.VI, input.getPersonVI().getEinkuenfteKapital(), 0);
            }
            return summeKapital;
        }

        private decimal getKapitalEinkuenfte(bool isVerheiratet, VIPA vipa, decimal einkuenfteKapitalVI, decimal einkuenfteKapitalPA)
        {
            decimal einkuenfteKapital;
            if (isVerheiratet)
            {
                // both spouses
                decimal sparerfreibetragVI = kernparameter.getSparerfreibetrag();
                decimal sparerfreibetragPA = kernparameter.getSparerfreibetrag();
                // Unused PA allowance moves to VI. With an allowance of 1000, PA capital income
                // 400 and VI 3000, PA uses 400 and VI gets 1600, which leaves 1400 taxable for VI.
                if (einkuenfteKapitalPA < kernparameter.getSparerfreibetrag())
                {
                    // transfer to VI
                    sparerfreibetragPA = einkuenfteKapitalPA;
                    sparerfreibetragVI = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparerfreibetragPA;
                }
                // This check runs after the PA case and overrides it. When both incomes are below
                // the allowance, VI's own income becomes its allowance and PA receives the
                // remainder of twice the allowance.
                if (einkuenfteKapitalVI < kernparameter.getSparerfreibetrag())
                {
                    // transfer to PA
                    sparerfreibetragVI = einkuenfteKapitalVI;
                    sparerfreibetragPA = kernparameter.getSparerfreibetrag() + kernparameter.getSparerfreibetrag() - sparerfreibetragVI;
                }
                if (vipa == VIPA.VI)
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalVI - sparerfreibetragVI, 0);
                }
                else
                {
                    einkuenfteKapital = Math.Max(einkuenfteKapitalPA - sparerfreibetragPA, 0);
                }
            }
            else
            {
                // just one
                einkuenfteKapital = Math.Max(einkuenfteKapitalVI - kernparameter.getSparerfreibetrag(), 0);
            }

            return einkuenfteKapital;
        }

        private decimal ermittleEinkuenfteGesamt(decimal summeEinkuenfteVI, decimal summeEinkuenftePA)
        {
            decimal altersentlastungVI = getAltersentlastung(VIPA.VI);
            if (input.isVerheiratet())
            {
                // The couple's age relief is summed under the VI-named variable and written to the
                // output as one figure.
                altersentlastungVI += getAltersentlastung(VIPA.PA);
            }
            output.setAltersentlastung(altersentlastungVI);

            decimal alleinerziehendeEntlastung = getAlleinerziehend();

            // Not clamped; the chain first limits the result to zero in ermittleZVE.
            decimal gesamtbetrag = summeEinkuenfteVI + summeEinkuenftePA - altersentlastungVI - alleinerziehendeEntlastung;

            return gesamtbetrag;
        }

        private decimal getAlleinerziehend()
        {
            decimal summeEntlastung = 0;

            // Applies only to a single person with at least one child entitled to child benefit.
            // For example, three children give the base amount plus two times the per-child
            // supplement.
            if (!input.isVerheiratet() && input.getKindergeldberechigteKinder().size() > 0)
            {
                // single and with kids
                summeEntlastung = kernparameter.getEntlastungsbetragAlleinerziehende();

                decimal kinderzuschlag = 0;
                if (input.getKindergeldberechigteKinder().size() > 1)
                {
                    // multiple kids
                    kinderzuschlag = (input.getKindergeldberechigteKinder().size() - 1) * kernparameter.getEntlastungsbetragAlleinerziehendeKinderzuschlag();
                }
                summeEntlastung += kinderzuschlag;
            }
            return summeEntlastung;
        }

        /*
        *  Berechnung gemaess § 24a EStG in Abhaengigkeit des Alters im Kalenderjahr
        *  in dem die Regelaltersgrenze zuerst erreicht wird (ploetzliches Erreichen der Alterszielgroesse)
        *  Simultane Berechung einer Geburtstagsregelung nicht erforderlich
        */
        private decimal getAltersentlastung(VIPA vipa)
        {
            decimal altersentlastung = 0;
            // Rate and cap depend on the person's relief year, not on the calculation year.
            decimal altersentlastungSatz = kernparameter.getAltersentlastungsbetragSatz(input.getPerson(vipa).getAltersentlastungsJahr());
            decimal altersentlastungHoechst = kernparameter.getAltersentlastungsbetragHoechst(input.getPerson(vipa).getAltersentlastungsJahr());

            // Relief applies from age 65. With a rate of 0.2 and a cap of 900, income without
            // capital of 20000 gives min(4000, 900) = 900, and Math.Ceiling then rounds any
            // fraction up.
            if (input.getPerson(vipa).getAlter() > 64)
            {
                // simplified to only-year dependency
                altersentlastung = Math.Min(input.getPerson(vipa).getEinkunefteAltersentlastungOhneKapital() * altersentlastungSatz, altersentlastungHoechst);
            }

            return Math.Ceiling(altersentlastung);
        }
        private decimal ermittleEinkommen(decimal gesamtbeitragEinkuenfte)
        {
            // Provision expenses come straight from input, while special expenses are computed by
            // getSonderausgaben, which also writes them to the output.
            decimal einkommen = gesamtbeitragEinkuenfte - input.getVorsorgeaufwendungen() - getSonderausgaben();

            return einkommen;
        }

        private decimal getSonderausgaben()
        {
            decimal summeSonderausgabenPauschale = kernparameter.getSonderausgabenpauschale();

            if (input.isVerheiratet())
            {
                // Married couples get twice the flat amount; the larger of the rounded-up church
                // tax and this flat amount is taken.
                summeSonderausgabenPauschale *= 2;
            }
            decimal summeSonderausgaben = Math.Max(Math.Ceiling(input.getKirchensteuer()), summeSonderausgabenPauschale);

            if (mitRiester)
            {
                // dif caps the contribution so that bonus plus contribution does not exceed 2100
                // when the bonus is below that. Bonus 175 and contribution 2500 give 175 + 1925 =
                // 2100; contribution 1000 gives 1175.
                decimal dif = 2100 - input.getPersonVI().getRiesterzulage();
                summeSonderausgaben += Math.Ceiling(input.getPersonVI().getRiesterzulage() + Math.Min(input.getPersonVI().getRiesterbeitrag(), dif));

                if (input.isVerheiratet())
                {
                    dif = 2100 - input.getPersonPA().getRiesterzulage();
                    summeSonderausgaben += Math.Ceiling(input.getPersonPA().getRiesterzulage() + Math.Min(input.getPersonPA().getRiesterbeitrag(), dif));
                }
            }
            output.setSonderausgaben(summeSonderausgaben);

            return summeSonderausgaben;
        }

        private decimal ermittleZVE(decimal einkommen)
        {
            // Subtracts the child allowance and clamps at zero, so the taxable income passed to
            // the tariff is never negative.
            decimal zuvEinkommen = Math.Max(einkommen - input.getKinderfreibetrag(), 0);

            return zuvEinkommen;
        }

        private decimal ermittleTariflicheEST(decimal zuvEinkommen)
        {
            decimal x = zuvEinkommen;
            if (input.isVerheiratet() && checkVerheiratet)
            {
                // Splitting: the tariff is applied to half the couple's income, and the result is
                // doubled below.
                x = x / 2;
            }
            // Flooring makes x a whole number, so the gaps between range bounds, such as 13669 and
            // 13670, are never hit.
            x = Math.Floor(x - input.getErhoehungGrundfreibetrag());
            decimal y, tarifEsteinzeln, GrenzSteuersatzeinzeln;
            // Both offsets are computed for every x, but each is used only in its own zone.
            decimal zx = ((x - 8652) / 10000);
            decimal zy = ((x - 13669) / 10000);

            if (x < 8652)

            {
                y = 0;
                GrenzSteuersatzeinzeln = 0;
            }
            else if ((x >= 8652) && (x <= 13669))
            {
                y = (((993.62M) * zx + 1400) * zx);
                decimal stz1 = (993.62M / 100000000);
                decimal stx1 = (x - 8652);
                // The marginal rate is the derivative of y with respect to x. The quadratic
                // coefficient is scaled by 10000 squared, hence the division by 100000000.
                GrenzSteuersatzeinzeln = (((2) * stz1) * stx1) + (0.14M);
            }
            else if ((x >= 13670) && (x <= 53665))
            {
                // For x = 20000: zy = 0.6331, y = (225.40 * 0.6331 + 2397) * 0.6331 + 952.48,
                // about 2560.36, floored to 2560, with a marginal rate of about 0.2682.
                y = (((225.40M) * zy + 2397) * zy + 952.48M);
                decimal stz2 = (225.40M / 100000000);
                decimal stx2 = (x - 13669);
                GrenzSteuersatzeinzeln = (((2) * stz2) * stx2) + (0.2397M);
            }
            else if ((x >= 53666) && (x <= 254446))
            {
                y = (0.42M) * x - (8394.14M);
                GrenzSteuersatzeinzeln = (0.42M);
            }
            else
            {
                y = (0.45M) * x - (16027.52M);
                GrenzSteuersatzeinzeln = (0.45M);
            }

            if (input.isVerheiratet() && checkVerheiratet)
            {
                // The tax is floored before doubling. A couple with taxable income 40000 and no
                // increase of the basic allowance gets x = 20000 and tax 2560 * 2 = 5120.
                tarifEsteinzeln = Math.Floor(y) * 2;
            }
            else
            {
                tarifEsteinzeln = Math.Floor(y);
            }
            // Only the marginal rate is written here; the tariff tax itself is returned.
            output.setGrenzsteuersatzEinkommensteuer(MathUtilsJN.roundOffPercent(GrenzSteuersatzeinzeln));

            return tarifEsteinzeln;
        }

        private decimal ermittleJahressteuer(decimal tariflicheSteuer)
        {
            // Child benefit from input is added to the tariff tax.
            decimal jahressteuer = tariflicheSteuer + input.getKindergeld();
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUER)
            {
                jahressteuer += input.getAbgeltungsteuer();
            }
            if (mitRiester)
            {
                // The floored bonus is added, matching its inclusion in the special expense
                // deduction computed in getSonderausgaben.
                jahressteuer += Math.Floor(input.getPersonVI().getRiesterzulage());

                if (input.isVerheiratet())
                {
                    jahressteuer += Math.Floor(input.getPersonPA().getRiesterzulage());
                }
            }

            return jahressteuer;
        }

        private bool validateInput()
        {
            // Always returns true, so calculate never skips.
            return true;
        }
    }
}
