/* Package */
using Common_Base.Types.Chart.Types;

namespace Common_Base.Types.Chart
{
    /** ChartDescriptionBase, Oberklasse für alle Diagrammbeschreibungen
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung
     * -> Konsumenten arbeiten mit abgeleiteten Typen */
    public class ChartDescriptionBase
    {
        /* Attribute (private) */
        private int width = 600;
        /// <summary>
        /// The default size is 600 wide by 450 high. setWidth and setHeight store any int,
        /// including zero or negative values, without checking.
        /// </summary>
        private int height = 450;

        /// <summary>
        /// headLine starts empty rather than null.
        /// </summary>
        private string headLine = string.Empty;

        /// <summary>
        /// style and legend are created in the constructor, so a new description has default
        /// styling and a visible legend. Their setters store whatever reference they get, null
        /// included.
        /// </summary>
        private Style style;
        private Legend legend;


        /* Konstruktoren (public) */

        public ChartDescriptionBase()
        {
            style = new Style();
            legend = new Legend();
        }


        /* sonstige Methoden */

        public int getWidth()
        {
            return width;
        }

        public void setWidth(int width1)
        {
            width = width1;
        }

        public int getHeight()
        {
            return height;
        }

        public void setHeight(int height1)
        {
            height = height1;
        }

        public string getHeadLine()
        {
            return headLine;
        }

        public void setHeadLine(string headLine1)
        {
            headLine = headLine1;
        }

        /// <summary>
        /// Returns the held instance, not a copy, so changes the caller makes to it alter this
        /// description directly.
        /// </summary>
        public Style getStyle()
        {
            return style;
        }

        public void setStyle(Style style1)
        {
            style = style1;
        }

        public Legend getLegend()
        {
            return legend;
        }

        public void setLegend(Legend legend1)
        {
            legend = legend1;
        }
    }
}
