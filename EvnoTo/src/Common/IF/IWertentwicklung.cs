/*
 * Get/set pair through which implementing types expose a Wertentwicklung from the SzenarioDaten
 * model.
 */
namespace EvnoTo.Common.IF
{
    #region Using Directives


    using EvnoTo.Model.SzenarioDaten;

    #endregion

    public interface IWertentwicklung
    {
        #region Public Methods

        void setWertentwicklung(Wertentwicklung value);

        Wertentwicklung getWertentwicklung();

        #endregion
    }
}
