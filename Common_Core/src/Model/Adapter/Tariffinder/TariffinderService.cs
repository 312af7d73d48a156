/*
 * Runs the tariff finder calculation once in the constructor, writing into a fresh output object
 * that getOutputTarifFinder then returns.
 */
using ZaldeNor.Tariffinder.Input;
using ZaldeNor.Tariffinder.Output;
using ZaldeNor.Tariffinder.Rechner;

namespace Common_Core.Model.Adapter.Tariffinder {
    public class TariffinderService {
        private readonly IInputTarifFinder inputTarifFinder;
        private readonly IOutputTarifFinder outputTarifFinder;

        /// <summary>
        /// The input must be complete before construction, since the calculation runs here.
        /// </summary>
        public TariffinderService(IInputTarifFinder inputTarifFinder1) {
            outputTarifFinder = new OutputTarifFinder();
            inputTarifFinder = inputTarifFinder1;
            calculate();
        }

        public IOutputTarifFinder getOutputTarifFinder() {
            return outputTarifFinder;
        }

        private void calculate() {
            var calculatorTF = new CalculatorTarifFinder(inputTarifFinder, outputTarifFinder);
            calculatorTF.calculate();
        }
    }
}
