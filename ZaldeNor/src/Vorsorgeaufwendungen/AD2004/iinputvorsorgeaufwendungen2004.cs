/*
 * Adds two inputs to the shared Vorsorgeaufwendungen base: a decimal Kuerzung value and a variant
 * enum.
 */
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeaufwendungen.AD2004 {
    public interface IInputVorsorgeaufwendungen2004 :
        ZaldeNor.Vorsorgeaufwendungen.Base.IInputVorsorgeaufwendungenBase {
        /// <returns> decimal </returns>
        decimal getKuerzungVorwegabzug();

        /// <returns> VorsorgeaufwendungenVarianten </returns>
        VorsorgeaufwendungenVarianten getVorsorgeaufwendungenVarianten();
    }
}
