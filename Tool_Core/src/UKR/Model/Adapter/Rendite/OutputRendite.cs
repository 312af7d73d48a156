/*
 * Holds the return computed by RenditeService; it reads 0 until setRendite is called.
 */
namespace Tool_Core.UKR.Model.Adapter.Rendite
{
    public class OutputRendite : IOutputRendite
    {
        private decimal rendite;

        public void setRendite(decimal value)
        {
            this.rendite = value;
        }

        public decimal getRendite()
        {
            return rendite;
        }
    }
}
