/*
 * Lets a property grid show a FontJN as text and expand it into its properties. Only conversion to
 * string is handled here: the wrapped Font goes through FontConverter, and other targets fall to
 * the base converter.
 */
using System;
using System.Xml.Schema;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Drawing;

namespace EvraRia.Drawing
{
    public class FontJNConverter : ExpandableObjectConverter
    {

        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
        {
            if (destinationType == typeof(FontJN))
                return true;

            return base.CanConvertTo(context, destinationType);

        }
        public override object ConvertTo(ITypeDescriptorContext context,
            System.Globalization.CultureInfo culture, object value, Type destinationType)
        {
            if (destinationType == typeof(string) && value is FontJN)
            {
                FontJN fontJN = (FontJN)value;

                FontConverter fontConverter = new FontConverter();
                return fontConverter.ConvertToString(fontJN.getFontValue());
            }
            return base.ConvertTo(context, culture, value, destinationType);
        }

        /// <summary>
        /// Returns the FontJN instance's own properties, filtered by the given attributes, so the
        /// grid lists them under the expanded entry.
        /// </summary>
        public override PropertyDescriptorCollection GetProperties(
            ITypeDescriptorContext context, object value, Attribute[] filter)
        {
            return TypeDescriptor.GetProperties(value, filter);
        }

        /// <summary>
        /// True tells the grid that GetProperties can be called to expand the value.
        /// </summary>
        public override bool GetPropertiesSupported(ITypeDescriptorContext context)
        {
            return true;
        }
    }
}
