using Common_Base.Application;
using Common_Core.ApplicationContext;
using Tool_Core.BRASANOR.Model.SzenarioDaten;

namespace BRASANOR_UI_CustSyraNor.ApplicationFrames
{
    /// <summary>
    /// Detail of the tax on the capital payout of the current customer's pension policy: earnings,
    /// taxable share, tax rate and tax, and the payout after tax against the loan amount, as the
    /// module's premium detail dialog shows them.
    /// </summary>
    public class SteuerlastBeiKapitalauszahlung : Tool_UI.BRASANOR.ApplicationFrames.ErmittlungDesVersicherungsbeitrags
    {
        public SteuerlastBeiKapitalauszahlung()
            : base(((BRASANORSzenario)((IAppContextData)AppContextProvider.getApplicationContext()).getKunde().getSzenario()).getRentenversicherung())
        {
            this.Text = "Steuerlast bei Kapitalauszahlung";
        }
    }
}
