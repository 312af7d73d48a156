using System.IO;
using System.Text.RegularExpressions;

namespace EvraRia.Util
{
	public class StringUtilJN
	{

		/// <summary>
		/// Entfernt alle ungültigen Zeichen im Dateinamen und gibt diesen zurück.
		/// </summary>
		/// <param name="value"> Dateiname </param>
		/// <returns> Dateiname, der nur noch gültige Zeichen enthält. </returns>
		public static string replaceInvalidCharacters(string value)
		{
			// Builds a character class of every character that is invalid in a file name. Escaping
			// keeps regex metacharacters literal inside the brackets.
			string invalidChars = new string(Path.GetInvalidFileNameChars());
			Regex rgx = new Regex($"[{Regex.Escape(invalidChars)}]");
			value = rgx.Replace(value, string.Empty);
			return value;
		}

		
		public static int length(string str)
		{
			return str.Length;
		}
		
		public static bool isNullOrEmpty(string str)
		{
			return string.IsNullOrEmpty(str);
		}
		
		public static string replaceAll(string str, string oldValue, string newValue)
		{
			return str.Replace(oldValue, newValue);
		}
		
		/// <summary>
		/// Null-safe ordinal equality. Two nulls are equal; one null is unequal.
		/// </summary>
		public static bool equals(string value1, string value2)
		{
			if (value1 != null)
				return value1.Equals(value2);
			return value2 == null;
		}

		/**
		 * <pre>
		 * Vergleicht zwei Strings lexiographisch gemäss Unicode-Wert. Diese Methode ist case-sensitive.
		 * </pre>
		 *
		 * @param str1 Der String mit welchem verglichen wird.
		 * @param str2 Der zweite String
		 * @return Zero, wenn str1 lexiographisch gleich ist durch diesen String
		 *         Ein Integer > 0, wenn str1 lexiographisch grösser ist als str2
		 *         Ein Integer < 0, wenn str1 lexiographisch kleiner ist als str2
		 */
		public static int compare(string value1, string value2)
		{
			// Throws when value1 is null. CompareTo uses the current culture, not ordinal order.
			return value1.CompareTo(value2);
		}
	}
}
