/*
 * Common base of the AV and RV inputs that adds only isIstRentner to InputSVBKV. That method is
 * fixed to false, so the derived getVersicherungsstatus methods decide by comparing the gross with
 * the threshold.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputAVRVBKV : InputSVBKV, IInputAVRV
    {
        #region Konstruktoren
        public InputAVRVBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {

        }
        #endregion

        #region Methoden
        public bool isIstRentner()
        {
            return false;
        }
        #endregion
    }
}
