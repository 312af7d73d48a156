/*
 * Compares two decimals with CompareTo, giving a negative, zero or positive result.
 */
namespace EvraRia.Util
{
	public class DecimalUtilJN
	{
		public static int compare(decimal comp1,decimal comp2)
		{
			return comp1.CompareTo(comp2);
		}
	}
}
