/* Package */
using EvraRia.Drawing;

namespace Common_Base.Types.Chart.Types
{
    /* Berechnungsobjekt für ein Balkenlinien-Diagramm-Item 
     * Oberklasse: ItemBar */
    public class ItemBarLine : ItemBar
    {
        /* Attribute (private) */
        private decimal[] valuesLine;
        /// <summary>
        /// Together with valuesLine, these add a second series with its own colour and label next
        /// to the values, colour and label from ItemBar. ItemBarLine declares no constructor, so
        /// all three start null until their setters run.
        /// </summary>
        private ColorJN colorLine;
        private string labelLine;


        /* sonstige Methoden (public) */

        public decimal[] getValuesLine()
        {
            // Returns the stored array itself, so editing its elements changes the item.
            return valuesLine;
        }

        public void setValuesLine(decimal[] valuesLine1)
        {
            valuesLine = valuesLine1;
        }

        public ColorJN getColorLine()
        {
            return colorLine;
        }

        public void setColorLine(ColorJN colorLine1)
        {
            colorLine = colorLine1;
        }

        public string getLabelLine()
        {
            return labelLine;
        }

        public void setLabelLine(string labelLine1)
        {
            labelLine = labelLine1;
        }
    }
}
