/*
 * Picks the GE or FR status for the person that the vipa value selects in the customer. The choice
 * rests on that person's Berufsgruppe, the retiree check inherited from InputAVRV and the amount
 * from getSVBrutto. The constructor only hands its arguments to the base class, so all data comes
 * from there.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
    public class InputAV: InputAVRV, IInputAV
    {


        public InputAV(Kunde kunde1, VIPA vipa1, int year1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
        {

        }

        /// <summary>
        /// Every path ends in GE or FR; a group missing from the switch also gets FR.
        /// </summary>
        public VersicherungsstatusAVRV getVersicherungsstatus()
        {
            switch (getKunde().getPerson(getVipa()).getBerufsgruppe())
            {
                case Berufsgruppe.POLITIKER:
                case Berufsgruppe.ANGESTELLTE:
                case Berufsgruppe.BEAMTE:
                case Berufsgruppe.SELBSTSTÄNDIGE:
                    // For these four groups, a non-retiree is always GE, while a retiree is GE
                    // only with a positive SV gross, so a retired employee with getSVBrutto of 0
                    // gets FR.
                    if (isIstRentner())
                    {
                        if (getSVBrutto() > 0)
                        {
                            return VersicherungsstatusAVRV.GE;
                        }
                        else
                        {
                            return VersicherungsstatusAVRV.FR;
                        }
                    }
                    else
                    {
                        return VersicherungsstatusAVRV.GE;
                    }
                // For workers only the SV gross counts and the retiree check is skipped: a gross
                // above 0 gives GE, and 0 or less gives FR.
                case Berufsgruppe.ARBEITER:
                    if (getSVBrutto() > 0)
                    {
                        return VersicherungsstatusAVRV.GE;
                    }
                    else
                    {
                        return VersicherungsstatusAVRV.FR;
                    }
                case Berufsgruppe.FREIBERUFLER:
                case Berufsgruppe.SCHÜLER:
                case Berufsgruppe.STUDIERENDE:
                    return VersicherungsstatusAVRV.FR;
            }

            // Any group not matched above ends here, RENTNER included.
            return VersicherungsstatusAVRV.FR;
        }
    }
}
