/*
 * Describes a yearly amount over an inclusive range of years. It supports optional compound growth
 * per year, years held constant at the start and at the end, a payment duration that can end
 * before the range does, a partial final year, and a one-time amount in the start year.
 * getBetragJahrI combines all of these into the amount for a single year, using
 * getBeitragszahlungsdauer to cap the paying years. The Java-style accessors and the C# properties
 * read and write the same fields.
 */
using EvraRia.Util;
using System;

namespace Common_Base_Calc.Types.Finance
{
	public class Betrag
	{
		private decimal betragswert = 0.0m;

		private decimal steigerung;

		private int startJahr;

		private int endeJahr;

		private decimal einmalbeitrag;

		/// <summary>
		/// -1 means unset, and getBeitragszahlungsdauer then uses the full year range.
		/// </summary>
		private int beitragszahlungsdauer = -1;

		/// <summary>
		/// Years from startJahr during which the amount does not grow yet. Only the setter assigns
		/// it; no constructor does.
		/// </summary>
		private int anzahlJahreKonstantAmAnfang;

		/// <summary>
		/// Years at the end during which the last grown value is held.
		/// </summary>
		private int anzahlJahreKonstantAmEnde;

		/// <summary>
		/// Months paid in endeJahr: 12 leaves the last year's amount unchanged and 6 halves it.
		/// </summary>
		private int anzahlMonateLetztesJahr = 12;

		public Betrag()
		{
		}

		public Betrag(decimal betragswert1, decimal steigerung1, int startJahr1, int endeJahr1)
		{
			setBetragswert(betragswert1);
			setSteigerung(steigerung1);
			setStartJahr(startJahr1);
			setEndeJahr(endeJahr1);
		}

		public Betrag(decimal betragswert1, decimal steigerung1, int startJahr1, int endeJahr1, decimal einmalbeitrag1)
		{
			setBetragswert(betragswert1);
			setSteigerung(steigerung1);
			setStartJahr(startJahr1);
			setEndeJahr(endeJahr1);
			setEinmalbeitrag(einmalbeitrag1);
		}

		/// <summary>
		/// The extra int is stored as anzahlJahreKonstantAmEnde, the same field behind the
		/// AnzahlJahreKonstanterBeitrag property.
		/// </summary>
		public Betrag(decimal betragswert1, decimal steigerung1, int startJahr1, int endeJahr1, int anzahlJahreKonstanterBeitrag1)
			: this(betragswert1, steigerung1, startJahr1, endeJahr1)
		{
			setAnzahlJahreKonstantAmEnde(anzahlJahreKonstanterBeitrag1);
		}

		public Betrag(decimal betragswert1, decimal steigerung1, int startJahr1, int endeJahr1, int anzahlJahreKonstanterBeitrag1, int beitragszahlungsdauer1, int anzahlMonateLetztesJahr1)
			: this(betragswert1, steigerung1, startJahr1, endeJahr1, anzahlJahreKonstanterBeitrag1)
		{
			setBeitragszahlungsdauer(beitragszahlungsdauer1);
			setAnzahlMonateLetztesJahr(anzahlMonateLetztesJahr1);
		}

		/// <summary>
		/// Only the years of the dates are kept, so getStartDatum later returns 1 January of that
		/// year.
		/// </summary>
		public Betrag(decimal betragswert1, decimal steigerung1, DateTimeJN startDatum1, DateTimeJN endeDatum1)
			: this(betragswert1, steigerung1, startDatum1.getYear(), endeDatum1.getYear())
		{
		}

		public Betrag(decimal betragswert1, decimal steigerung1, DateTimeJN startDatum1, DateTimeJN endeDatum1, decimal einmalbeitrag1)
			: this(betragswert1, steigerung1, startDatum1.getYear(), endeDatum1.getYear(), einmalbeitrag1)
		{
		}

		public void setBetragswert(decimal value)
		{
			betragswert = value;
		}

		public decimal getBetragswert()
		{
			return betragswert;
		}

		public void setSteigerung(decimal value)
		{
			steigerung = value;
		}

		public decimal getSteigerung()
		{
			return steigerung;
		}

		public void setStartJahr(int value)
		{
			startJahr = value;
		}

		public int getStartJahr()
		{
			return startJahr;
		}

		public void setEndeJahr(int value)
		{
			endeJahr = value;
		}

		public int getEndeJahr()
		{
			return endeJahr;
		}

		public void setEinmalbeitrag(decimal value)
		{
			einmalbeitrag = value;
		}

		public decimal getEinmalbeitrag()
		{
			return einmalbeitrag;
		}

		public void setAnzahlJahreKonstantAmAnfang(int value)
		{
			anzahlJahreKonstantAmAnfang = value;
		}

		public int getAnzahlJahreKonstantAmAnfang()
		{
			return anzahlJahreKonstantAmAnfang;
		}

		public void setAnzahlJahreKonstantAmEnde(int value)
		{
			anzahlJahreKonstantAmEnde = value;
		}

		public int getAnzahlJahreKonstantAmEnde()
		{
			return anzahlJahreKonstantAmEnde;
		}

		public void setBeitragszahlungsdauer(int value)
		{
			beitragszahlungsdauer = value;
		}

		/// <summary>
		/// Caps the stored duration at the number of years in the range. Example: for 2020 to 2029
		/// the range is 10 years, so a stored -1 or 15 gives 10 and a stored 4 gives 4.
		/// </summary>
		public int getBeitragszahlungsdauer()
		{
			if (beitragszahlungsdauer == -1 || beitragszahlungsdauer > getEndeJahr() - getStartJahr() + 1)
			{
				return getEndeJahr() - getStartJahr() + 1;
			}
			return beitragszahlungsdauer;
		}

