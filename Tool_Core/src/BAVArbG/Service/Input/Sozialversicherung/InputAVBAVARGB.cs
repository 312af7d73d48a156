/*
 * Supplies AV inputs through the shared AV/RV base, with the insurance status fixed at IST_INBAV.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputAVBAVARGB : InputAVRVBAVARGB, IInputAV
    {
        public InputAVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }

        /// <summary>
        /// Declared with new, not override, so a call through a base-typed reference still reaches
        /// the base version.
        /// </summary>
        public new VersicherungsstatusAVRV getVersicherungsstatus()
        {
            return VersicherungsstatusAVRV.IST_INBAV;
        }        
    }
}
