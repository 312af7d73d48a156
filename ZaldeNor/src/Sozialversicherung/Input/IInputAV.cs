/*
 * Adds the AVRV Versicherungsstatus and a setSVBrutto setter to IInputAVRV. getVersicherungsstatus
 * has the same signature as on IInputRV.
 */
using ZaldeNor.Sozialversicherung.Input.Base;


namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputAV : IInputAVRV
    {

        VersicherungsstatusAVRV getVersicherungsstatus();

        /// <summary>
        /// Setter für SVBrutto
        /// </summary>
        void setSVBrutto(decimal brutto);

    }
}
