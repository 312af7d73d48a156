/*
 * Holds the result of one tariff search: CalculatorTarifFinder appends Tarif objects to the list
 * from getTarifListe and stores a count through setMaxAnzahlTarife. The constructor starts with an
 * empty ListJN, and maxAnzahlTarife stays 0 until it is set.
 */
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace ZaldeNor.Tariffinder.Output
{
    public class OutputTarifFinder : IOutputTarifFinder
    {
        private IListJN<Tarif> tarifListe;
        private int maxAnzahlTarife;

        public OutputTarifFinder()
        {
            this.setTarifListe(new ListJN<Tarif>());
        }

        public void setTarifListe(IListJN<Tarif> value)
        {
            this.tarifListe = value;
        }

        public IListJN<Tarif> getTarifListe()
        {
            return this.tarifListe;
        }

        public void setMaxAnzahlTarife(int value){
            this.maxAnzahlTarife = value;
        }

        public int getMaxAnzahlTarife()
        {
            return this.maxAnzahlTarife;
        }
    }
}
