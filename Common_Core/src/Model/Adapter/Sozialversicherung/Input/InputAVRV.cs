/*
 * Decides whether the person that the vipa value selects counts as retired in the calculation
 * year, for subclasses such as InputAV to use.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
    public class InputAVRV: InputSV, IInputAVRV
    {


        public InputAVRV(Kunde kunde1, VIPA vipa1, int year1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
        {
        }

        /// <summary>
        /// The checks run in order and the first one that holds returns true.
        /// </summary>
        public bool isIstRentner()
        {
            

           if(getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.RENTNER)
            {
                return true;
            }
           // Reaching the pension start year is enough, so equal years count, but only for the
           // four groups listed below. An ARBEITER past that year falls through to the amount
           // checks.
           if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
            {
                if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.ANGESTELLTE || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.POLITIKER || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.SELBSTSTÄNDIGE || getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.BEAMTE)
                {
                    return true;
                }
            }
            // Any positive LAK, Rente or BVBP amount marks the person retired, whatever their
            // group.
            if (getLAK() > 0)
            {
                return true;
            }
            if (getRente() > 0)
            {
                return true;
            }
            if (getBVBP() > 0)
            {
                return true;
            }
            return false;
        }
    }
}
