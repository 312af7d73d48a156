/*
 * Pension and unemployment insurance input for this calculation: it passes all constructor values
 * to `InputSVBAVARGB` unchanged and adds only `isIstRentner`, which always returns false.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using System.Diagnostics.Contracts;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputAVRVBAVARGB : InputSVBAVARGB, IInputAVRV
    {
        public InputAVRVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        {
        }

        public bool isIstRentner()
        {
            return false;
        }
    }
}
