using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;

namespace ZaldeNor.Calc_Renten.OutPut
{
    /// <summary>
    /// Static entry points that build a new calculator for every call, so no state is shared
    /// between two calculations.
    /// </summary>
    public static class RentenRechner
    {
        /**
 * Methode, um eine Basisrente zu berechnen
 *
 * @param input Alle Infos, die fuer eine Berechnung noetig sind in Objektform
 * @return
 */
        public static VersorgungswegeOutput getBasisrente(VersorgungswegeInput input)
        {
            // Each call creates its own calculator from the given input and runs the whole
            // basic-pension calculation.
            RechnerVersorgungswegBasisrente basisRenteRechner = new RechnerVersorgungswegBasisrente(input);
            return basisRenteRechner.berechneBasisRente();
        }


        /**
 * Methode, um eine Rente nach klassischer Variante zu berechnen
 *
 * @param input Alle Infos, die fuer eine Berechnung noetig sind in Objektform
 * @return
 */
        public static VersorgungswegeOutput getKlassischeRV(VersorgungswegeInput input)
        {
            return new RechnerVersorgungswegKlassischeRV(input).berechneKlassischeRV();
        }
    }
}
