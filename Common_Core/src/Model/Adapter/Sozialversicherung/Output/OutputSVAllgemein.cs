using EvraRia.Util;
using Common_Base.Application;
using Common_Core.UserConfig;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output
{

    /// <summary>
    /// Result holder filled by the social insurance calculation. All values are 0 until that
    /// calculation sets them.
    /// </summary>
    public class OutputSVAllgemein : ZaldeNor.Sozialversicherung.Output.IOutputSVAllgemein
    {

        /// <summary>
        /// Gross before any employee or employer split is applied.
        /// </summary>
        private decimal svBruttoInitial;
        /// <summary>
        /// Gross as used for the employee share.
        /// </summary>
        private decimal svBruttoAN;
        /// <summary>
        /// Gross as used for the employer share.
        /// </summary>
        private decimal svBruttoAG;

        /**
         * Konstruktor für OutputSVAllgemein
         **/
        public OutputSVAllgemein()
        {
        }

        /**
         * Getter SV-Brutto Initialwert
         *
         * @return Initialwert SV-Brutto
         * @see IOutputSVAllgemein#getSVBruttoInitial()
         **/
        public decimal getSVBruttoInitial()
        {
            return svBruttoInitial;
        }

        /**
         * Setter SV-Brutto Initialwert
         *
         * @param svBruttoInitial1 SV-Brutto Initialwert
         * @see IOutputSVAllgemein#setSVBruttoInitial(Type)
         **/
        public void setSVBruttoInitial(decimal svBruttoInitial1)
        {
            this.svBruttoInitial = svBruttoInitial1;
        }

        /**
         * Getter SV-Brutto AN
         *
         * @return SV-Brutto AN
         * @see IOutputSVAllgemein#getSVBruttoAN()
         **/
        public decimal getSVBruttoAN()
        {
            return svBruttoAN;
        }

        /**
         * Setter SV-Brutto AN
         *
         * @param svBruttoAN1 SV-Brutto AN
         * @see IOutputSVAllgemein#setSVBruttoAN(Type)
         **/
        public void setSVBruttoAN(decimal svBruttoAN1)
        {
            this.svBruttoAN = svBruttoAN1;
        }

        /**
         * Getter SV-Brutto AG
         *
         * @return SV-Brutto AG
         * @see IOutputSVAllgemein#getSVBruttoAG()
         **/
        public decimal getSVBruttoAG()
        {
            return svBruttoAG;
        }

        /**
         * Setter SV-Brutto AG
         *
         * @param svBruttoAG1 SV-Brutto AG
         * @see IOutputSVAllgemein#setSVBruttoAG(Type)
         **/
        public void setSVBruttoAG(decimal svBruttoAG1)
        {
            this.svBruttoAG = svBruttoAG1;
        }
    }
}
