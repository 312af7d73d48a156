/* Package */
using EvraRia.Drawing;

namespace Common_Base.Types.Chart.Types
{
    /* ItemBase, Item, Oberklasse, für alle Items (Type) */
    public class ItemBase
    {
        /* Attribute (private) */
        private string label;
        /// <summary>
        /// Label and color have no defaults and stay null until set.
        /// </summary>
        private ColorJN color;


        /* sonstige Methoden (public) */

        public string getLabel()
        {
            return label;
        }

        public void setLabel(string label1)
        {
            label = label1;
        }

        public ColorJN getColor()
        {
            return color;
        }

        public void setColor(ColorJN color1)
        {
            color = color1;
        }
    }
}
