/*
 * Gathers the social-insurance inputs per branch for one year, each returned as its own input
 * object.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
    public interface IInputSozialversicherung
    {
        IInputSVAllgemein getInputSVAllgemein();

        IInputBasisKV getInputBasisKV();

        IInputAV getInputAV();

        IInputRV getInputRV();

        IInputGKVPV getInputGKV();

        IInputGKVPV getInputPV();

        IInputPKV getInputPKV();

        IInputPKV getInputPKV_MitPartner();

        IInputUmlage getInputUmlage();

        /// <summary>
        /// setSVBrutto is the only setter, so the SV gross is the one value a caller can change
        /// through this interface.
        /// </summary>
        void setSVBrutto(decimal brutto);

        Krankenversicherung getStatusKrankenversicherung();

        int getYear();
    }
}
