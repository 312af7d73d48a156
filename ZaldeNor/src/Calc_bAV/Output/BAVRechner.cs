/*
 * Runs a new RechnerVersorgungswegBAV on the input and returns the output from its berechneBAV.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;

namespace ZaldeNor.Calc_bAV.Output
{
    public static class BAVRechner
    {
        public static VersorgungswegeOutput getBAV(VersorgungswegeInput input)
        {
            return new RechnerVersorgungswegBAV(input).berechneBAV();
        }
    }
}
