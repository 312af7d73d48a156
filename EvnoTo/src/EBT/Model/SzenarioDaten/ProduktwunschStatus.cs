/*
 * Product-wish priorities and preferences, with NICHT_GESETZT (value 4) for an unset choice.
 */
namespace EvnoTo.EBT.Model.SzenarioDaten
{
    #region Using Directives


    #endregion

    public enum ProduktwunschStatus
    {
        SEHR_WICHTIG,
        WENIGER_WICHTIG,
        FLEXIBILITAET,
        KAPITALGARANTIE,
        NICHT_GESETZT
    }
}
