/*
 * Holds three decimal results (a total contribution, a share for the RV carrier and an own share)
 * as plain fields behind getter/setter pairs, with no validation and no derived values.
 */
namespace Tool_Core.ALVOVIA.Model.SzenarioDaten
{
    public class CalcOutput
    {
        private decimal beitragGesamt;
        private decimal anteilRVTraeger;
        private decimal eigenanteil;

        /// <summary>
        /// The getter and setter pair is named Gesamtbeitrag but reads and writes the beitragGesamt
        /// field.
        /// </summary>
        public decimal getGesamtbeitrag()
        {
            return this.beitragGesamt;
        }
        public void setGesamtbeitrag(decimal value)
        {
            this.beitragGesamt = value;
        }

        public decimal getAnteilRVTraeger()
        {
            return this.anteilRVTraeger;
        }
        public void setAnteilRVTraeger(decimal value)
        {
            this.anteilRVTraeger = value;
        }

        public decimal getEigenanteil()
        {
            return this.eigenanteil;
        }
        public void setEigenanteil(decimal value)
        {
            this.eigenanteil = value;
        }
    }
}
