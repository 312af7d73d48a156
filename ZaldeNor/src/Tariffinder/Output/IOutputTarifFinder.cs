using EvraRia.Collection.Interfaces;

namespace ZaldeNor.Tariffinder.Output
{
    /// <summary>
    /// Interface für die Outputparameter des Tariffinders
    /// </summary>
    public interface IOutputTarifFinder
    {

        /// <summary>
        /// The ranked list and the maximum count are written together.
        /// </summary>
        void setTarifListe(IListJN<Tarif> value);

        IListJN<Tarif> getTarifListe();

        void setMaxAnzahlTarife(int value);

        int getMaxAnzahlTarife();


    }
}
