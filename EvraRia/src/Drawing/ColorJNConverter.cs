/*
 * Lets a property grid show a ColorJN as text and expand it into its properties. ConvertTo turns a
 * ColorJN into the string form of its Color; other conversions go to the base converter.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Xml.Serialization;

namespace EvraRia.Drawing
{
    public class ColorJNConverter : ExpandableObjectConverter
    {

        /// <summary>
        /// Reports ColorJN as a target type, while ConvertTo itself only builds strings and passes
        /// other targets to the base class.
        /// </summary>
        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
        {
            if (destinationType == typeof(ColorJN))
                return true;

            return base.CanConvertTo(context, destinationType);

        }
        public override object ConvertTo(ITypeDescriptorContext context,
            System.Globalization.CultureInfo culture, object value, Type destinationType)
        {
            if (destinationType == typeof(string) && value is ColorJN)
            {
                ColorJN colorJN = (ColorJN)value;

                ColorConverter colorConverter = new ColorConverter();
                return colorConverter.ConvertToString(colorJN.getColorValue());
            }
            return base.ConvertTo(context, culture, value, destinationType);
        }

        /// <summary>
        /// Returns the properties of the ColorJN instance itself, filtered by the given attributes.
        /// </summary>
        public override PropertyDescriptorCollection GetProperties(
            ITypeDescriptorContext context, object value, Attribute[] filter)
        {
            return TypeDescriptor.GetProperties(value, filter);
        }

        public override bool GetPropertiesSupported(ITypeDescriptorContext context)
        {
            return true;
        }
    }
}
