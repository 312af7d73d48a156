/*
 * Small extension helpers that turn enum values into their names, format numbers as percent
 * strings and map zero to null.
 */
namespace SyraNor.IpML.Handler.Extension
{
    using System;

    internal static class GeneralExtension
    {
        public static string EnumName(this Enum eEnum)
        {
            // Enum.GetName returns null when the value is not a defined member, such as a cast
            // integer, and in that case NameIs returns false.
            string enumName = Enum.GetName(eEnum.GetType(), eEnum);

            return enumName;
        }

        public static bool NameIs(this Enum eEnum, string str)
        {
            string enumName = Enum.GetName(eEnum.GetType(), eEnum);

            if (enumName != null)
            {
                if (enumName.Equals(str, StringComparison.CurrentCultureIgnoreCase))
                {
                    return true;
                }
            }
            return false;
        }

        public static string ToPercentString(this short value)
        {
            string s = value.ToString() + "%";

            return s;
        }

        public static string ToPercentString(this double value)
        {
            // The value is converted to decimal, rounded to two places with midpoint-to-even and
            // formatted in the current culture, so 12.5 gives "12.5%" and 0.125 gives "0.12%".
            decimal ss = Math.Round(Convert.ToDecimal(value), 2);
            string s = ss.ToString() + "%";

            return s;
        }

        public static decimal? NullForZero(this decimal value)
        {
            decimal? val = null;
            // A decimal zero with any scale, such as 0.00, also compares equal to 0 and gives
            // null.
            if (value != 0)
            {
                val = value;
            }
            return val;
        }

        public static decimal? NullForZero(this int value)
        {
            decimal? val = null;
            if (value != 0)
            {
                val = value;
            }
            return val;
        }
    }
}
