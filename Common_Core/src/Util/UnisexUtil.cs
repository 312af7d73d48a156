/*
 * Turns an expected date of death into an end date for unisex tariffs by moving it by a number of
 * months, then subtracting one year. The shift is applied only to contracts starting on or after a
 * cutoff date, and that cutoff is earlier for Riester pensions than for every other pension type.
 */
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_Base_Calc.Util;

namespace Common_Core.Util
{

	/// <summary>
	/// Shifts the expected date of death for unisex tariffs: later for men, earlier for others.
	/// </summary>
	public class UnisexUtil
	{
		public static DateTimeJN berechneUnisexEnddatum(Rententyp rententyp, DateTimeJN todesdatum, DateTimeJN versicherungsStartdatum, Geschlecht geschlecht, int unisexAnpassungsMonateGrundsaetzlich)
		{
			switch (rententyp)
			{
				case Rententyp.RIESTERRENTE:
					// Both branches return the shifted date one year earlier; this is the end
					// date.
					return berechneUnisexTodesDatumRiester(geschlecht, todesdatum, unisexAnpassungsMonateGrundsaetzlich, versicherungsStartdatum).addYears(-1);

				// Every pension type other than RIESTERRENTE lands here, not only NORMAL.
				default: //Rententyp.NORMAL
					// Example: a man starting in 2013 with a death date of 2080-06-15 and 6 months
					// gets 2080-12-15, which becomes 2079-12-15.
					return berechneUnisexTodesDatum(geschlecht, todesdatum, unisexAnpassungsMonateGrundsaetzlich, versicherungsStartdatum).addYears(-1);
			}
		}
		private static DateTimeJN berechneUnisexTodesDatum(Geschlecht geschlecht, DateTimeJN todesDatum, int unisexAnpassungsMonateGrundsaetzlich, DateTimeJN versicherungsStartdatum)
		{
			int unisexMonate = ermittleUnisexAnpassungsMonate(unisexAnpassungsMonateGrundsaetzlich, versicherungsStartdatum);
			if (geschlecht == Geschlecht.MANN)
				return todesDatum.addMonths(unisexMonate);
			else
				return todesDatum.addMonths(-unisexMonate);
		}
		private static DateTimeJN berechneUnisexTodesDatumRiester(Geschlecht geschlecht, DateTimeJN todesDatum, int unisexAnpassungsMonateGrundsaetzlich, DateTimeJN versicherungsStartdatum)
		{
			int unisexMonate = ermittletUnisexAnpassungsMonateRiester(unisexAnpassungsMonateGrundsaetzlich, versicherungsStartdatum);
			if (geschlecht == Geschlecht.MANN)
				return todesDatum.addMonths(unisexMonate);
			else
				return todesDatum.addMonths(-unisexMonate);
		}
		private static int ermittletUnisexAnpassungsMonateRiester(int unisexAnpassungsMonateGrundsaetzlich, DateTimeJN versicherungsStartdatum)
		{
			// vor 01.01.2006 hat es keinen Unisextarif gegeben
			if (versicherungsStartdatum.compareDate(new DateTimeJN(2006, 1, 1)) < 0)
				return 0;
			return unisexAnpassungsMonateGrundsaetzlich;
		}
		private static int ermittleUnisexAnpassungsMonate(int unisexAnpassungsMonateGrundsaetzlich, DateTimeJN versicherungsStartdatum)
		{

			// vor 21.12.2012 hat es keine Unisextarif gegeben.
			if (versicherungsStartdatum.compareDate(new DateTimeJN(2012, 12, 21)) < 0)
				return 0;
			return unisexAnpassungsMonateGrundsaetzlich;
		}
	}
}
