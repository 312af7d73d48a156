/*
 * Runs a tax-savings calculation for a given input as soon as it is constructed, and keeps the
 * output object that the calculator received, which getOutputSteuerersparnis returns.
 */
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using ZaldeNor.Steuerersparnis.Rechner;

namespace Common_Core.Model.Adapter.Steuerersparnis
{
    public class SteuerersparnisService
    {
        private readonly IInputSteuerersparnis inputSteuerersparnis;
        private readonly IOutputSteuerersparnis outputSteuerersparnis;

        public SteuerersparnisService(IInputSteuerersparnis inputSteuerersparnis1)
        {
            inputSteuerersparnis = inputSteuerersparnis1;
            outputSteuerersparnis = new OutputSteuerersparnis();
            // The calculation runs only here, once per instance, so the output is to be read after
            // construction; a new input needs a new service.
            calculate();
        }

        public IOutputSteuerersparnis getOutputSteuerersparnis()
        {
            return outputSteuerersparnis;
        }

        private void calculate()
        {
            var calculatorSteuerersparnis = new CalculatorSteuerersparnis(inputSteuerersparnis, outputSteuerersparnis);
            calculatorSteuerersparnis.calculate();
        }
    }
}
