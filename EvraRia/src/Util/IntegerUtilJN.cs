/*
 * Int helpers: comparison, conversion to text, and parsing that is lenient about format.
 */
using System;

namespace EvraRia.Util
{
	public class IntegerUtilJN
	{
		public static int compare(int comp1,int comp2)
		{
			return comp1.CompareTo(comp2);
		}

		public static string toString(int value)
		{
			return Convert.ToString(value);
		}

		public static int toInteger(string value)
		{
			try {
				return Convert.ToInt32(value);
			}
			catch (FormatException) {
				// Non-numeric text gives 0, and a null string also gives 0 through Convert. An
				// OverflowException is not caught.
				return 0;
			}
		}
	}
}
