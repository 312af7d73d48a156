/*
 * Holds the flat-rate capital tax results set by a tax calculation: the tax, church tax and
 * solidarity parts, the income they apply to, and the tariff that decides whether that income is
 * reported.
 */
using ZaldeNor.Steuer.Output;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Adapter.Steuer
{
    public class OutputAbgeltungSteuer : IOutputAbgeltungSteuer
    {
        private Abgeltungssteuertarif abgeltungssteuertarif;
        private decimal abgeltungsteuer;
        private decimal abgeltungsteuerKIST;
        private decimal abgeltungsteuerSOLI;
        private decimal einkommenAST;

        public void setAbgeltungsteuer(decimal value)
        {
            abgeltungsteuer = value;
        }

        public void setAbgeltungsteuerKIST(decimal value)
        {
            abgeltungsteuerKIST = value;
        }

        public void setAbgeltungsteuerSOLI(decimal value)
        {
            abgeltungsteuerSOLI = value;
        }

        public void setEinkommenAST(decimal value)
        {
            einkommenAST = value;
        }

        /// <summary>
        /// Reports the income only under ABGELTUNGSSTEUERTARIF. For any other tariff, including the
        /// enum's default value before setAbgeltungssteuertarif is called, it returns 0.
        /// </summary>
        public decimal getEinkommenAST()
        {
            if (abgeltungssteuertarif == Abgeltungssteuertarif.ABGELTUNGSSTEUERTARIF)
            {
                return einkommenAST;
            }
            return 0;
        }

        public decimal getAbgeltungsteuer()
        {
            return abgeltungsteuer;
        }

        public decimal getAbgeltungsteuerKIST()
        {
            return abgeltungsteuerKIST;
        }

        public decimal getAbgeltungsteuerSOLI()
        {
            return abgeltungsteuerSOLI;
        }

        /// <summary>
        /// Sum of the three stored parts, regardless of the tariff.
        /// </summary>
        public decimal getAbgeltungsteuerGesamt()
        {
            return abgeltungsteuer + abgeltungsteuerKIST + abgeltungsteuerSOLI;
        }

        internal void setAbgeltungssteuertarif(Abgeltungssteuertarif abgeltungssteuertarif)
        {
            this.abgeltungssteuertarif = abgeltungssteuertarif;
        }
    }
}
