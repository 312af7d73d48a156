/*
 * Read-only inputs for the Steuerersparnis calculation. They include four dated
 * Vorsorgeaufwendungen series, GrenzsteuersatzGesamtHeute, switches for GKV burden, KV/PV savings
 * and AltEinkG savings, an ErhoehungsfaktorGKV, a StartDatum, and two IInputPersonSteuerersparnis
 * records.
 */
using Common_Base_Calc.Types.Interfaces;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Finance;
using ZaldeNor.GRV.Input;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace ZaldeNor.Steuerersparnis.Input
{
    /// <summary>
    /// Interface fuer die Eingabeparameter für die Steuerersparnis
    /// </summary>
    public interface IInputSteuerersparnis
    {

        IListJN<BetragDatum> getAltersVorsorgeaufwendungen();

        IListJN<BetragDatum> getVorsorgeaufwendungenAltEinkG();

        IListJN<BetragDatum> getVorsorgeaufwendungenGuenstigerpruefungAlt();

        decimal getGrenzsteuersatzGesamtHeute();

        /// <summary>
        /// Pairs with getErhoehungsfaktorGKV. Nothing here ties the factor to the flag.
        /// </summary>
        bool isBeruecksichtigungBelastungErhoehungGKV();

        bool isVerheiratet();

        decimal getErhoehungsfaktorGKV();

        bool isBeruecksichtigungSteuerersparnisKVPVBeitraege();

        IListJN<BetragDatum> getVorsorgeaufwendungenBEntlG();

        bool isBeruecksichtigungSteuerersparnisAltEinkG();

        IInputPersonSteuerersparnis getPersonVI();

        IInputPersonSteuerersparnis getPersonPA();

        DateTimeJN getStartDatum();

    }
}
