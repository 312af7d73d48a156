/*
 * Computes Sozialversicherung contribution figures for one input by picking a year-specific family
 * of calculators, letting them fill output objects this class owns, and then offering sums over
 * those outputs. The constructor creates every output object and, unless told to skip the
 * calculation, dispatches on input.getYear() to one private calculate method. Each calculate
 * method runs either the GKV and PV calculators or the PKV calculator, depending on the KV status.
 * It then writes the resulting contributions and subsidy into the input's BasisKV part before
 * running SVAllgemein, AV, RV, BasisKV and Umlage. The total and subsidy getters afterwards only
 * read the outputs, plus the PKV amounts on the input.
 */
using System;

using ZaldeNor.Sozialversicherung.Output;

using Common_Base.Application;

using Common_Base_Calc.Types.Enums;

using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung
{
    /// <summary>
    /// Holds one input and the outputs derived from it; all fields are readonly, so results are
    /// fixed once the constructor returns and each getter hands out the same output object every
    /// time.
    /// </summary>
    public class SozialversicherungService
    {
        /// <summary>
        /// Shared with the caller and written to during calculation: the BasisKV part of this input
        /// receives KV and PV contributions, so the caller sees those values after construction.
        /// </summary>
        private readonly IInputSozialversicherung input;
        private readonly OutputSVAllgemein outputSVAllgemein;
        /// <summary>
        /// AV and RV share the OutputSV type but are separate instances, so each calculator writes
        /// to its own object.
        /// </summary>
        private readonly OutputSV outputAV;
        private readonly OutputBasisKV outputBasisKV;
        /// <summary>
        /// Only filled when the KV status is KV; in the PKV branch it stays as freshly constructed,
        /// yet getSVGesamtAG and getSVGesamt still add its values.
        /// </summary>
        private readonly OutputGKVPV outputGKV;
        private readonly OutputKrankengeld outputKrankengeld;
        /// <summary>
        /// Only filled in the non-KV branch; its subsidy fields feed both the BasisKV input and the
        /// Zuschuss getters.
        /// </summary>
        private readonly OutputPKV outputPKV;
        /// <summary>
        /// Second OutputGKVPV instance, kept apart from outputGKV so the PV results don't overwrite
        /// the GKV ones.
        /// </summary>
        private readonly OutputGKVPV outputPV;
        private readonly OutputSV outputRV;
        /// <summary>
        /// Written last in every calculation; its U1, U2 and U3 values are counted in the AG total
        /// and the overall total, never in an AN total.
        /// </summary>
        private readonly OutputUmlage outputUmlage;

        /// <summary>
        /// Convenience overload that always calculates, so the outputs are populated as soon as
        /// construction finishes.
        /// </summary>
        public SozialversicherungService(IInputSozialversicherung input)
            : this(input, true)
        {
        }

        /// <summary>
        /// With mitBerechnung false, no calculator runs and the input is left unchanged; the
        /// getters then return output objects holding only whatever their constructors set.
        /// </summary>
        public SozialversicherungService(IInputSozialversicherung input, bool mitBerechnung)
        {
            this.input = input;
            // All outputs are created before any calculation, because the calculators receive
            // these instances and write into them rather than returning new objects.
            outputSVAllgemein = new OutputSVAllgemein();
            outputAV = new OutputSV();
            outputRV = new OutputSV();
            outputGKV = new OutputGKVPV();
            outputPV = new OutputGKVPV();
            outputPKV = new OutputPKV();
            outputBasisKV = new OutputBasisKV();
            outputUmlage = new OutputUmlage();
            outputKrankengeld = new OutputKrankengeld();
            if (mitBerechnung)
            {
                // Years up to 2014 all use the 2014 calculators, so 2012 runs calculate2014. Every
                // year after 2019 falls to the final else, so 2023 runs calculate2020. getYear()
                // is called again for each comparison, so it is expected to return the same value
                // each time.
                if (input.getYear() <= 2014)
                {
                    calculate2014();
                }
                else if (input.getYear() == 2015)
                {
                    calculate2015();
                }
                else if (input.getYear() == 2016)
                {
                    calculate2016();
                }
                else if (input.getYear() == 2017)
                {
                    calculate2017();
                }
                else if (input.getYear() == 2018)
                {
                    calculate2018();
                }
                else if (input.getYear() == 2019)
                {
                    calculate2019();
                }
                else
                {
                    calculate2020();
                }
            }
        }

        /// <summary>
        /// Returns the same input object, including the BasisKV values the calculation wrote into
        /// it.
        /// </summary>
        public IInputSozialversicherung getInput()
        {
            return input;
        }

        public OutputSVAllgemein getOutputSVAllgemein()
        {
            return outputSVAllgemein;
        }

        public OutputBasisKV getOutputBasisKV()
        {
            return outputBasisKV;
        }

        public OutputSV getOutputAV()
        {
            return outputAV;
        }

        public OutputSV getOutputRV()
        {
            return outputRV;
        }

        public OutputGKVPV getOutputGKV()
        {
            return outputGKV;
        }

        public OutputGKVPV getOutputPV()
        {
            return outputPV;
        }

        public OutputPKV getOutputPKV()
        {
            return outputPKV;
        }

        public OutputUmlage getOutputUmlage()
        {
            return outputUmlage;
        }

        public OutputKrankengeld getOutputKrankengeld()
        {
            return outputKrankengeld;
        }

        /// <summary>
        /// AN total across all branches. Example with KV status KV: AV 10 + RV 90 + GKV 70 + PV 15
        /// = 185. For any other status, the PKV contributions are taken straight from the input,
        /// not from outputPKV, and no subsidy is subtracted.
        /// </summary>
        public virtual decimal getSVGesamtAN()
        {
            decimal erg = getOutputAV().getBeitragAN() + getOutputRV().getBeitragAN();
            if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
            {
                erg += getOutputGKV().getBeitragAN() + getOutputPV().getBeitragAN();
            }
            else
            {
                erg += input.getInputPKV().getBeitragKV() + input.getInputPKV().getBeitragPV();
            }

            return erg;
        }

        /// <summary>
        /// Leaves out RV when the Pflichtversorgung is KNAPPSCHAFTLICHE_VERSORGUNG, and adds
        /// nothing for health or care unless the status is KV. Example: AV 10, RV 90,
        /// knappschaftlich, PKV status gives just 10.
        /// </summary>
        public virtual decimal getSVGesamtANOhnePKV()
        {
            decimal erg = getOutputAV().getBeitragAN();
            if (!input.getInputRV().getPflichtversorgung().Equals(Pflichtversorgung.KNAPPSCHAFTLICHE_VERSORGUNG))
            {
                erg += getOutputRV().getBeitragAN();
            }

            if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
            {
                erg += getOutputGKV().getBeitragAN() + getOutputPV().getBeitragAN();
            }

            return erg;
        }

        /// <summary>
        /// Net AN total for PKV: with AV 10, RV 90, PKV KV 400 and PV 50, getSVGesamtAN is 550.
        /// Subtracting AG subsidies of 200 + 25 and RV-Träger subsidies of 0 leaves 325. Any status
        /// other than PKV returns getSVGesamtAN unchanged.
        /// </summary>
        public virtual decimal getSVGesamtANMitPKV()
        {
            if (input.getStatusKrankenversicherung() == Krankenversicherung.PKV)
            {
                return getSVGesamtAN() - getZuschussPrivateKrankenPflegeArbeitgeber() -
                       getZuschussPrivateKrankenPflegeRentenversicherungstraeger();
            }

            return getSVGesamtAN();
        }

        /// <summary>
        /// Adds the GKV and PV AG amounts whatever the KV status, and also the three Umlage values.
        /// The PKV subsidies are not part of this sum.
        /// </summary>
        public decimal getSVGesamtAG()
        {
            return getOutputAV().getBeitragAG() + getOutputRV().getBeitragAG() + getOutputGKV().getBeitragAG() +
                   getOutputPV().getBeitragAG() + getOutputUmlage().getUmlage_U1() + getOutputUmlage().getUmlage_U2() +
                   getOutputUmlage().getUmlage_U3();
        }

        /// <summary>
        /// Uses the Gesamt figure of each OutputSV and OutputGKVPV plus the Umlage values; PKV
        /// contributions and subsidies are never included.
        /// </summary>
        public decimal getSVGesamt()
        {
            return getOutputAV().getBeitragGesamt() + getOutputRV().getBeitragGesamt() +
                   getOutputGKV().getBeitragGesamt() +
                   getOutputPV().getBeitragGesamt() + getOutputUmlage().getUmlage_U1() +
                   getOutputUmlage().getUmlage_U2() + getOutputUmlage().getUmlage_U3();
        }

        /// <summary>
        /// For PKV this nets the input's KV and PV contributions against both subsidy sums, as
        /// getSVGesamtANMitPKV does for its health part. The test here is for PKV, whereas
        /// getSVGesamtAN tests for KV, so any third status would take the GKV branch here and the
        /// PKV branch there.
        /// </summary>
        public virtual decimal getBeitragKrankenPflegeVersicherung()
        {
            if (input.getStatusKrankenversicherung() == Krankenversicherung.PKV)
            {
                return input.getInputPKV().getBeitragKV() + input.getInputPKV().getBeitragPV() -
                       getZuschussPrivateKrankenPflegeArbeitgeber() -
                       getZuschussPrivateKrankenPflegeRentenversicherungstraeger();
            }
            else
            {
                return getOutputGKV().getBeitragAN() + getOutputPV().getBeitragAN();
            }
        }

        /// <summary>
        /// Same branches as getBeitragKrankenPflegeVersicherung but without subtracting any
        /// subsidy, so for PKV it equals the health part of getSVGesamtAN.
        /// </summary>
        public virtual decimal getBeitragKrankenPflegeVersicherungVorAGZuschuss()
        {
            if (input.getStatusKrankenversicherung() == Krankenversicherung.PKV)
            {
                return input.getInputPKV().getBeitragKV() + input.getInputPKV().getBeitragPV();
            }
            else
            {
                return getOutputGKV().getBeitragAN() + getOutputPV().getBeitragAN();
            }
        }

        /// <summary>
        /// Sum of the KV and PV subsidy in outputPKV; this is only meaningful after the PKV
        /// calculator has run, which is why the calculate methods read it only after
        /// pkv.calculate().
        /// </summary>
        public decimal getZuschussPrivateKrankenPflegeArbeitgeber()
        {
            return getOutputPKV().getZuschussKV() + getOutputPKV().getZuschussPV();
        }

        /// <summary>
        /// Sum of the two other subsidy fields of outputPKV, KVLAK and KVRente; these are
        /// subtracted separately from the AG subsidy in the net totals.
        /// </summary>
        public decimal getZuschussPrivateKrankenPflegeRentenversicherungstraeger()
        {
            return getOutputPKV().getZuschussKVLAK() + getOutputPKV().getZuschussKVRente();
        }

        /// <summary>
        /// Runs the SV2014 calculators. The order is required: health and care come first, their
        /// results are copied into the BasisKV input, and only then is the BasisKV calculator built
        /// and run. SVAllgemein, AV and RV are constructed early but calculated later; none of
        /// their results feed another calculator here.
        /// </summary>
        private void calculate2014()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2014.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2014.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2014.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2014.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2014.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2014.CalculatorPKV pkv;
                // Only the calculators of the chosen branch are created; the other outputs keep
                // their constructed state.
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2014.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2014.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    // Must follow gkv.calculate() and pv.calculate(), since it copies the AN
                    // contributions they just wrote. In this branch ZuschussPKV is not set, so any
                    // value the input already holds there reaches the BasisKV calculator.
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    // The PKV calculator reads getInputPKV_MitPartner(), while the BasisKV
                    // contributions below are copied from getInputPKV(); these are two separate
                    // accessors on the input.
                    pkv = new ZaldeNor.Sozialversicherung.SV2014.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    // Reads outputPKV, so it only works after pkv.calculate() has filled the KV
                    // and PV subsidies.
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                // Built only after the BasisKV input has received its contributions, so it sees
                // the values from whichever branch ran.
                var basisKV = new ZaldeNor.Sozialversicherung.SV2014.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                // Umlage is calculated last and takes only its own input, so its results don't
                // depend on the calculators above.
                var umlage = new ZaldeNor.Sozialversicherung.SV2014.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                umlage.calculate();
            }
            catch (Exception e)
            {
                // Logs only the message, at info level. The bare throw rethrows the original
                // exception with its stack, so the constructor fails while outputs written before
                // the failure stay partly filled.
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }

        /// <summary>
        /// Same sequence and data flow as calculate2014, using the SV2015 calculators; it is
        /// reached only for year 2015.
        /// </summary>
        private void calculate2015()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2015.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2015.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2015.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2015.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2015.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2015.CalculatorPKV pkv;
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2015.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2015.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    // As in every year, the PKV calculator gets the MitPartner input, while the
                    // BasisKV copy below uses the plain PKV input.
                    pkv = new ZaldeNor.Sozialversicherung.SV2015.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                // Constructed after both branches have written into the BasisKV input, so the 2015
                // BasisKV calculator sees those values.
                var basisKV = new ZaldeNor.Sozialversicherung.SV2015.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                var umlage = new ZaldeNor.Sozialversicherung.SV2015.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                umlage.calculate();
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }

        /// <summary>
        /// Same steps as calculate2014, using the SV2016 calculators; it is reached only for year
        /// 2016.
        /// </summary>
        private void calculate2016()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2016.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2016.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2016.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2016.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2016.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2016.CalculatorPKV pkv;
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2016.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2016.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    // The copy into BasisKV depends on gkv and pv having run just before; moving
                    // it earlier would pass the fresh output values instead.
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    pkv = new ZaldeNor.Sozialversicherung.SV2016.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                var basisKV = new ZaldeNor.Sozialversicherung.SV2016.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                var umlage = new ZaldeNor.Sozialversicherung.SV2016.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                umlage.calculate();
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }

        /// <summary>
        /// Same steps as calculate2014, using the SV2017 calculators; it is reached only for year
        /// 2017.
        /// </summary>
        private void calculate2017()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2017.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2017.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2017.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2017.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2017.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2017.CalculatorPKV pkv;
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2017.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2017.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    pkv = new ZaldeNor.Sozialversicherung.SV2017.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    // Depends on pkv.calculate() above, since the subsidy is read from outputPKV.
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                var basisKV = new ZaldeNor.Sozialversicherung.SV2017.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                var umlage = new ZaldeNor.Sozialversicherung.SV2017.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                umlage.calculate();
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }

        /// <summary>
        /// Same steps as calculate2014, using the SV2018 calculators; it is reached only for year
        /// 2018.
        /// </summary>
        private void calculate2018()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2018.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2018.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2018.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2018.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2018.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2018.CalculatorPKV pkv;
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2018.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2018.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    pkv = new ZaldeNor.Sozialversicherung.SV2018.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                // Built after the branch so the 2018 BasisKV calculator reads the contributions
                // just written into its input.
                var basisKV = new ZaldeNor.Sozialversicherung.SV2018.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                var umlage = new ZaldeNor.Sozialversicherung.SV2018.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                umlage.calculate();
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }

        /// <summary>
        /// Same steps as calculate2014, using the SV2019 calculators; it is reached only for year
        /// 2019.
        /// </summary>
        private void calculate2019()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2019.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2019.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2019.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2019.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2019.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2019.CalculatorPKV pkv;
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2019.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2019.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    pkv = new ZaldeNor.Sozialversicherung.SV2019.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                var basisKV = new ZaldeNor.Sozialversicherung.SV2019.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                var umlage = new ZaldeNor.Sozialversicherung.SV2019.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                umlage.calculate();
            }
            catch (Exception e)
            {
                // As in the other years, the exception is logged by message and rethrown
                // unchanged, so construction aborts.
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }

        /// <summary>
        /// Same steps as calculate2014, using the SV2020 calculators. The dispatch sends every year
        /// after 2019 here, so later years are computed with these calculators.
        /// </summary>
        private void calculate2020()
        {
            try
            {
                var svAllg = new ZaldeNor.Sozialversicherung.SV2020.CalculatorSVAllgemein(
                    input.getInputSVAllgemein(), outputSVAllgemein);
                var av = new ZaldeNor.Sozialversicherung.SV2020.CalculatorAV(input.getInputAV(), outputAV);
                var rv = new ZaldeNor.Sozialversicherung.SV2020.CalculatorRV(input.getInputRV(), outputRV);
                ZaldeNor.Sozialversicherung.SV2020.CalculatorGKV gkv;
                ZaldeNor.Sozialversicherung.SV2020.CalculatorPV pv;
                ZaldeNor.Sozialversicherung.SV2020.CalculatorPKV pkv;
                if (input.getStatusKrankenversicherung() == Krankenversicherung.KV)
                {
                    gkv = new ZaldeNor.Sozialversicherung.SV2020.CalculatorGKV(input.getInputGKV(), outputGKV);
                    pv = new ZaldeNor.Sozialversicherung.SV2020.CalculatorPV(input.getInputPV(), outputPV);
                    gkv.calculate();
                    pv.calculate();
                    input.getInputBasisKV().setBeitragKV(outputGKV.getBeitragAN());
                    input.getInputBasisKV().setBeitragPV(outputPV.getBeitragAN());
                }
                else
                {
                    pkv = new ZaldeNor.Sozialversicherung.SV2020.CalculatorPKV(input.getInputPKV_MitPartner(),
                        outputPKV);
                    pkv.calculate();
                    input.getInputBasisKV().setBeitragKV(input.getInputPKV().getBeitragKV());
                    input.getInputBasisKV().setBeitragPV(input.getInputPKV().getBeitragPV());
                    // The subsidy from outputPKV is written into the BasisKV input before the
                    // BasisKV calculator is constructed below.
                    input.getInputBasisKV().setZuschussPKV(getZuschussPrivateKrankenPflegeArbeitgeber());
                }

                var basisKV = new ZaldeNor.Sozialversicherung.SV2020.CalculatorBasisKV(input.getInputBasisKV(),
                    outputBasisKV);
                svAllg.calculate();
                av.calculate();
                rv.calculate();
                basisKV.calculate();
                var umlage = new ZaldeNor.Sozialversicherung.SV2020.CalculatorUmlage(input.getInputUmlage(),
                    outputUmlage);
                // Runs last; like every other calculator here, it writes into its output instead
                // of returning a value.
                umlage.calculate();
            }
            catch (Exception e)
            {
                AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                throw;
            }
        }
    }
}
