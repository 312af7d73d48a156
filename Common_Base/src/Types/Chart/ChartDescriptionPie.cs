/* Package */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Types.Chart
{
    /** ChartDescriptionPie, Kreisdiagrammt  
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung */
    public class ChartDescriptionPie : ChartDescriptionBase
    {
        /* Attribute (private) */
        private bool donutStyle;
        /// <summary>
        /// donutStyle and showArrowLabels both default to false.
        /// </summary>
        private bool showArrowLabels;
        private IListJN<Types.ItemPie> items;


        /* Konstruktoren (public) */

        public ChartDescriptionPie()
        {
            // The list starts empty. getItems hands out this same list, so slices are added to it
            // directly, and setItems replaces it outright.
            items = new ListJN<Types.ItemPie>();
        }


        /* sonstige Methoden */

        public IListJN<Types.ItemPie> getItems()
        {
            return items;
        }

        public void setItems(IListJN<Types.ItemPie> items1)
        {
            items = items1;
        }

        public bool isDonutStyle()
        {
            return donutStyle;
        }

        /// <summary>
        /// This flag is kept apart from the donut flag in the Style reached through getStyle;
        /// neither setter updates the other.
        /// </summary>
        public void setDonutStyle(bool donutStyle)
        {
            this.donutStyle = donutStyle;
        }

        public bool isShowArrowLabels()
        {
            return showArrowLabels;
        }

        public void setShowArrowLabels(bool showArrowLabels)
        {
            this.showArrowLabels = showArrowLabels;
        }
    }
}
