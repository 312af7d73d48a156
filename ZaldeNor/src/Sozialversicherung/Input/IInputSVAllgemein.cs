/*
 * Adds only a setSVBrutto setter to the shared IInputSV base.
 */
using ZaldeNor.Sozialversicherung.Input.Base;


namespace ZaldeNor.Sozialversicherung.Input
{
    public interface IInputSVAllgemein : IInputSV
    {

        /// <summary>
        /// Setter für SVBrutto
        /// </summary>
        void setSVBrutto(decimal brutto);

    }
}
