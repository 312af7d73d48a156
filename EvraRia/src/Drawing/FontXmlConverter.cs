/*
 * Converts a Font to and from its text form with the Font type converter, returning null instead
 * of throwing when there is no font or conversion fails.
 */
using System;
using System.Drawing;
using System.ComponentModel;

namespace EvraRia.Drawing
{
    public class FontXmlConverter
    {

        public static string convertToString(Font font)
        {
            try
            {
                // A null font is answered with null without asking the converter.
                if (font != null) {
                    TypeConverter tc = TypeDescriptor.GetConverter(typeof(Font));
                    return tc.ConvertToString(font);
                }
                return null;
            }
            catch
            {
            }
            return null;
        }

        public static Font convertToFont(string fontString)
        {
            try
            {
                TypeConverter tc = TypeDescriptor.GetConverter(typeof(Font));
                System.Object o = tc.ConvertFromString(fontString);
                return (Font)o;
            }
            catch
            {
            }
            // Any parse failure yields null.
            return null;
        }
    }
}
