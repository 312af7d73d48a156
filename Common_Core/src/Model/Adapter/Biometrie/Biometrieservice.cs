/*
 * Runs the biometric calculation once, at construction: the input and a new OutputBiometrie go to
 * CalculatorBiometrie, which fills the output that getOutputBiometrie then returns.
 */
using ZaldeNor.Biometrie.Input;
using ZaldeNor.Biometrie.Output;
using ZaldeNor.Biometrie.Rechner;

namespace Common_Core.Model.Adapter.Biometrie
{
    public class Biometrieservice
    {
        private readonly IInputBiometrie inputBiometrie;
        private readonly IOutputBiometrie outputBiometrie;

        public Biometrieservice(IInputBiometrie inputBiometrie)
        {
            outputBiometrie = new OutputBiometrie();
            this.inputBiometrie = inputBiometrie;
            // Runs inside the constructor, so the output is already filled before any getter call.
            calculate();
        }

        public IOutputBiometrie getOutputBiometrie()
        {
            return outputBiometrie;
        }

        private void calculate()
        {
            CalculatorBiometrie calc = new CalculatorBiometrie(inputBiometrie, outputBiometrie);
            calc.calculate();
        }
    }
}
