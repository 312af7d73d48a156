/*
 * GKV input that differs from InputGKVPVBAVGR only in taking the prescribed contribution from the
 * person's entered statutory KPV amount.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
    public class InputGKVBAVGR : InputGKVPVBAVGR
    {
        public InputGKVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto)
            : base(kunde1, vipa1, year1, useDefaultBrutto)
        {
            
        }
        /// <summary>
        /// Monatsbetrag
        /// </summary>
        /// <returns></returns>
        public override decimal getBeitragVorgegeben()
        {
            // The entered amount is annual and is divided unrounded, e.g. 1,200 becomes 100 per
            // month.
            return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getBeitragKPVGesetzlichEingegeben()/12;
        }
    }
}
