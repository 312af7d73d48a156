/*
 * The three product kinds that can be selected in the EBT scenario data.
 */
namespace EvnoTo.EBT.Model.SzenarioDaten
{
    #region Using Directives


    #endregion

    public enum EBTProdukt
    {
        GNP,

        FKP,

        GIR
    }
}
