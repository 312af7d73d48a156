/* Package */
using EvraRia.Drawing;

namespace Common_Base.Types.Chart.Types
{
    /** ItemBar, einfache Balkendiagramm-Item
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung */
    public class ItemBar : ItemBase
    {
        /* Attribute (private) */
        private decimal[] valuesX;
        private string group;


        /* Konstruktoren (public) */

        public ItemBar()
        {
        }

        /// <summary>
        /// Chains to the full constructor with a null group.
        /// </summary>
        public ItemBar(ColorJN color, string label, decimal[] values) : this(color, label, values, null)
        {
        }

        /// <summary>
        /// The values array is stored by reference, not copied.
        /// </summary>
        public ItemBar(ColorJN color, string label, decimal[] values, string group)
        {
            setColor(color);
            setLabel(label);
            setValuesX(values);
            setGroup(group);
        }


        /* sonstige Methoden (public) */

        public decimal[] getValuesX()
        {
            return valuesX;
        }

        public void setValuesX(decimal[] valuesX1)
        {
            valuesX = valuesX1;
        }

        public string getGroup()
        {
            return group;
        }

        public void setGroup(string group)
        {
            this.group = group;
        }
    }
}
