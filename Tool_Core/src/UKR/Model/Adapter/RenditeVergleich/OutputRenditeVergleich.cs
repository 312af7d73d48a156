/*
 * Holds the pre-tax return, the reduction by tax and the after-tax return set by
 * RenditeServiceVergleich; all three stay 0 when the service's guard fails.
 */
namespace Tool_Core.UKR.Model.Adapter.RenditeVergleich
{
    public class OutputRenditeVergleich : IOutputRenditeVergleich
    {
        private decimal renditeVorSteuer;
        private decimal renditeMinderungSteuer;
        /// <summary>
        /// Equals the pre-tax return minus the tax reduction in both calculation paths.
        /// </summary>
        private decimal renditeNachSteuer;

        public void setRenditeVorSteuer(decimal value)
        {
            this.renditeVorSteuer = value;
        }

        public decimal getRenditeVorSteuer()
        {
            return renditeVorSteuer;
        }

        public void setRenditeMinderungSteuer(decimal value)
        {
            this.renditeMinderungSteuer = value;
        }

        public decimal getRenditeMinderungSteuer()
        {
            return renditeMinderungSteuer;
        }

        public void setRenditeNachSteuer(decimal value)
        {
            this.renditeNachSteuer = value;
        }

        public decimal getRenditeNachSteuer()
        {
            return renditeNachSteuer;
        }
    }
}
