using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;

using ZaldeNor.Calc_Riester.Rechner;
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Calc_Riester.Output
{
    /// <summary>
    /// Static entry points that create a new Riester calculator for every call, so separate calls
    /// share no state.
    /// </summary>
    public static class RiesterRechner
    {

        /**
         * Methode, um eine Riester-Rente zu berechnen.
         *
         * @param input  Alle Infos, die fuer eine Berechnung noetig sind in Objektform
         * @return
         */
        public static VersorgungswegeOutput getRiesterRente(VersorgungswegeInput input)
        {
            RechnerVersorgungswegRiester riesterRenteRechner = new RechnerVersorgungswegRiester(input);
            return riesterRenteRechner.berechneRiester();
        }


        /**
         * Berechnung der maximalFoerderbareEigenleistung in Anhängigkeit von
         *  der maximalen KapitalDeckung
         *  und dem NGFoerderBetrag fuer Vorsorgeaufwand (Mindestbeitrag)
         *
         * @param input Settings fuer die Berechnung
         * @param vipa  Teilsystem der kapitalgedeckten Rente
         * @return BigDecimal
         */
        public static decimal getSparleistungMaximalFoerderbar(VersorgungswegeInput input, VIPA vipa)
        {
            // A whole calculator is built only to compute the subsidisable maximum for the given
            // VIPA.
            RechnerVersorgungswegRiester rechnerVersorgungswegRiester = new RechnerVersorgungswegRiester(input);
            return rechnerVersorgungswegRiester.berechneSparleistungMaximalFoerderbar(vipa);
        }
    }
}
