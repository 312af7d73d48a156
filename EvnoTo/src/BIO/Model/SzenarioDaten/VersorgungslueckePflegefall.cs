/*
 * Supplies reference data and a duration in years for the care-gap view, and multiplies the
 * scenario's monthly care gap into a total over that duration. Two read-only year-keyed arrays and
 * a freshly built list of age-band risk figures are exposed as data. The duration defaults to 8
 * and raises a data-changed event only when it actually changes.
 */
using Common_Base.Application;
using Common_Base.Types;
using Common_Core.Basisklassen;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    public class VersorgungslueckePflegefall : AbstractBaseObject
    {
        /// <summary>
        /// readonly fixes only the array reference; its elements can still be written.
        /// </summary>
        public readonly decimal[,] Leistung_19992007 = {
                                                           { 1999, 2016091 },
                                                           { 2001, 2039780 },
                                                           { 2003, 2076935 },
                                                           { 2005, 2128550 },
                                                           { 2007, 2246829 }
                                                       };
        public readonly decimal[,] Prognose = {
                                                  { 2007, 0.7m, 1.5m, 2.2m },
                                                  { 2010, 0.8m, 1.6m, 2.4m },
                                                  { 2020, 1m, 1.9m, 2.9m },				   
                                                  { 2030, 1.2m, 2.2m, 3.4m }
                                              };



        private int zeitraum_erhoehtesRisiko = 8;

        /// <summary>
        /// Builds a new list of seven age bands on every call, so changes to one returned list do
        /// not affect later calls.
        /// </summary>
        public IListJN<PflegeriskoDaten> getPflegeriskoDaten()
        {
            IListJN<PflegeriskoDaten> daten = new ListJN<PflegeriskoDaten>();
            daten.add(new PflegeriskoDaten("60 - 65", 0.017m, 0.015m));
            daten.add(new PflegeriskoDaten("65 - 70", 0.028m, 0.024m));
            daten.add(new PflegeriskoDaten("70 - 75", 0.049m, 0.049m));
            daten.add(new PflegeriskoDaten("75 - 80", 0.085m, 0.103m));
            daten.add(new PflegeriskoDaten("80 - 85", 0.158m, 0.223m));
            daten.add(new PflegeriskoDaten("85 - 90", 0.269m, 0.397m));
            daten.add(new PflegeriskoDaten("90 und mehr", 0.389m, 0.688m));

            return daten;
        }

        public void setZeitraum_erhoehtesRisiko(int value)
        {
            int oldValue = zeitraum_erhoehtesRisiko;
            this.zeitraum_erhoehtesRisiko = value;
            // Setting the same value again raises no event.
            if (oldValue != zeitraum_erhoehtesRisiko)
            {
                doDataChangedEvent();
            }
        }

        public int getZeitraum_erhoehtesRisiko()
        {
            return zeitraum_erhoehtesRisiko;
        }

        /// <summary>
        /// Example: a monthly gap of 300 over the default 8 years gives 300 × 12 × 8 = 28,800. The
        /// customer's scenario must be a BIOSzenario, otherwise the cast throws.
        /// </summary>
        public decimal getPflegelueckeInsgesamt(int pflegestufe)
        {
            return ((BIOSzenario)(getKunde().getSzenario())).getPflegefall_I().getPflegelueckeMonatlichMitBestand()
                 * 12 * getZeitraum_erhoehtesRisiko();
        }

        protected override void cleanUp()
        {
        }

        public int Zeitraum_erhoehtesRisiko
        {
            get { return getZeitraum_erhoehtesRisiko(); }
            set { setZeitraum_erhoehtesRisiko(value); }
        }
    }
}
