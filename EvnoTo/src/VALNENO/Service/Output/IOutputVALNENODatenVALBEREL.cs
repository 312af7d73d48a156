/*
 * Extends IOutputVALNENODaten with the benefit fields of IOutputBAVLeistung except contribution
 * and net cost: guaranteed and projected pension, guaranteed and projected capital payout, BU
 * pension and an error text. IOutputBAVKMCLE.getOutput returns this type for each
 * BerechnungsTarget.
 */
namespace EvnoTo.VALNENO.Service.Output
{
    #region Using Directives

    using Tool_Core.VALNENO.Service.Output;

    #endregion

    #region Interfaces

    public interface IOutputVALNENODatenVALBEREL : IOutputVALNENODaten
    {
        #region Public Methods

        decimal getGarantierteRente();

        decimal getGarantierteKapitalauszahlung();

        decimal getRente();

        decimal getKapitalauszahlung();

        void setGarantierteRente(decimal value);

        void setGarantierteKapitalauszahlung(decimal value);

        void setRente(decimal value);

        void setKapitalauszahlung(decimal value);

        void setErrorText(string value);

        string getErrorText();

		void setBURente(decimal value);

		decimal getBURente();

		#endregion
    }

    #endregion
}
