using System;

namespace EvraRia.Util
{
	public static class MathUtilsJN
	{
		/**
		 * Rundet den Wert auf 2 Nachkommastellen nach mathematischen Gesetzen
		 * @param value der zu rundende Wert
		 * @return der gerundete Wert
		 */
		public static decimal roundDefault(this decimal value)
		{
			return Math.Round(value, 2, MidpointRounding.AwayFromZero);
		}

		/**
		 * Rundet den Wert auf x Nachkommastellen nach mathematischen Gesetzen
		 * @param value der zu rundende Wert
		 * @param scale die Anzahl der Nachkommastellen
		 * @return der gerundete Wert
		 */
		public static decimal round(decimal value, int scale)
		{
			return Math.Round(value, scale, MidpointRounding.AwayFromZero);
		}

		/// <summary>
		/// Always rounds up to cents: 1.231 gives 1.24, and -1.239 gives -1.23.
		/// </summary>
		public static decimal roundUp(decimal value)
		{
			return Math.Ceiling(value * 100) / 100;
		}

		/// <summary>
		/// Always rounds down to cents: 1.239 gives 1.23, and -1.231 gives -1.24.
		/// </summary>
		public static decimal roundOff(decimal value)
		{
			return Math.Floor(value * 100) / 100;
		}

		/// <summary>
		/// Returns value unchanged; scale is ignored.
		/// </summary>
		public static decimal roundOff(decimal value, int scale)
		{
			return value;
		}

		public static decimal roundOffPercent(decimal value)
		{
			// Rounds down to 4 places, so 0.12349 gives 0.1234.
			return Math.Floor(value * 10000) / 10000;
		}


		/// <summary>
		/// Rounds wert to a multiple of rundungswert; a rundungswert of 0 throws. Exact multiples
		/// stay as they are. With immerAufrunden, 101 by 50 gives 150. Otherwise it rounds half
		/// away from zero, so 125 by 50 gives 150.
		/// </summary>
		public static decimal roundWithValue(decimal wert, int rundungswert, bool immerAufrunden)
		{
			decimal amount = 0;
			if (wert % rundungswert == 0)
			{
				amount = wert;
			}
			else
			{
				if (immerAufrunden)
				{
					// Goes through double, so decimals with more digits than double can hold may
					// lose precision.
					amount = (decimal)(Math.Floor((double)(wert / rundungswert)) + 1) * rundungswert;
				}
				else
				{
					amount = Math.Round(wert / rundungswert, MidpointRounding.AwayFromZero) * rundungswert;
				}
			}

			return amount;
		}

		public static decimal multiply(decimal value1, decimal value2)
		{
			return value1 * value2;
		}

		public static decimal divide(decimal value1, decimal value2)
		{
			return value1 / value2;
		}
	}
}
