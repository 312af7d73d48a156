using ZaldeNor.Calc_Base_Versorgungswege;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;

namespace ZaldeNor.Calc_Kapitalanlagen.OutPut
{
    /// <summary>
    /// Rechner zum Berechnen der Kapitalanlagen
    /// </summary>
    public static class KapitalanlagenRechner
    {
        #region Getter

        /// <summary>
        /// Holt den VIP des KLVs.
        /// </summary>
        /// <param name="input">Der VIP Input</param>
        /// <returns>Das VersorgungswegeOutput</returns>
        public static VersorgungswegeOutput getKLV(VersorgungswegeInput input)
        {
            // KLV is calculated in the same way as the fund types below. Every getter passes its
            // input to the same capital calculator.
            return
            new RechnerVersorgungsWegKapital(input).berechneKapitalanlage();
        }

        /// <summary>
        /// Holt den VIP der AktienFonds.
        /// </summary>
        /// <param name="input">Der VIP Input</param>
        /// <returns>Das VersorgungswegeOutput</returns>
        public static VersorgungswegeOutput getAKTIEN_AKTIENFONDS(VersorgungswegeInput input)
        {
            return
               new RechnerVersorgungsWegKapital(input).berechneKapitalanlage();
        }

        /// <summary>
        /// Holt den VIP des RENTEN_RENTENFONDS.
        /// </summary>
        /// <param name="input">Der VIP Input</param>
        /// <returns>Das VersorgungswegeOutput</returns>
        public static VersorgungswegeOutput getRENTEN_RENTENFONDS(VersorgungswegeInput input)
        {
            return
               new RechnerVersorgungsWegKapital(input).berechneKapitalanlage();
        }

        /// <summary>
        /// Holt den VIP von OFFENE_IMMOBILIENFONDS.
        /// </summary>
        /// <param name="input">Der VIP Input</param>
        /// <returns>Das VersorgungswegeOutput</returns>
        public static VersorgungswegeOutput getOFFENE_IMMOBILIENFONDS(VersorgungswegeInput input)
        {
            return
                new RechnerVersorgungsWegKapital(input).berechneKapitalanlage();
        }

        /// <summary>
        /// Holt den VIP von MISCHFONDS.
        /// </summary>
        /// <param name="input">Der VIP Input</param>
        /// <returns>Das VersorgungswegeOutput</returns>
        public static VersorgungswegeOutput getMISCHFONDS(VersorgungswegeInput input)
        {
            return
                new RechnerVersorgungsWegKapital(input).berechneKapitalanlage();
        }
        #endregion
    }
}
