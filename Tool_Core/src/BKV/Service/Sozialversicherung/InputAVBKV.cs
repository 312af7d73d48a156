/*
 * Decides the AV insurance status from the gross that the InputSVBKV base returns, comparing it
 * with the yearly Minijobgrenze from KernparameterSV. Everything else is inherited through
 * InputAVRVBKV.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputAVBKV : InputAVRVBKV, IInputAV
    {
        #region Konstruktoren
        public InputAVBKV(IMitarbeiter mitarbeiter,int year, bool useDefaultBrutto)
            : base(mitarbeiter,year, useDefaultBrutto)
        {

        }
        #endregion

        #region Methoden
        /// <summary>
        /// On the non-Rentner path, a gross at or below the year's Minijobgrenze counts as MINIJOB,
        /// so a gross exactly at the limit is still MINIJOB, and any higher gross is
        /// BESCHAEFTIGUNG. On the Rentner path, any positive gross gives BESCHAEFTIGUNG and zero or
        /// less gives MINIJOB.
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
        #endregion
    }
}
