/*
 * Wraps a System.Drawing Font so XmlSerializer can store it as one FontValue string and a property
 * grid can edit it through FontJNConverter; implicit conversions go both ways.
 */
using System.Drawing;
using System.ComponentModel;
using System.Xml.Serialization;

namespace EvraRia.Drawing
{
    [TypeConverter(typeof(FontJNConverter))]
    public class FontJN 
    {
        private Font fontValue;

        /// <summary>
        /// Starts with no font; the FontValue getter then yields null.
        /// </summary>
        public FontJN()
        {
            setFontValue(null);
        }

       

        public FontJN(Font font)
        {
            setFontValue(font);
        }

        /// <summary>
        /// Builds a regular-style font measured in points with character set 0.
        /// </summary>
        public FontJN(string familyName, float size)
            :this(new Font(familyName, size, FontStyle.Regular, GraphicsUnit.Point, 0))
        {
        }

        public static implicit operator Font(FontJN serializeableFont)
        {
            if (serializeableFont == null)
            {
                return null;
            }
            return serializeableFont.getFontValue();
        }

        public static implicit operator FontJN(Font font)
        {
            return new FontJN(font);
        }


        public void setFontValue(Font value)
        {
            this.fontValue = value;
        }

        public Font getFontValue()
        {
            return this.fontValue;
        }

        /// <summary>
        /// The text is produced and parsed by FontXmlConverter; text that cannot be parsed leaves
        /// the font null.
        /// </summary>
        [XmlElement("FontValue")]
        [Browsable(false)]
        public string SerializeFontAttribute
        {
            get
            {
                return FontXmlConverter.convertToString(this.getFontValue());
            }
            set
            {
                this.setFontValue(FontXmlConverter.convertToFont(value));
            }
        }
    }
}
