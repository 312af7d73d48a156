/*
 * Wraps a System.Drawing Color so XmlSerializer can store it as a single ColorValue string and a
 * property grid can edit it through ColorJNConverter. Implicit conversions let it stand in for a
 * Color in both directions.
 */
using System.Drawing;
using System.ComponentModel;
using System.Xml.Serialization;

namespace EvraRia.Drawing
{
    [TypeConverter(typeof(ColorJNConverter))]
    public class ColorJN
    {
        /// <summary>
        /// The component fields only feed ToString; conversions and XML use colorValue.
        /// </summary>
        private readonly int red;
        private readonly int green;
        private readonly int blue;
        private readonly int alpha = 255;

        private Color colorValue;

        /// <summary>
        /// Leaves colorValue at the default Color, which is Color.Empty, and the components at
        /// zero.
        /// </summary>
        public ColorJN()
        {
        }

        public ColorJN(int red, int green, int blue)
        {
            this.red = red;
            this.green = green;
            this.blue = blue;

            setColorValue(Color.FromArgb(red, green, blue));
        }

        public ColorJN(int alpha, int red, int green, int blue)
        {
            this.alpha = alpha;
            this.red = red;
            this.green = green;
            this.blue = blue;

            setColorValue(Color.FromArgb(alpha, red, green, blue));
        }

        /// <summary>
        /// Takes the components from the Color, while colorValue keeps the full Color including its
        /// alpha.
        /// </summary>
        private ColorJN(Color color)
        {
            this.red = color.R;
            this.green = color.G;
            this.blue = color.B;

            setColorValue(color);
        }

        public static implicit operator Color(ColorJN serializeableColor)
        {
            // A null wrapper converts to Color.White.
            if (serializeableColor == null)
            {
                return Color.White;
            }

            return serializeableColor.getColorValue();
        }

        public static implicit operator ColorJN(Color color)
        {
            return new ColorJN(color);
        }

        public void setColorValue(Color value)
        {
            this.colorValue = value;
        }

        public Color getColorValue()
        {
            return this.colorValue;
        }

        public Color toColor()
        {
            return getColorValue();
        }

        /// <summary>
        /// Example: new ColorJN(255, 0, 128) gives "[255,0,128]"; alpha is not shown.
        /// </summary>
        public string toString()
        {
            return "[" + red + "," + green + "," + blue + "]";
        }

        public override string ToString()
        {
            return "[" + red + "," + green + "," + blue + "]";
        }

        /// <summary>
        /// The string is the Color type converter's text form; the setter replaces only colorValue,
        /// not the component fields.
        /// </summary>
        [XmlElement("ColorValue")]
        [Browsable(false)]
        public string SerializeFontAttribute
        {
            get
            {

                return ColorXmlConverter.ConvertToString(this.getColorValue());
            }
            set
            {

                this.setColorValue(ColorXmlConverter.ConvertToFont(value));
            }
        }
    }
}
