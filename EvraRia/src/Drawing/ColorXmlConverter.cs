/*
 * Converts a Color to and from text with the Color type converter, turning any failure into a
 * fallback value rather than an exception.
 */
using System;
using System.Drawing;
using System.ComponentModel;

namespace EvraRia.Drawing
{
    public class ColorXmlConverter
    {

        public static string ConvertToString(Color color)
        {
            try
            {
                TypeConverter tc = TypeDescriptor.GetConverter(typeof(Color));
                return tc.ConvertToString(color);
            }
            catch
            {
            }
            // Any conversion error ends here, returning null.
            return null;
        }

        public static Color ConvertToFont(string colorString)
        {
            try
            {
                TypeConverter tc = TypeDescriptor.GetConverter(typeof(Color));
                System.Object o = tc.ConvertFromString(colorString);
                return (Color)o;
            }
            catch
            {
            }
            // Reached on any parse error; unreadable text becomes Color.White.
            return Color.White;
        }
    }
}
