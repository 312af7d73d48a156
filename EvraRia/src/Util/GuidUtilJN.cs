/*
 * Returns a new random Guid as a string, in the default form or in a given format specifier.
 */
using System;

namespace EvraRia.Util
{
	public class GuidUtilJN
	{
		public static string getNewGuid()
		{
			return Guid.NewGuid().ToString();
		}

		public static string getNewGuid(string format)
		{
			return Guid.NewGuid().ToString(format);
		}
	}
}
