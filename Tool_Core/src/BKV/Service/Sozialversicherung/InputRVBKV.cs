/*
 * RV input that extends InputAVRVBKV with its own status decision and the Pflichtversorgung read
 * from the Mitarbeiter. It also adds fixed flags: an employee with a prescribed contribution, no
 * Regelbeitrag and no Aufstockung.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputRVBKV : InputAVRVBKV, IInputRV
    {
        #region Konstruktoren
        public InputRVBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {
            
        }
        #endregion

        #region Methoden
        
        /// <summary>
        /// Same rules as in InputAVBKV. With isIstRentner false, a gross at or below the year's
        /// Minijobgrenze, including exactly at it, gives MINIJOB, and anything above gives
        /// BESCHAEFTIGUNG. The Rentner path splits at a gross of zero.
        /// </summary>
        public VersicherungsstatusAVRV getVersicherungsstatus()
        {
            if (isIstRentner())
            {
                if (getSVBrutto() > 0)
                {
                    return VersicherungsstatusAVRV.BESCHAEFTIGUNG;
                }
                return VersicherungsstatusAVRV.MINIJOB;
                
            }
            else
            {
                if (getSVBrutto() <= KernparameterSV.getKernparameter(getYear()).getMinijobgrenze())
                {
                    return VersicherungsstatusAVRV.MINIJOB;
                }
                return VersicherungsstatusAVRV.BESCHAEFTIGUNG;
            }
        }

        /// <summary>
        /// Nullable; passes on whatever the Mitarbeiter returns, including null.
        /// </summary>
        public Pflichtversorgung? getPflichtversorgung()
        {
            return getMitarbeiter().getPflichtversorgung();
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
        #endregion
    }
}
