/*
 * Runs the whole wage tax calculation inside the constructor, so a new instance already holds its
 * results, and getOutputLohnsteuer only hands back that object. The input is read through
 * ILohnsteuerInput. The calculator chosen for the year gets the same OutputLohnsteuer instance
 * this class created and writes its figures into it. Church tax and the combined total are then
 * derived from the values the calculator left there. An exception from any step is logged when an
 * application context exists and then rethrown, so construction itself fails.
 */
using ZaldeNor.Lohnsteuer.Base;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;
using ZaldeNor.Lohnsteuer.Rechner;
using ZaldeNor.Steuer.Input.Kernparameter;
using Common_Base.Application;

namespace Common_Core.Model.Adapter.Lohnsteuer
{
    /// <summary>
    /// Picks the Lohnsteuer calculator for the year of the calculation date, runs it, then adds
    /// church tax and the combined total.
    /// </summary>
    public class LohnsteuerService
    {
        /// <summary>
        /// The input is kept only for calculate. The output object is created once and shared with
        /// whichever calculator is picked.
        /// </summary>
        private readonly ILohnsteuerInput inputLohnsteuer;
        private readonly OutputLohnsteuer outputLohnsteuer;

        public LohnsteuerService(ILohnsteuerInput inputLohnsteuer1)
        {
            inputLohnsteuer = inputLohnsteuer1;
            // The output must exist before calculate runs, because each calculator is constructed
            // with it and writes its results into it.
            outputLohnsteuer = new OutputLohnsteuer();
            // Because calculate is private and runs here, each instance computes exactly once. Any
            // failure surfaces to the code that called new.
            calculate();
        }

        /// <summary>
        /// Returns the same instance on every call, holding the results of the single run in the
        /// constructor.
        /// </summary>
        public OutputLohnsteuer getOutputLohnsteuer()
        {
            return outputLohnsteuer;
        }

        private void calculate()
        {
            try
            {
                BaseCalculator calculatorLohnsteuer;
                // 2011 and 2015 switch to a separate calculator in December. Any year not listed,
                // including years before 2008, falls back to the 2020 calculator.
                switch (inputLohnsteuer.getBerechnungsDatum().getYear())
                {
                    case 2008:
                        calculatorLohnsteuer = new Lohnsteuer2008Big(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2009:
                        calculatorLohnsteuer = new Lohnsteuer2009Big(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2010:
                        calculatorLohnsteuer = new Lohnsteuer2010Big(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2011:
                        calculatorLohnsteuer = inputLohnsteuer.getBerechnungsDatum().getMonth() < 12 ? new Lohnsteuer2011BisNovember(inputLohnsteuer, outputLohnsteuer) : new Lohnsteuer2011Dezember(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2012:
                        calculatorLohnsteuer = new Lohnsteuer2012(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2013:
                        calculatorLohnsteuer = new Lohnsteuer2013_2(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2014:
                        calculatorLohnsteuer = new Lohnsteuer2014(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2015:
                        calculatorLohnsteuer = inputLohnsteuer.getBerechnungsDatum().getMonth() < 12 ? new Lohnsteuer2015BisNovember(inputLohnsteuer, outputLohnsteuer) : new Lohnsteuer2015Dezember(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2016:
                        calculatorLohnsteuer = new Lohnsteuer2016(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2017:
                        calculatorLohnsteuer = new Lohnsteuer2017(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2018:
                        calculatorLohnsteuer = new Lohnsteuer2018(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2019:
                        calculatorLohnsteuer = new Lohnsteuer2019(inputLohnsteuer, outputLohnsteuer);
                        break;
                    case 2020:
                        calculatorLohnsteuer = new Lohnsteuer2020(inputLohnsteuer, outputLohnsteuer);
                        break;
                    default:
                        calculatorLohnsteuer = new Lohnsteuer2020(inputLohnsteuer, outputLohnsteuer);
                        break;
                }

                // BK, LSTLZZ and SOLZLZZ are read from the output only after this call has filled
                // them.
                calculatorLohnsteuer.calculate();

                // The calculator returns BK in cents. Church tax is converted to euros before the
                // rate is applied and stays 0 when there is no liability or no base.
                if (inputLohnsteuer.isKirchensteuerpflichtig() && outputLohnsteuer.getBK() > 0) {
                    // For example, a BK of 50,000 cents becomes 500.00 euros here.
                    decimal bk = outputLohnsteuer.getBK()/new decimal(100);
                    // The rate depends on both the year and the Bundesland. With a rate of 0.09,
                    // the example above gives 500.00 × 0.09 = 45.00 before roundOff.
                    decimal kirchensteuersatz = KernparameterST.getKernparameter(inputLohnsteuer.getBerechnungsDatum().getYear()).getKirchensteuerSatz(inputLohnsteuer.getBundesland());
                    decimal kirchensteuer = EvraRia.Util.MathUtilsJN.roundOff(bk * kirchensteuersatz);
                    outputLohnsteuer.setKirchensteuer(kirchensteuer);
                }
                // Wage tax and solidarity surcharge are converted from cents to euros, so the
                // total is in euros. For example, 12,345 + 678 cents plus 9.87 gives 140.10.
                outputLohnsteuer.setLohnsteuerGesamt(outputLohnsteuer.getLSTLZZ()/new decimal(100) + outputLohnsteuer.getSOLZLZZ()/new decimal(100) + outputLohnsteuer.getKirchensteuer());
            }
            catch (System.Exception e)
            {
                // Logging happens only when an application context is set. Otherwise the exception
                // is rethrown without a log entry.
                if(AppContextProvider.getApplicationContext() !=  null) {
                    AppContextProvider.getApplicationContext().getLogger().info(e.Message);
                }
                // A bare throw rethrows the same exception with its original stack trace.
                throw;
            }

        }
    }
}
