/*
 * Holds one employee group for the employer calculation: the BAV input for a representative
 * employee, the employee count as a decimal, and whether the employer grants a subsidy to that
 * group. All values are set once in the constructor.
 */
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.ArbGR.Input;

namespace Tool_Core.BAVArbG.Service.Input
{
    public class InputArbGRDaten : IInputArbGRDaten
    {
        private IInputBAV inputBAV;

        private decimal anzahlMitarbeiter;

        private bool gewaehrungZuschuss;

        public InputArbGRDaten(IInputBAV inputBAV1, decimal anzahlMitarbeiter1, bool gewaehrungZuschuss1)
        {
            this.inputBAV = inputBAV1;
            this.anzahlMitarbeiter = anzahlMitarbeiter1;
            this.gewaehrungZuschuss = gewaehrungZuschuss1;
        }

        public IInputBAV getBAVInput()
        {
            return inputBAV;
        }

        public decimal getAnzahlMitarbeiter()
        {
            return anzahlMitarbeiter;
        }

        public bool isGewaehrungZuschuss()
        {
            return gewaehrungZuschuss;
        }

    }
}
