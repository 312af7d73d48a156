/*
 * Extends the BIO scenario: when the scenario is initialised it sets fixed answers to the risk
 * questions, and it keeps a desired contribution amount. The get/set methods and the WunschBeitrag
 * property read and write the same field.
 */
namespace EvnoTo.BOPT.Model.Szenariodaten
{
    public class BOPTSzenario : BIO.Model.SzenarioDaten.BIOSzenario
    {
        private decimal wunschBeitrag;

        protected override void initSzenario()
        {
            // Runs first, so the fixed risk answers set below overwrite whatever the base
            // initialisation stored there.
            base.initSzenario();
            //Risikofragen anlegen, diese sind fuer den Szenario-Typ nicht vorhanden
            base.getPunkteverteilung().getRisikofragen().setGefaehrlicheHobbys(new bool?(false));
            base.getPunkteverteilung().getRisikofragen().setGewicht(1);
            base.getPunkteverteilung().getRisikofragen().setImmobilienbesitz(new bool?(false));
            base.getPunkteverteilung().getRisikofragen().setImmobilienbesitzAbbezahlt(new bool?(false));
            base.getPunkteverteilung().getRisikofragen().setKoerpergroesse(1);
        }

        public void setWunschBeitrag(decimal wert)
        {
            this.wunschBeitrag = wert;
        }

        public decimal getWunschBeitrag()
        {
            return this.wunschBeitrag;
        }

        public decimal WunschBeitrag
        {
            get { return this.getWunschBeitrag(); }

            set { this.setWunschBeitrag(value); }
        }
    }
}
