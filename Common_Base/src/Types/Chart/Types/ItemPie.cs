/* Package */
using EvraRia.Drawing;

namespace Common_Base.Types.Chart.Types
{
    /** ItemPie, Kreisdiagramm-Item
     * Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung */
    public class ItemPie : ItemBase
    {
        /* Attribute (private) */
        private decimal value;

        /* Konstruktoren (public) */

        public ItemPie()
        {
        }

        /// <summary>
        /// Sets the same fields the setters set.
        /// </summary>
        public ItemPie(ColorJN color, string label, decimal value)
        {
            setColor(color);
            setLabel(label);
            setValue(value);
        }

        /* sonstige Methoden (public) */

        public decimal getValue()
        {
            return value;
        }

        public void setValue(decimal value1)
        {
            value = value1;
        }
    }
}
