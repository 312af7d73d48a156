/*
 * Steuerersparnis results as dated series plus scalar totals and averages. The eight series have
 * getters only, so they cannot be replaced through this interface. Each Gesamt or Schnitt value
 * has a setter and a getter. Several series come in plain, Relevant and NachBelastungGKV forms, so
 * readers must pick the intended variant.
 */
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;
using EvraRia.Util;

namespace ZaldeNor.Steuerersparnis.Output
{
    /// <summary>
    /// Interface für die Outputparameter für die Steuerersparnis
    /// </summary>
    public interface IOutputSteuerersparnis
    {

        IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetz();

        IListJN<BetragDatum> getBelastungErhoehungGKV();

        IListJN<BetragDatum> getSteuerersparnisKVPVBeitraege();

        IListJN<BetragDatum> getGesamtersparnis();

        IListJN<BetragDatum> getBelastungErhoehungGKVRelevant();

        IListJN<BetragDatum> getSteuerersparnisKVPVBeitraegeNachBelastungGKV();

        IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetzNachBelastungGKV();

        IListJN<BetragDatum> getSteuerersparnisAlterseinkuenftegesetzRelevant();

        /// <summary>
        /// Averages exist only for Alterseinkuenftegesetz and for the overall savings, which is
        /// declared as GesamtErsparnisSchnitt.
        /// </summary>
        void setSteuerersparnisAlterseinkuenftegesetzSchnitt(decimal value);

        decimal getSteuerersparnisAlterseinkuenftegesetzSchnitt();

        void setSteuerersparnisAlterseinkuenftegesetzGesamt(decimal value);

        decimal getSteuerersparnisAlterseinkuenftegesetzGesamt();

        void setGesamtersparnisGesamt(decimal value);

        decimal getGesamtersparnisGesamt();

        void setBelastungErhoehungGKVGesamt(decimal value);

        decimal getBelastungErhoehungGKVGesamt();

        void setSteuerersparnisKVPVBeitraegeGesamt(decimal value);

        decimal getSteuerersparnisKVPVBeitraegeGesamt();

        void setSteuerersparnisAlterseinkuenftegesetzGesamtRelevant(decimal value);

        decimal getSteuerersparnisAlterseinkuenftegesetzGesamtRelevant();

        void setGesamtErsparnisSchnitt(decimal value);

        decimal getGesamtErsparnisSchnitt();

    }
}
