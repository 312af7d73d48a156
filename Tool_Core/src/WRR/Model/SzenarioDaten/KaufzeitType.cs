/*
 * Holds a text paired with a KaufzeitEnum value. The Java-style get/set methods and the Text and
 * Value properties read and write the same two fields, so a change made through either style is
 * seen by the other.
 */
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.WRR.Model.SzenarioDaten
{
    public class KaufzeitType
    {
        private string text;
        private KaufzeitEnum value;
        public void setText(string value1)
        {
            this.text = value1;
        }

        public string getText()
        {
            return text;
        }

        public void setValue(KaufzeitEnum value1)
        {
            this.value = value1;
        }

        public KaufzeitEnum getValue()
        {
            return value;
        }
        public string Text
        {
            get { return text; }
            set { text = value; }
        }
        public KaufzeitEnum Value
        {
            get { return value; }
            // Inside this setter, the bare name value is the incoming parameter, so this. is
            // needed to reach the field; in the getter above, value refers to the field.
            set { this.value = value; }
        }
    }
}
