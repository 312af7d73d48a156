/*
 * Holds two yes/no choices and one free-text field for a multiple-agent record. Each value can be
 * reached through a set/is/get method pair and through a C# property, and both use the same
 * backing field. Both flags start as true and the text starts empty. Clone copies all three values
 * into a new instance.
 */
using System;
using EvraRia.Util;
namespace Common_Core.Model.Beraterdaten
{
	[Serializable]
	public class Mehrfachagent : System.ICloneable
	{
		/// <summary>
		/// Defaults to true, so a new instance, or a clone of an untouched one, reports this choice
		/// as selected until it is set.
		/// </summary>
		private bool rdbKundenInformationNichtAusschliesslich = true;
		private bool rdbVertretungAusschliesslich = true;
		/// <summary>
		/// Starts empty rather than null, but the setter and the property accept any value,
		/// including null.
		/// </summary>
		private string gesellschaftenNichtAusschliesslichVertreten = string.Empty;

		public Mehrfachagent()
		{
		}

		public void setRadioButtonKundenInformationNichtAusschliesslich(bool value)
		{
			rdbKundenInformationNichtAusschliesslich = value;
		}

		public bool isRadioButtonKundenInformationNichtAusschliesslich()
		{
			return rdbKundenInformationNichtAusschliesslich;
		}

		public void setRadioButtonVertretungAusschliesslich(bool value)
		{
			rdbVertretungAusschliesslich = value;
		}

		public bool isRadioButtonVertretungAusschliesslich()
		{
			return rdbVertretungAusschliesslich;
		}

		public void setGesellschaftenNichtAusschliesslichVertreten(string value)
		{
			gesellschaftenNichtAusschliesslichVertreten = value;
		}

		public string getGesellschaftenNichtAusschliesslichVertreten()
		{
			return gesellschaftenNichtAusschliesslichVertreten;
		}

		/// <summary>
		/// Copies each field through its accessor into a fresh instance. A field added later must
		/// be copied here too, or every clone will carry the default from the field initializer
		/// instead.
		/// </summary>
		public System.Object Clone()
		{
			Mehrfachagent mfa = new Mehrfachagent();

			mfa.setRadioButtonKundenInformationNichtAusschliesslich(isRadioButtonKundenInformationNichtAusschliesslich());
			mfa.setRadioButtonVertretungAusschliesslich(isRadioButtonVertretungAusschliesslich());
			mfa.setGesellschaftenNichtAusschliesslichVertreten(getGesellschaftenNichtAusschliesslichVertreten());

			return mfa;
		}

		/// <summary>
		/// Reads and writes the same field as the set/is method pair above, so a change made
		/// through one is seen through the other.
		/// </summary>
		public bool RadioButtonKundenInformationNichtAusschliesslich
		{
			set
			{
				rdbKundenInformationNichtAusschliesslich = value;
			}
			get
			{
				return rdbKundenInformationNichtAusschliesslich;
			}
		}


		public bool RadioButtonVertretungAusschliesslich
		{
			set
			{
				rdbVertretungAusschliesslich = value;
			}
			get
			{
				return rdbVertretungAusschliesslich;
			}
		}


		public string GesellschaftenNichtAusschliesslichVertreten
		{
			set
			{
				gesellschaftenNichtAusschliesslichVertreten = value;
			}
			get
			{
				return gesellschaftenNichtAusschliesslichVertreten;
			}
		}

	}

}
