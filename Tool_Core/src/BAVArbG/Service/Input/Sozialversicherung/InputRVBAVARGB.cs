/*
 * Supplies RV inputs for an employee with status IST_INBAV and a preset contribution of zero,
 * reading only the compulsory-coverage setting from the customer data.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputRVBAVARGB : InputAVRVBAVARGB, IInputRV
    {
        public InputRVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }

        /// <summary>
        /// Hides the base method with new, so calls through a base-typed reference bypass it.
        /// </summary>
        public new VersicherungsstatusAVRV getVersicherungsstatus()
        {
            return VersicherungsstatusAVRV.IST_INBAV;
        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            // Takes the Pflichtversorgung of the person stored under VIPA.KUNDE; the nullable
            // return type lets it be null.
            return getKunde().getPerson(VIPA.KUNDE).getPflichtversorgung();
        }

        public bool isIstArbeitnehmer()
        {
            return true;
        }

        public bool isIstRegelbeitrag()
        {
           return false;
        }

        public decimal getBeitragVorgegeben()
        {
            return 0;
        }

        public bool isIstBeitragsvorgabe()
        {
            return true;
        }

        public bool isIstAufstockung()
        {
            return false;
        }
    }
}
