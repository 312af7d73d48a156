/* Package */
using EvraRia.Drawing;

/* Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung 
 * -> Konsumenten arbeiten mit abgeleiteten Typen */

namespace Common_Base.Types.Chart.Types
{
    /** Legend, Anzeigen einer Legde bei allen Diagrammen, Typ Type */
    public class Legend
    {
        /* Attribute (private) */
        private bool showLegend = true;
        /// <summary>
        /// reverseLegendOrder defaults to false while showLegend defaults to true, so a new Legend
        /// is shown in normal order.
        /// </summary>
        private bool reverseLegendOrder;
        /// <summary>
        /// Each Legend creates its own default font (Arial at size 9) and its own colour object, so
        /// these objects are not shared between Legend instances.
        /// </summary>
        private FontJN legendFont = new FontJN("Arial", 9f);
        private ColorJN legendFontColor = new ColorJN(0, 0, 0);
        /// <summary>
        /// Placement defaults to BOTTOM.
        /// </summary>
        private Enums.LegendPlacement legendPlacement = Enums.LegendPlacement.BOTTOM;
        /// <summary>
        /// Two columns by default. setLegendNumColumns stores any int, zero and negatives included,
        /// without checking.
        /// </summary>
        private int legendNumColumns = 2;

        /* sonstige Methoden (public) */

        public bool isShowLegend()
        {
            return showLegend;
        }

        public void setShowLegend(bool showLegend1)
        {
            showLegend = showLegend1;
        }

        public bool isReverseLegendOrder()
        {
            return reverseLegendOrder;
        }

        public void setReverseLegendOrder(bool reverseLegendOrder1)
        {
            reverseLegendOrder = reverseLegendOrder1;
        }

        /// <summary>
        /// Getters return the held font and colour objects, not copies, and setters store the
        /// reference given, including null.
        /// </summary>
        public FontJN getLegendFont()
        {
            return legendFont;
        }

        public void setLegendFont(FontJN legendFont1)
        {
            legendFont = legendFont1;
        }

        public ColorJN getLegendFontColor()
        {
            return legendFontColor;
        }

        public void setLegendFontColor(ColorJN legendFontColor1)
        {
            legendFontColor = legendFontColor1;
        }

        public Enums.LegendPlacement getLegendPlacement()
        {
            return legendPlacement;
        }

        public void setLegendPlacement(Enums.LegendPlacement legendPlacement1)
        {
            legendPlacement = legendPlacement1;
        }

        public int getLegendNumColumns()
        {
            return legendNumColumns;
        }

        public void setLegendNumColumns(int legendNumColumns1)
        {
            legendNumColumns = legendNumColumns1;
        }
    }
}
