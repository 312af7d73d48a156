using System;

namespace Common_UI.Util
{
	/// <summary>
	/// Checks an IBAN by its structure and its ISO 13616 check digits (mod 97).
	/// </summary>
	public static class IbanUtil
	{
		/// <summary>
		/// True when the IBAN (blanks allowed) has a country code, two check digits and an
		/// account part of letters and digits, 15 to 34 characters in all, and its mod-97
		/// remainder is 1; e.g. "DE89 3704 0044 0532 0130 00" is valid.
		/// </summary>
		public static bool isIban(string iban)
		{
			if (iban == null)
			{
				return false;
			}

			string value = iban.Replace(" ", string.Empty).ToUpperInvariant();
			if (value.Length < 15 || value.Length > 34
				|| !char.IsLetter(value[0]) || !char.IsLetter(value[1])
				|| !char.IsDigit(value[2]) || !char.IsDigit(value[3]))
			{
				return false;
			}

			// The first four characters go to the end; each letter counts as 10 (A) to 35 (Z).
			string rearranged = value.Substring(4) + value.Substring(0, 4);
			int rest = 0;
			foreach (char c in rearranged)
			{
				int digitValue;
				if (c >= '0' && c <= '9')
				{
					digitValue = c - '0';
					rest = (rest * 10 + digitValue) % 97;
				}
				else if (c >= 'A' && c <= 'Z')
				{
					digitValue = c - 'A' + 10;
					rest = (rest * 100 + digitValue) % 97;
				}
				else
				{
					return false;
				}
			}

			return rest == 1;
		}
	}
}