		public void setAnzahlMonateLetztesJahr(int value)
		{
			anzahlMonateLetztesJahr = value;
		}

		public int getAnzahlMonateLetztesJahr()
		{
			return anzahlMonateLetztesJahr;
		}

		public DateTimeJN getStartDatum()
		{
			return new DateTimeJN(getStartJahr(), 1, 1);
		}

		public DateTimeJN getEndeDatum()
		{
			return new DateTimeJN(getEndeJahr(), 1, 1);
		}

		public decimal getBetragJahrI(int jahr)
		{
			decimal d = 0m;
			// A year pays only if it lies in the range and within the first
			// getBeitragszahlungsdauer years. Otherwise d stays 0, but the one-time amount below
			// is still added in the start year.
			if (jahr <= getStartJahr() + getBeitragszahlungsdauer() - 1 && jahr >= getStartJahr() && jahr <= getEndeJahr())
			{
				if (getSteigerung() != 0.0m)
				{
					// Growth counts from this year. Earlier years give a negative count, which the
					// clamp below turns into 0, so they return the base value.
					int ersteSteigerungsjahr = startJahr + getAnzahlJahreKonstantAmAnfang();
					int anzahlSteigerungsjahre;
					if (jahr <= getEndeJahr() - getAnzahlJahreKonstantAmEnde())
					{
						anzahlSteigerungsjahre = jahr - ersteSteigerungsjahr;
					}
					else
					{
						// In the constant tail the exponent stays at the value of the last growing
						// year.
						anzahlSteigerungsjahre = getEndeJahr() - getAnzahlJahreKonstantAmEnde() - ersteSteigerungsjahr;
					}
					anzahlSteigerungsjahre = Math.Max(anzahlSteigerungsjahre, 0);
					// Computed in double and converted back to decimal. Example: 100 at 0.02 from
					// 2020 to 2029 with two constant end years gives 100 * 1.02^5 ≈ 110.41 in
					// 2025, and 100 * 1.02^7 ≈ 114.87 in each year from 2027 to 2029.
					d = getBetragswert() * (decimal)Math.Pow(1.0 + (double)getSteigerung(), anzahlSteigerungsjahre);
				}
				else
				{
					d = getBetragswert();
				}
			}
			if (jahr == getEndeJahr())
			{
				// Scaling happens before the one-time amount is added, so when the start and end
				// year coincide the one-time amount is not reduced. Example: 114.87 with 6 months
				// gives about 57.43.
				d = d * getAnzahlMonateLetztesJahr() / 12m;
			}
			if (jahr == getStartJahr())
			{
				// Added whether or not a regular amount is paid in that year.
				d += getEinmalbeitrag();
			}
			return d;
		}

		public decimal getBetragStartJahr()
		{
			return getBetragJahrI(getStartJahr());
		}

		/// <summary>
		/// Compares betragswert, steigerung, both years, einmalbeitrag, anzahlJahreKonstantAmEnde
		/// and anzahlMonateLetztesJahr. anzahlJahreKonstantAmAnfang and the stored
		/// beitragszahlungsdauer do not take part.
		/// </summary>
		public override bool Equals(object o)
		{
			Betrag betrag = o as Betrag;
			if (betrag == null)
			{
				return false;
			}
			if (getBetragswert() == betrag.getBetragswert() && getSteigerung() == betrag.getSteigerung() && getStartJahr() == betrag.getStartJahr() && getEndeJahr() == betrag.getEndeJahr() && getEinmalbeitrag() == betrag.getEinmalbeitrag() && getAnzahlJahreKonstantAmEnde() == betrag.getAnzahlJahreKonstantAmEnde() && getAnzahlMonateLetztesJahr() == betrag.getAnzahlMonateLetztesJahr())
			{
				return true;
			}
			return false;
		}

		/// <summary>
		/// Uses only betragswert, which Equals also compares, so equal objects share a hash.
		/// </summary>
		public override int GetHashCode()
		{
			return betragswert.GetHashCode();
		}

		public decimal Betragswert
		{
			get
			{
				return getBetragswert();
			}
			set
			{
				setBetragswert(value);
			}
		}

		public decimal Steigerung
		{
			get
			{
				return getSteigerung();
			}
			set
			{
				setSteigerung(value);
			}
		}

		public int StartJahr
		{
			get
			{
				return getStartJahr();
			}
			set
			{
				setStartJahr(value);
			}
		}

		public int EndeJahr
		{
			get
			{
				return getEndeJahr();
			}
			set
			{
				setEndeJahr(value);
			}
		}

		public decimal Einmalbeitrag
		{
			get
			{
				return getEinmalbeitrag();
			}
			set
			{
				setEinmalbeitrag(value);
			}
		}

		/// <summary>
		/// Maps to the constant years at the end, not the ones at the start.
		/// </summary>
		public int AnzahlJahreKonstanterBeitrag
		{
			get
			{
				return getAnzahlJahreKonstantAmEnde();
			}
			set
			{
				setAnzahlJahreKonstantAmEnde(value);
			}
		}

		public int Beitragszahlungsdauer
		{
			get
			{
				return getBeitragszahlungsdauer();
			}
			set
			{
				setBeitragszahlungsdauer(value);
			}
		}

		public int AnzahlMonateLetztesJahr
		{
			get
			{
				return anzahlMonateLetztesJahr;
			}
			set
			{
				anzahlMonateLetztesJahr = value;
			}
		}
	}
}
