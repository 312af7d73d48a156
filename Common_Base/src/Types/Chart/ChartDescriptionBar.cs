/* Package */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Types.Chart
{
    /** ChartDescriptionBar, Objekt der Klasse hält Daten zur Erstellung eines Balkendiagramms
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
     * -> Konsumenten arbeiten mit abgeleiteten Typen */
    public class ChartDescriptionBar : ChartDescriptionBase
    {
        /* Attribute (private) */
        private string[] labelsX;

        /// <summary>
        /// Items is created empty, but labelsX has no default, so getLabelsX and getSizeX need
        /// setLabelsX to be called first.
        /// </summary>
        private IListJN<Types.ItemBar> items;
        private Types.StyleBar styleBar;


        /* Konstruktoren (public) */

        public ChartDescriptionBar()
        {
            items = new ListJN<Types.ItemBar>();
            styleBar = new Types.StyleBar();
        }

        /* sonstige Methoden (public) */

        public IListJN<Types.ItemBar> getItems()
        {
            return items;
        }

        public void setItems(IListJN<Types.ItemBar> items1)
        {
            items = items1;
        }

        public Types.StyleBar getStyleBar()
        {
            return styleBar;
        }

        public void setStyleBar(Types.StyleBar styleBar1)
        {
            styleBar = styleBar1;
        }

        public IListJN<string> getLabelsX()
        {
            // A new list is built on each call, so changes to the returned list do not reach
            // labelsX.
            return new ListJN<string>(labelsX);
        }

        public void setLabelsX(string[] value)
        {
            labelsX = value;
        }

        /// <summary>
        /// X counts the labels and Y counts the items; the two are not checked against each other
        /// or against each item's value count.
        /// </summary>
        public int getSizeX()
        {
            return labelsX.Length;
        }

        public int getSizeY()
        {
            return items.size();
        }
    }
}
