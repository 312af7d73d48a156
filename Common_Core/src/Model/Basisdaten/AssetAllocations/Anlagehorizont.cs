/*
 * Groups five asset classes for one investment-horizon type. Both constructors create five empty
 * Asset objects, so the getters return non-null values unless a setter or property is given null.
 * Clone is deep: it copies the horizon type and clones each class through Asset.Clone, so changes
 * to a clone leave the original untouched. The get/set methods and the properties share the same
 * fields.
 */
using System;

using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Basisdaten.AssetAllocations
{
	[Serializable]
	public class Anlagehorizont : ICloneable
	{
		private AnlagehorizontType anlagehorizontType;

		private Asset klasse1;

		private Asset klasse2;

		private Asset klasse3;

		private Asset klasse4;

		private Asset klasse5;

		/// <summary>
		/// Leaves the horizon type at its enum default.
		/// </summary>
		public Anlagehorizont()
		{
			klasse1 = new Asset();
			klasse2 = new Asset();
			klasse3 = new Asset();
			klasse4 = new Asset();
			klasse5 = new Asset();
		}

		public Anlagehorizont(AnlagehorizontType value)
		{
			this.anlagehorizontType = value;
			klasse1 = new Asset();
			klasse2 = new Asset();
			klasse3 = new Asset();
			klasse4 = new Asset();
			klasse5 = new Asset();
		}

		public void setAnlagehorizontType(AnlagehorizontType value)
		{
			this.anlagehorizontType = value;
		}

		public AnlagehorizontType getAnlagehorizontType()
		{
			return anlagehorizontType;
		}

		public void setKlasse1(Asset value)
		{
			this.klasse1 = value;
		}

		public Asset getKlasse1()
		{
			return klasse1;
		}

		public void setKlasse2(Asset value)
		{
			this.klasse2 = value;
		}

		public Asset getKlasse2()
		{
			return klasse2;
		}

		public void setKlasse3(Asset value)
		{
			this.klasse3 = value;
		}

		public Asset getKlasse3()
		{
			return klasse3;
		}

		public void setKlasse4(Asset value)
		{
			this.klasse4 = value;
		}

		public Asset getKlasse4()
		{
			return klasse4;
		}

		public void setKlasse5(Asset value)
		{
			this.klasse5 = value;
		}

		public Asset getKlasse5()
		{
			return klasse5;
		}

		/// <summary>
		/// Every class must be non-null here, since Clone is called on each one; a null set through
		/// a setter makes this throw.
		/// </summary>
		public object Clone()
		{
			var anlagehorizont = new Anlagehorizont(this.getAnlagehorizontType());
			anlagehorizont.setKlasse1((Asset)this.getKlasse1().Clone());
			anlagehorizont.setKlasse2((Asset)this.getKlasse2().Clone());
			anlagehorizont.setKlasse3((Asset)this.getKlasse3().Clone());
			anlagehorizont.setKlasse4((Asset)this.getKlasse4().Clone());
			anlagehorizont.setKlasse5((Asset)this.getKlasse5().Clone());

			return anlagehorizont;
		}

		/// <summary>
		/// Same field as getAnlagehorizontType and setAnlagehorizontType.
		/// </summary>
		public AnlagehorizontType AnlagehorizontType
		{
			get { return this.anlagehorizontType; }
			set { this.anlagehorizontType = value; }
		}

		public Asset Klasse1
		{
			get { return this.klasse1; }
			set { this.klasse1 = value; }
		}

		public Asset Klasse2
		{
			get { return this.klasse2; }
			set { this.klasse2 = value; }
		}

		public Asset Klasse3
		{
			get { return this.klasse3; }
			set { this.klasse3 = value; }
		}

		public Asset Klasse4
		{
			get { return this.klasse4; }
			set { this.klasse4 = value; }
		}

		public Asset Klasse5
		{
			get { return this.klasse5; }
			set { this.klasse5 = value; }
		}
	}
}
