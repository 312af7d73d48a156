using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Breakevenalter
{
    /// <summary>
    /// Results of the break-even calculation, written by CalculatorBreakEvenAlter.
    /// </summary>
    public interface IOutputBreakEvenAlter
    {
        void setNettoBeitraegeAlleJahre(decimal value);

        /// <summary>
        /// Running sum of net pensions, keyed by age in whole years.
        /// </summary>
        void setNettorenteAlleJahre(IListJN<KeyValuePairJN<int, decimal>> value);

        void setBreakEvenNichtErreicht(bool value);

        void setBreakEvenAlter(int value);

        void setBreakEvenAnzahlJahre(int value);

        void setBreakEvenRentenSumme(decimal value);

        void setBreakEvenBruttoRentenSumme(decimal value);

        void setBreakEvenSteuerSozialversicherungsbelastungSumme(decimal value);
    }
}
