/*
 * Turns decimals into display strings with group separators and a currency suffix or percent sign.
 * Several methods first round with MathUtilsJN.round (midpoint away from zero). Separators follow
 * the current culture.
 */
namespace EvraRia.Util
{
	public static class FormatJN
	{
		public static string EUROWert(this decimal inputVal) {
			return EUROWert(inputVal, "€");
		}

		public static string EUROWert(decimal inputVal, string strEURO) {
			// Rounds to whole units before formatting, so 1234.5 becomes 1235 and is shown as
			// "1,235 €".
			return string.Format("{0:#,##0 " + strEURO + "}", MathUtilsJN.round(inputVal, 0));
		}

		public static string EUROWertLongRound(this decimal inputVal) {
			return EUROWertLongRound(inputVal, "€");
		}

		public static string EUROWertLongRound(decimal inputVal, string strEURO) {
			// Rounds to whole units and then shows two decimals, so 12.345 appears as "12.00 €".
			return string.Format("{0:#,##0.00 " + strEURO + "}", MathUtilsJN.round(inputVal, 0));
		}

		public static string EUROWertLong(this decimal inputVal) {
			return EUROWertLong(inputVal, "€");
		}

		public static string EUROWertLong(decimal inputVal, string strEURO) {
			return string.Format("{0:#,##0.00 " + strEURO + "}", MathUtilsJN.round(inputVal, 2));
		}

		public static string WertLong(decimal inputVal) {
			return string.Format("{0:#,##0.00}", MathUtilsJN.round(inputVal, 2));
		}

		public static string ProzentWert(this decimal inputVal) {
			// The % specifier multiplies by 100, so 0.12345 is rounded to 0.1235 and shown as
			// "12.35 %".
			return string.Format("{0:#,##0.00 %}", MathUtilsJN.round(inputVal, 4));
		}

		public static string ProzentWertN1(this decimal inputVal) {
			// No rounding step; ".#" drops a zero decimal, so 0.12 shows as "12 %" and 0.1234 as
			// "12.3 %".
			return string.Format("{0:#,##0.# %}", inputVal);
		}

		public static string ProzentWert3(decimal inputVal) {
			return string.Format("{0:#,##0.000 %}", inputVal);
		}

		public static string ProzentWertShort(decimal inputVal) {
			return string.Format("{0:#,##0 %}", inputVal);
		}

		public static string NumericIntegerWert(decimal inputVal) {
			return string.Format("{0:#,##0}", inputVal);
		}

		public static string NumericIntegerWertN2(decimal inputVal) {
			return string.Format("{0:#,##0.00}", inputVal);
		}

		public static string NumericIntegerWertN4(decimal inputVal) {
			return string.Format("{0:#,##0.0000}", inputVal);
		}
	}
}
