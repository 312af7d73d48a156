/*
 * Runs the life-expectancy calculation as soon as it is constructed: the constructor stores the
 * input, creates an empty output and hands both to a calculator that fills the output.
 */
using ZaldeNor.Lebenserwartung.Input;
using ZaldeNor.Lebenserwartung.Output;
using ZaldeNor.Lebenserwartung.Rechner;


namespace Common_Core.Model.Adapter.Lebenserwartung
{
    public class LebenserwartungService
    {
        private readonly IInputLebenserwartung inputLebenserwartung;
        private readonly IOutputLebenserwartung outputLebenserwartung;

        public LebenserwartungService(IInputLebenserwartung inputLebenserwartung)
        {
            this.inputLebenserwartung = inputLebenserwartung;
            outputLebenserwartung = new OutputLebenserwartung();

            // The output is complete once construction returns; getOutputLebenserwartung returns
            // that same object and never recalculates.
            calculate();
        }

        public IOutputLebenserwartung getOutputLebenserwartung()
        {
            return outputLebenserwartung;
        }

        private void calculate()
        {
            CalculatorLebenserwartung calculatorLebenserwartung = new CalculatorLebenserwartung(inputLebenserwartung, outputLebenserwartung);
            calculatorLebenserwartung.calculate();
        }
    }
}
