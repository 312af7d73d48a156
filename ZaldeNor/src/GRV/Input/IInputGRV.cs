/*
 * Read-only inputs for the GRV calculation. Every member is a getter, so an implementer supplies
 * dates, Bruttogehalt, age limits, known pension amounts and family data, and nothing can be
 * changed through this interface.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.GRV.Input
{
    /// <summary>
    /// Inputparameter GRV
    /// </summary>
    public interface IInputGRV
    {

        DateTimeJN getBerechnungsdatum();

        bool isBerechnungGesetzlicheRente();

        /// <summary>
        /// Nullable, so callers must handle a missing Bundesland.
        /// </summary>
        Bundesland? getBundesland();

        decimal getBruttogehalt();

        int getAnzahlSchulHochschuljahreUeber17();

        int getAlter();

        int getRegelaltersgrenze();

        int getRentenbeginnAlter();

        int getAlterGewuenschterRenteneintrittGRV();

        decimal getSteigerungGesetzlicheRente();

        VorgabeGesetzlicheRente getVorgabeGesetzlicheRente();

        int getAlterFruehestMoeglicherRenteneintrittGRV();

        DateTimeJN getGeburtsdatum();

        DateTimeJN getTodesDatum();

        decimal getBekannteGesetzlicheAltersrente();

        decimal getBekannteGesetzlicheRegelaltersrente();

        /// <summary>
        /// Rente im Falle einer Berufsunfähigkeit
        /// </summary>
        /// <returns></returns>
        decimal getBekannteGesetzlicheVolleErwerbsminderungsrente();

        decimal getBekannteGesetzlicheRentenhoeheHalbwaisenrente();

        /// <summary>
        /// Returns decimal, while getAnzahlKinder returns int, so comparing or combining the two
        /// needs a conversion.
        /// </summary>
        decimal getAnzahlWaisenrentenberechtigteKinder();

        int getAnzahlKinder();

        bool isGeheiratetVor01012002();

        bool isVerheiratet();

        DateTimeJN getGeburtsdatumPA();

        bool isKindUnter18();

        decimal getBekannteGesetzlicheRentenhoeheWitwenrente();
    }
}
