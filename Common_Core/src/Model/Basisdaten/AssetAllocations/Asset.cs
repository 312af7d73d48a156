/*
 * Holds the shares of five fund and insurance categories within one asset class; all start at 0.
 * getKlassenSumme adds the five shares, and Clone copies them into a new instance. The get/set
 * methods and the properties read and write the same fields.
 */
using System;

namespace Common_Core.Model.Basisdaten.AssetAllocations
{
	[Serializable]
	public class Asset : ICloneable
	{
		private decimal anteilAktienfonds;

		private decimal anteilRentenfonds;

		private decimal anteilOffeneImmobilienfonds;

		private decimal anteilMischfonds;

		private decimal anteilLebensversicherung;

		/// <summary>
		/// Leaves all five shares at 0.
		/// </summary>
		public Asset()
		{
		}

		public void setAnteilAktienfonds(decimal value)
		{
			this.anteilAktienfonds = value;
		}

		public decimal getAnteilAktienfonds()
		{
			return anteilAktienfonds;
		}

		public void setAnteilRentenfonds(decimal value)
		{
			this.anteilRentenfonds = value;
		}

		public decimal getAnteilRentenfonds()
		{
			return anteilRentenfonds;
		}

		public void setAnteilOffeneImmobilienfonds(decimal value)
		{
			this.anteilOffeneImmobilienfonds = value;
		}

		public decimal getAnteilOffeneImmobilienfonds()
		{
			return anteilOffeneImmobilienfonds;
		}

		public void setAnteilMischfonds(decimal value)
		{
			this.anteilMischfonds = value;
		}

		public decimal getAnteilMischfonds()
		{
			return anteilMischfonds;
		}

		public void setAnteilLebensversicherung(decimal value)
		{
			this.anteilLebensversicherung = value;
		}

		public decimal getAnteilLebensversicherung()
		{
			return anteilLebensversicherung;
		}

		// Summe aller Anteile dieser Klasse
		public decimal getKlassenSumme()
		{
			// The sum is returned as it comes out, with no limit: shares 0.5, 0.2, 0, 0.3 and 0
			// give 1.0, while 0.6 and 0.6 with the rest at zero give 1.2.
			return getAnteilAktienfonds() + getAnteilRentenfonds() + getAnteilOffeneImmobilienfonds()
				+ getAnteilMischfonds() + getAnteilLebensversicherung();
		}

		/// <summary>
		/// All five fields are decimals, so the copy shares nothing with the original; a new share
		/// field must be added here to survive cloning.
		/// </summary>
		public object Clone()
		{
			var asset = new Asset();
			asset.setAnteilAktienfonds(this.getAnteilAktienfonds());
			asset.setAnteilRentenfonds(this.getAnteilRentenfonds());
			asset.setAnteilOffeneImmobilienfonds(this.getAnteilOffeneImmobilienfonds());
			asset.setAnteilMischfonds(this.getAnteilMischfonds());
			asset.setAnteilLebensversicherung(this.getAnteilLebensversicherung());

			return asset;
		}

		public decimal AnteilAktienfonds
		{
			get { return this.anteilAktienfonds; }
			set { this.anteilAktienfonds = value; }
		}

		public decimal AnteilRentenfonds
		{
			get { return this.anteilRentenfonds; }
			set { this.anteilRentenfonds = value; }
		}

		public decimal AnteilOffeneImmobilienfonds
		{
			get { return this.anteilOffeneImmobilienfonds; }
			set { this.anteilOffeneImmobilienfonds = value; }
		}

		public decimal AnteilMischfonds
		{
			get { return this.anteilMischfonds; }
			set { this.anteilMischfonds = value; }
		}

		public decimal AnteilLebensversicherung
		{
			get { return this.anteilLebensversicherung; }
			set { this.anteilLebensversicherung = value; }
		}
	}
}
