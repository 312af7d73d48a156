/*
 * Runs the GRV calculation eagerly: the constructor creates an empty OutputGRV, passes it with the
 * given input to a CalculatorGRV and calls calculate. As a result, getOutputGRV returns results
 * that are already filled in.
 */
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;
using ZaldeNor.GRV.Rechner;

namespace Common_Core.Model.Adapter.GRV
{
    public class GRVService
    {
        private readonly IInputGRV inputGrv;
        private readonly IOutputGRV outputGrv;

        public GRVService(IInputGRV inputGrv1)
        {
            this.inputGrv = inputGrv1;
            this.outputGrv = new OutputGRV();
            calculate();
        }

        public IOutputGRV getOutputGRV()
        {
            return this.outputGrv;
        }

        private void calculate()
        {
            CalculatorGRV calculatorGrv = new CalculatorGRV(inputGrv, outputGrv);
            calculatorGrv.calculate();
        }
    }
}
