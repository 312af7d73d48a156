using EvraRia.Util;
using System;

namespace Common_Base_Calc.Types.Finance
{
	/// <summary>
	/// Holds one payout year's pension figures as yearly amounts, the counterpart of Ansparphase
	/// for the saving phase. getLeistungsphaseMonatsWerte gives a copy whose amounts are monthly.
	/// </summary>
	public class Leistungsphase : ICloneable
	{
		/// <summary>
		/// 1 for yearly values; the copy for monthly values sets it to 12.
		/// </summary>
		private int factor = 1;

		private int auszahlungsjahr;
		private decimal bruttorente;
		private decimal steuerbelastung;
		private decimal sozialversicherungsbelastung;

		/// <summary>
		/// Share of tax and social insurance in the gross pension, a ratio that is never scaled.
		/// </summary>
		private decimal steuerSozialabgabenlast;

		private decimal nettorente;
		private decimal deltaVersorgungsbezuege;
		private decimal barwertNettorente;
		private decimal gesamteBeitragsentlastungImAlter;
		private decimal sparleistungImAlter;
		private decimal entnahme;

		/// <summary>
		/// Capital left at the end of the year; a stock, so monthly copies keep it unscaled.
		/// </summary>
		private decimal kapital;

		private decimal ausschuettung;
		private decimal nettoausschuettung;
		private decimal ausgabeaufschlag;

		public Leistungsphase()
		{
		}

		public Leistungsphase(int auszahlungsjahr1, decimal bruttorente1, decimal steuerbelastung1, decimal sozialversicherungsbelastung1, decimal steuerSozialabgabenlast1, decimal nettorente1, decimal deltaVersorgungsbezuege1, decimal barwertNettorente1, decimal gesamteBeitragsentlastungImAlter1, decimal sparleistungImAlter1, decimal entnahme1, decimal kapital1)
		{
			auszahlungsjahr = auszahlungsjahr1;
			bruttorente = bruttorente1;
			steuerbelastung = steuerbelastung1;
			sozialversicherungsbelastung = sozialversicherungsbelastung1;
			steuerSozialabgabenlast = steuerSozialabgabenlast1;
			nettorente = nettorente1;
			deltaVersorgungsbezuege = deltaVersorgungsbezuege1;
			barwertNettorente = barwertNettorente1;
			gesamteBeitragsentlastungImAlter = gesamteBeitragsentlastungImAlter1;
			sparleistungImAlter = sparleistungImAlter1;
			entnahme = entnahme1;
			kapital = kapital1;
		}

		public int getAuszahlungsjahr()
		{
			return auszahlungsjahr;
		}

		public void setAuszahlungsjahr(int value)
		{
			auszahlungsjahr = value;
		}

		public decimal getBruttorente()
		{
			return bruttorente / factor;
		}

		public void setBruttorente(decimal value)
		{
			bruttorente = value;
		}

		public decimal getSteuerbelastung()
		{
			return steuerbelastung / factor;
		}

		public void setSteuerbelastung(decimal value)
		{
			steuerbelastung = value;
		}

		public decimal getSozialversicherungsbelastung()
		{
			return sozialversicherungsbelastung / factor;
		}

		public void setSozialversicherungsbelastung(decimal value)
		{
			sozialversicherungsbelastung = value;
		}

		public decimal getSteuerSozialabgabenlast()
		{
			return steuerSozialabgabenlast;
		}

		public decimal getNettorente()
		{
			return nettorente / factor;
		}

		public void setNettorente(decimal value)
		{
			nettorente = value;
		}

		public decimal getDeltaVersorgungsbezuege()
		{
			return deltaVersorgungsbezuege / factor;
		}

		public void setDeltaVersorgungsbezuege(decimal value)
		{
			deltaVersorgungsbezuege = value;
		}

		public decimal getBarwertNettorente()
		{
			return barwertNettorente / factor;
		}

		public void setBarwertNettorente(decimal value)
		{
			barwertNettorente = value;
		}

		public decimal getEntnahme()
		{
			return entnahme / factor;
		}

		public void setEntnahme(decimal value)
		{
			entnahme = value;
		}

		public decimal getKapital()
		{
			return kapital;
		}

		public void setKapital(decimal value)
		{
			kapital = value;
		}

		public decimal getAusschuettung()
		{
			return ausschuettung / factor;
		}

		public void setAusschuettung(decimal value)
		{
			ausschuettung = value;
		}

		public decimal getNettoausschuettung()
		{
			return nettoausschuettung / factor;
		}

		public void setNettoausschuettung(decimal value)
		{
			nettoausschuettung = value;
		}

		public decimal getAusgabeaufschlag()
		{
			return ausgabeaufschlag / factor;
		}

		public void setAusgabeaufschlag(decimal value)
		{
			ausgabeaufschlag = value;
		}

		/// <summary>
		/// Returns a copy whose getters give monthly amounts and leaves this instance yearly.
		/// </summary>
		public Leistungsphase getLeistungsphaseMonatsWerte()
		{
			Leistungsphase leistungsphase = (Leistungsphase)Clone();
			leistungsphase.factor = 12;
			return leistungsphase;
		}

		public object Clone()
		{
			return ObjectUtilsJN.shallowCopy(this);
		}
	}
}
