/*
 * Holds the results of KapitalAuszahlungService.calculate: the extra tax, the extra social
 * insurance charges, their sum and the net capital, each written once through its setter.
 */
namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung
{
    public class OutputKapitalAuszahlung : IOutputKapitalAuszahlung
    {
        /// <summary>
        /// The sum of steuer and sozial as the service sets it; the setters do not keep it in step
        /// when one part is changed alone.
        /// </summary>
        private decimal steuerSozial;
        private decimal steuer;
        private decimal sozial;
        /// <summary>
        /// Capital minus the total charges, floored at zero by the service.
        /// </summary>
        private decimal kapitalNetto;

        public void setSteuerSozial(decimal value)
        {
            this.steuerSozial = value ;
        }

        public decimal getSteuerSozial()
        {
            return steuerSozial;
        }

        public void setSteuer(decimal value)
        {
            this.steuer = value;
        }

        public decimal getSteuer()
        {
            return steuer;
        }

        public void setSozial(decimal value)
        {
            this.sozial = value;
        }

        public decimal getSozial()
        {
            return sozial;
        }

        public void setKapitalNetto(decimal value)
        {
            this.kapitalNetto = value;
        }

        public decimal getKapitalNetto()
        {
            return kapitalNetto;
        }
    }

}
