/*
 * Abstract base for wage-tax calculators. The constructor wraps the caller's input in
 * LohnsteuerInputInternal, which validates and converts it at once, and keeps the output.
 * Subclasses implement calculate and reach both objects through the getters.
 */
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Lohnsteuer.Output;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;

namespace ZaldeNor.Lohnsteuer.Base
{
    /// <summary>
    /// Basisklasse für alle Logiken / Berechnungen zur Lohnsteuer.
    /// </summary>
    public abstract class BaseCalculator
    {
        private readonly ILohnsteuerOutput output;

        private readonly LohnsteuerInputInternal input;

        protected BaseCalculator(ILohnsteuerInput inputLohnsteuer,
            ILohnsteuerOutput output)
        {
            this.output = output;
            input = new LohnsteuerInputInternal(inputLohnsteuer);
        }

        public LohnsteuerInputInternal getInput()
        {
            return input;
        }

        public ILohnsteuerOutput getOutput()
        {
            return output;
        }

        public abstract void calculate();
    }
}
