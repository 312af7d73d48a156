/*
 * Declares the getters a Versorgungsluecke calculation reads its inputs from: two dated
 * BetragDatum series, decimal rates and amounts, DateTimeJN dates, and int counts and years. Only
 * getters are declared, so the implementer supplies every value and nothing is written back
 * through this interface.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;

using EvraRia.Collection.Interfaces;
using EvraRia.Util;
namespace ZaldeNor.Versorgungsluecke.Input
{
    public interface IInputVersorgungsluecke
    {
        // Inputvalues
        IListJN<BetragDatum> getRentenbedarfLeistungsphase();
        IListJN<BetragDatum> getSummeNettoeinnahmenLeistungsphase();

        decimal getSteuersatz();

        /// <summary>
        /// Series of ValueDatum, not BetragDatum like the two lists above, so its items are a
        /// different type.
        /// </summary>
        IListJN<ValueDatum> getKPVPflichtigerAnteil();
        decimal getZinssatzVerrentungsphase();
        DateTimeJN getRentenbeginnDatum();
        DateTimeJN getTodesdatum();
        DateTimeJN getUnisexEnddatum();
        UnterjaehrigeVerzinsungsart getUnterjaehrigeVerzinsungsart();
        decimal getRentensteigerung();
        int getAnzahlZahlungenEndjahr();
        decimal getBruttorendite();
        decimal getBeitragsDynamikNoetigeSparrate();
        decimal getVerwaltungskostensatz();
        decimal getAbschlusskostensatz();
        int getAnzahlVerteiljahre();
        DateTimeJN getBeitragsBeginnDatum();
        int getAnsparphaseEndjahr();
        decimal getGrenzsteuersatzGesamtImAlter();
    }
}
