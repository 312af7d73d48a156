/* Package */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

/* ChartDescriptionBarLine, Balken und Linien Diagramm
/* Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
 * -> Konsumenten arbeiten mit abgeleiteten Typen */

namespace Common_Base.Types.Chart
{
    /// <summary>
    /// Line items are kept apart from the bar items inherited from ChartDescriptionBar, so both
    /// lists must be filled.
    /// </summary>
    public class ChartDescriptionBarLine : ChartDescriptionBar
    {
        /* Attribute (private) */
        private IListJN<Types.ItemBarLine> itemsLine;


        /* Konstruktoren (public) */

        public ChartDescriptionBarLine()
        {
            itemsLine = new ListJN<Types.ItemBarLine>();
        }


        /* sonstige Methoden */

        public IListJN<Types.ItemBarLine> getItemsLine()
        {
            return itemsLine;
        }

        public void setItemsLine(IListJN<Types.ItemBarLine> itemsLine1)
        {
            itemsLine = itemsLine1;
        }
    }
}
