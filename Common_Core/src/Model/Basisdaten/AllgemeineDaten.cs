/*
 * Holds the general assumptions of a calculation: the federal state plus the yearly growth,
 * inflation and share values used for projections, each with a default set in its field
 * initializer. Every value can be read and written through a get/set method pair and through a
 * property, and both routes change the same field. Clone builds a new instance and copies all nine
 * fields one by one, so any field added later is lost in copies unless Clone copies it too. The
 * Serializable attribute lets its fields take part in serialization.
 */
using System;

using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Basisdaten
{
	[Serializable]
	public class AllgemeineDaten : ICloneable
	{
		// Bundesland
		private Bundesland bundesland = Bundesland.NONE;
		// Durchschn. jährl. Gehaltssteigung
		private decimal gehaltsSteigerung = 0.015M;
		// Durchschn. jährl. Steigerung der priv. KV
		private decimal steigerungPrivateKrankenversicherung = 0.02M;
		// Jährliche Inflation
		private decimal inflation = 0.015M;
		// Durchschn. jährl. Rentensteigerung RV-Rente
		private decimal steigerungGesetzlicheRente = 0.01M;
		// Anteil Rentenbedarf vom Netto
		private decimal anteilRentenbedarfVomNetto = 0.8M;
		// Steigerung BBG RV West/(NEU 15.08.2013)
		private decimal steigerungBBGGRVWest = 100.00M;
		// Steigerung BBG RV Ost/(NEU 15.08.2013)
		private decimal steigerungBBGGRVOst = 100.00M;
		// Steigerung der BBG GKV West/(NEU 15.08.2013)
		private decimal steigerungBezugsgroesseGKVWest = 840.00M;

		public void setBundesland(Bundesland value)
		{
			this.bundesland = value;
		}

		public Bundesland getBundesland()
		{
			return this.bundesland;
		}
		public void setGehaltsSteigerung(decimal value)
		{
			this.gehaltsSteigerung = value;
		}
		public decimal getGehaltsSteigerung()
		{
			return this.gehaltsSteigerung;
		}
		public void setSteigerungPrivateKrankenversicherung(decimal value)
		{
			this.steigerungPrivateKrankenversicherung = value;
		}
		public decimal getSteigerungPrivateKrankenversicherung()
		{
			return this.steigerungPrivateKrankenversicherung;
		}
		public void setInflation(decimal value)
		{
			this.inflation = value;
		}
		public decimal getInflation()
		{
			return this.inflation;
		}
		public void setSteigerungGesetzlicheRente(decimal value)
		{
			this.steigerungGesetzlicheRente = value;
		}
		public decimal getSteigerungGesetzlicheRente()
		{
			return this.steigerungGesetzlicheRente;
		}
		public void setAnteilRentenbedarfVomNetto(decimal value)
		{
			this.anteilRentenbedarfVomNetto = value;
		}
		public decimal getAnteilRentenbedarfVomNetto()
		{
			return this.anteilRentenbedarfVomNetto;
		}
		public void setSteigerungBBGGRVOst(decimal value)
		{
			this.steigerungBBGGRVOst = value;
		}
		public decimal getSteigerungBBGGRVOst()
		{
			return this.steigerungBBGGRVOst;
		}

		public void setSteigerungBBGGRVWest(decimal value)
		{
			this.steigerungBBGGRVWest = value;
		}
		public decimal getSteigerungBBGGRVWest()
		{
			return this.steigerungBBGGRVWest;
		}
		public void setSteigerungBezugsgroesseGKVWest(decimal value)
		{
			this.steigerungBezugsgroesseGKVWest = value;
		}
		public decimal getSteigerungBezugsgroesseGKVWest()
		{
			return this.steigerungBezugsgroesseGKVWest;
		}

		/// <summary>
		/// Bundesland is an enum and the rest are decimals, so copying the values gives a copy that
		/// shares nothing with the original.
		/// </summary>
		public object Clone()
		{
			var allgemeineDaten = new AllgemeineDaten();

			allgemeineDaten.setBundesland(getBundesland());
			allgemeineDaten.setGehaltsSteigerung(getGehaltsSteigerung());
			allgemeineDaten.setSteigerungPrivateKrankenversicherung(getSteigerungPrivateKrankenversicherung());
			allgemeineDaten.setInflation(getInflation());
			allgemeineDaten.setSteigerungGesetzlicheRente(getSteigerungGesetzlicheRente());
			allgemeineDaten.setAnteilRentenbedarfVomNetto(getAnteilRentenbedarfVomNetto());
			allgemeineDaten.setSteigerungBBGGRVWest(getSteigerungBBGGRVWest());
			allgemeineDaten.setSteigerungBBGGRVOst(getSteigerungBBGGRVOst());
			allgemeineDaten.setSteigerungBezugsgroesseGKVWest(getSteigerungBezugsgroesseGKVWest());

			return allgemeineDaten;
		}

		public Bundesland Bundesland
		{
			get { return this.bundesland; }
			set { this.bundesland = value; }
		}

		public decimal GehaltsSteigerung
		{
			get { return this.gehaltsSteigerung; }
			set { this.gehaltsSteigerung = value; }
		}

		public decimal SteigerungPrivateKrankenversicherung
		{
			get { return this.steigerungPrivateKrankenversicherung; }
			set { this.steigerungPrivateKrankenversicherung = value; }
		}

		public decimal Inflation
		{
			get { return this.inflation; }
			set { this.inflation = value; }
		}

		public decimal SteigerungGesetzlicheRente
		{
			get { return this.steigerungGesetzlicheRente; }
			set { this.steigerungGesetzlicheRente = value; }
		}

		public decimal AnteilRentenbedarfVomNetto
		{
			get { return this.anteilRentenbedarfVomNetto; }
			set { this.anteilRentenbedarfVomNetto = value; }
		}

		/// <summary>
		/// These three properties go through the get/set methods instead of the fields; the result
		/// is the same.
		/// </summary>
		public decimal SteigerungBBGGRVWest
		{
			get { return this.getSteigerungBBGGRVWest(); }
			set { setSteigerungBBGGRVWest(value); }
		}

		public decimal SteigerungBBGGRVOst
		{
			get { return this.getSteigerungBBGGRVOst(); }
			set { setSteigerungBBGGRVOst(value); }
		}

		public decimal SteigerungBezugsgroesseGKVWest
		{
			get { return this.getSteigerungBezugsgroesseGKVWest(); }
			set { setSteigerungBezugsgroesseGKVWest(value); }
		}
	}
}
