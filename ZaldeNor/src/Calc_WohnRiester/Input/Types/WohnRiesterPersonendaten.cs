/*
 * Carries per-person input for the home Riester calculation: salary per year, Riester choice,
 * constant contribution, birth and pension end dates, sex, family status, occupational group and
 * flags for child allowance and eligibility. The class has no logic of its own. Getters return the
 * stored references as set, so changes made through a returned object affect this instance.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using EvraRia.Util;

namespace ZaldeNor.Calc_WohnRiester.Input.Types
{
	/**
	 * Haelt die Inputdaten - die sich individuell abhaengig vom Geschlecht und der Riesterförderung unterscheiden - zu der zu betrachtenden Person bereit:    
	 * - Bruttogehaltswerte pro Jahr
	 */
	public sealed class WohnRiesterPersonendaten
	{
		/// <summary>
		/// Starts as an empty EinkommenRiester for each instance, so the getter yields an object
		/// before any setter runs.
		/// </summary>
		private EinkommenRiester bruttogehaltAlleJahre = new EinkommenRiester();

		private Riesterauswahl riesterAuswahl;

		private Betrag hoeheKonstanterBeitrag = new Betrag();

		private DateTimeJN unisexEndjahr = new DateTimeJN();

		/// <summary>
		/// Stays false unless setHatKinderzulage passes true.
		/// </summary>
		private bool hatKinderzulage;

		/// <summary>
		/// Defaults to 1 January of year 1 until set; the pension end date below uses the same
		/// default.
		/// </summary>
		private DateTimeJN geburtsdatum = new DateTimeJN(1, 1, 1);

		private Geschlecht geschlecht;

		private DateTimeJN rentenEndDatum = new DateTimeJN(1, 1, 1);

		/// <summary>
		/// Defaults to true, so a person counts as eligible unless SetIstFoerderfaehig passes
		/// false.
		/// </summary>
		private bool isFoerderfaehig = true;

		private int unisexAnpassungsMonateGrundsaetzlich;

		private Familienstand familienstand;

		/// <summary>
		/// Nullable; it stays null until a group is set, and the getter returns null in that case.
		/// </summary>
		private Berufsgruppe? berufsgruppe;
	
		// ++ + + + + + + + + + + + + + + + + + + + + + GETTER & SETTER + + + + + + + + + + + + + + + + + + + + + ++ 

		public void setUnisexEndjahr(DateTimeJN value)
		{
			this.unisexEndjahr = value;
		}

		public DateTimeJN getUnisexEndjahr()
		{
			return unisexEndjahr;
		}

		public void setGeschlecht(Geschlecht value)
		{
			this.geschlecht = value;
		}

		public Geschlecht getGeschlecht()
		{
			return geschlecht;
		}

		public void setUnisexAnpassungsMonateGrundsaetzlich(int value)
		{
			this.unisexAnpassungsMonateGrundsaetzlich = value;
		}

		public int getUnisexAnpassungsMonateGrundsaetzlich()
		{
			return unisexAnpassungsMonateGrundsaetzlich;
		}

		public void setBerufsgruppe(Berufsgruppe? value)
		{
			this.berufsgruppe = value;
		}

		public Berufsgruppe? getBerufsgruppe()
		{
			return berufsgruppe;
		}

		public void setBruttogehaltAlleJahre(EinkommenRiester value)
		{
			this.bruttogehaltAlleJahre = value;
		}

		public EinkommenRiester getBruttogehaltAlleJahre()
		{
			return bruttogehaltAlleJahre;
		}

		public void setRiesterAuswahl(Riesterauswahl value)
		{
			this.riesterAuswahl = value;
		}

		public Riesterauswahl getRiesterAuswahl()
		{
			return riesterAuswahl;
		}

		public void setHoeheKonstanterBeitrag(Betrag value)
		{
			this.hoeheKonstanterBeitrag = value;
		}

		public Betrag getHoeheKonstanterBeitrag()
		{
			return hoeheKonstanterBeitrag;
		}

		public void setHatKinderzulage(bool value)
		{
			this.hatKinderzulage = value;
		}

		public bool isHatKinderzulage()
		{
			return hatKinderzulage;
		}

		public void setGeburtsdatum(DateTimeJN value)
		{
			this.geburtsdatum = value;
		}

		public DateTimeJN getGeburtsdatum()
		{
			return geburtsdatum;
		}

		public void setRentenEndDatum(DateTimeJN value)
		{
			this.rentenEndDatum = value;
		}

		public DateTimeJN getRentenEndDatum()
		{
			return rentenEndDatum;
		}

		public void SetIstFoerderfaehig(bool value)
		{
			this.isFoerderfaehig = value;
		}

		public bool isIstFoerderfaehig()
		{
			return isFoerderfaehig;
		}

		public void setFamilienstand(Familienstand value)
		{
			this.familienstand = value;
		}

		public Familienstand getFamilienstand()
		{
			return familienstand;
		}
	}
}
