/*
 * Holds the figures of one contribution year of a savings phase and returns them either as the
 * stored annual amounts or converted to monthly amounts. Values come in through the long
 * constructor or the setters and are always stored unscaled. Most amount getters divide on each
 * read by the private factor, which is 1 on a normal instance and 12 on the instance from
 * getAnsparphaseMonatsWerte. Several getters go through getFactor instead, which in monthly mode
 * can use the stored month count for the rententyp values each getter lists. Rates, counts and a
 * few totals are returned unscaled.
 */
using EvraRia.Util;
using System;

namespace Common_Base_Calc.Types.Finance
{
	public class Ansparphase: ICloneable
	{
		/// <summary>
		/// Divisor for the getters: 1 gives annual values, and getAnsparphaseMonatsWerte sets 12 on
		/// its clone. This class assigns no other value, so this field never makes a getter divide
		/// by zero.
		/// </summary>
		private int factor = 1;

		/// <summary>
		/// These four readonly fields are set only by the full constructor. Instances made with the
		/// other constructors keep 0 and the default Rententyp.
		/// </summary>
		private readonly decimal gesamtsummeSparleistung;
		private readonly decimal sparleistungSteuerabzugsfaehig;

		/// <summary>
		/// In monthly mode this count replaces 12 as the divisor for getters that pass true to
		/// getFactor; a count of 0 falls back to a full year of 12.
		/// </summary>
		private readonly decimal anzahlMonateMitSparleistung;

		/// <summary>
		/// Decides, for each getter, whether the month count or the plain factor divides the value.
		/// The default enum value is handled like PRIVAT in the getters that list both.
		/// </summary>
		private readonly Common_Base_Calc.Types.Enums.Rententyp rententyp;

		private int einzahlungsjahr = 0;

		private decimal sparleistung;

		private decimal sparleistungMaximalFoerderbar;

		private decimal steuerersparnis;

		private decimal nettobeitrag;
		private decimal nettobeitragVorSteuerersparnis;

		private decimal zukuenftigeErsparnisAltEinkG;
		private decimal nettobeitragAbzglZukuenftigeErsparnisAltEinkG;

		private decimal sonstigeFoerderung;
		private decimal kapitalWert;

		private decimal foerderung;
		private decimal foerderQuote;
		private decimal sozialversicherungsersparnis;

		private decimal barwertNettobeitrag;

		private decimal sparleistungAnteilSonstigeFoerderung;
		private decimal sparleistungAnteilSteuerersparnis;
		private decimal sparleistungAnteilNettobeitrag;

		private decimal gesamtfoerderung;

		private decimal realbeitragNull_SteuerersparnisAlterseinkuenftegesetz;
		private decimal prozent_SteuerersparnisAlterseinkuenftegesetz;
		private decimal prozentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz;
		private decimal prozentProduktfoerderung;

		private decimal realbeitragNull_GesamtErspanis;
		private decimal prozent_GesamtErspanis;
		private decimal prozentRealbeitrag_GesamtErspanis;

		private decimal arbeitgeberFoerderung;
		private decimal entgeltumwandlung;


        private decimal prozentualerArbeitgeberZuschuss;
        private decimal hoechstbeitrag;
        private decimal agBeitragSVErsparnis;


        public Ansparphase()
		{
		}

		/// <summary>
		/// Leaves all amounts at 0 and rententyp at its default. In monthly mode getFactor
		/// therefore divides by 12, because the month count is 0.
		/// </summary>
		public Ansparphase(int einzahlungsjahr1)
		{
			einzahlungsjahr = einzahlungsjahr1;
		}

		/// <summary>
		/// Chains to the year constructor and then stores every value unscaled. The parameter order
		/// differs from the field order, and most parameters are decimals, so positions that are
		/// swapped by mistake still compile.
		/// </summary>
		public Ansparphase(int einzahlungsjahr1, decimal sparleistung1, decimal sparleistungMaximalFoerderbar1, decimal steuerersparnis1, decimal foerderung1, decimal sonstigeFoerderung1, decimal nettobeitrag1, decimal nettobeitragVorSteuerersparnis1, decimal foerderQuote1, decimal sozialversicherungsersparnis1, decimal kapitalWert1, decimal barwertNettobeitrag1, decimal sparleistungAnteilSonstigeFoerderung1, decimal sparleistungAnteilSteuerersparnis1, decimal sparleistungAnteilNettobeitrag1, decimal gesamtfoerderung1, decimal realbeitragNull_SteuerersparnisAlterseinkuenftegesetz1, decimal prozent_SteuerersparnisAlterseinkuenftegesetz1, decimal prozentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz1, decimal prozentProduktfoerderung1, decimal realbeitragNull_GesamtErspanis1, decimal prozent_GesamtErspanis1, decimal prozentRealbeitrag_GesamtErspanis1, decimal gesamtsummeSparleistung1, decimal sparleistungSteuerabzugsfaehig1, decimal anzahlMonateMitSparleistung1, Common_Base_Calc.Types.Enums.Rententyp rententyp1, decimal zukuenftigeErsparnisAltEinkG1, decimal nettobeitragAbzglZukuenftigeErsparnisAltEinkG1, decimal arbeitgeberFoerderung1, decimal entgeltumwandlung1, decimal prozentualerArbeitgeberZuschuss1, decimal hoechstbeitrag1, decimal agBeitragSVErsparnis1)
			: this(einzahlungsjahr1)
		{
			sparleistung = sparleistung1;
			sparleistungMaximalFoerderbar = sparleistungMaximalFoerderbar1;
			steuerersparnis = steuerersparnis1;
			foerderung = foerderung1;
			sonstigeFoerderung = sonstigeFoerderung1;
			nettobeitrag = nettobeitrag1;
			nettobeitragVorSteuerersparnis = nettobeitragVorSteuerersparnis1;
			foerderQuote = foerderQuote1;
			sozialversicherungsersparnis = sozialversicherungsersparnis1;
			kapitalWert = kapitalWert1;
			barwertNettobeitrag = barwertNettobeitrag1;
			sparleistungAnteilSonstigeFoerderung = sparleistungAnteilSonstigeFoerderung1;
			sparleistungAnteilSteuerersparnis = sparleistungAnteilSteuerersparnis1;
			sparleistungAnteilNettobeitrag = sparleistungAnteilNettobeitrag1;
			gesamtfoerderung = gesamtfoerderung1;
			realbeitragNull_SteuerersparnisAlterseinkuenftegesetz = realbeitragNull_SteuerersparnisAlterseinkuenftegesetz1;
			prozent_SteuerersparnisAlterseinkuenftegesetz = prozent_SteuerersparnisAlterseinkuenftegesetz1;
			prozentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz = prozentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz1;
			prozentProduktfoerderung = prozentProduktfoerderung1;
			realbeitragNull_GesamtErspanis = realbeitragNull_GesamtErspanis1;
			prozent_GesamtErspanis = prozent_GesamtErspanis1;
			prozentRealbeitrag_GesamtErspanis = prozentRealbeitrag_GesamtErspanis1;
			gesamtsummeSparleistung = gesamtsummeSparleistung1;
			sparleistungSteuerabzugsfaehig = sparleistungSteuerabzugsfaehig1;
			anzahlMonateMitSparleistung = anzahlMonateMitSparleistung1;
			rententyp = rententyp1;
			zukuenftigeErsparnisAltEinkG = zukuenftigeErsparnisAltEinkG1;
			nettobeitragAbzglZukuenftigeErsparnisAltEinkG = nettobeitragAbzglZukuenftigeErsparnisAltEinkG1;
			arbeitgeberFoerderung = arbeitgeberFoerderung1;
			entgeltumwandlung = entgeltumwandlung1;
            prozentualerArbeitgeberZuschuss = prozentualerArbeitgeberZuschuss1;
            hoechstbeitrag = hoechstbeitrag1;
            agBeitragSVErsparnis = agBeitragSVErsparnis1;
        }

        public decimal getSparleistungSteuerabzugsfaehig()
		{
			return sparleistungSteuerabzugsfaehig;
		}

		public int getEinzahlungsjahr()
		{
			return einzahlungsjahr;
		}

		public void setEinzahlungsjahr(int p0)
		{
			einzahlungsjahr = p0;
		}

		/// <summary>
		/// Example in monthly mode with a month count of 8 and a stored 2400: PRIVAT, RIESTER, any
		/// BAV type or the default type give 2400 / 8 = 300, and any other type gives 2400 / 12 =
		/// 200. An annual instance returns 2400.
		/// </summary>
		public decimal getSparleistung()
		{
			return sparleistung / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.PRIVAT || rententyp == default(Common_Base_Calc.Types.Enums.Rententyp) || rententyp == Common_Base_Calc.Types.Enums.Rententyp.RIESTER || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse);
		}

		public void setSparleistung(decimal p0)
		{
			sparleistung = p0;
		}

		/// <summary>
		/// Always divides by the plain factor and ignores the month count, so a stored 2400 becomes
		/// 200 in monthly mode.
		/// </summary>
		public decimal getSparleistungMaximalFoerderbar()
		{
			return sparleistungMaximalFoerderbar / factor;
		}

		public void setSparleistungMaximalFoerderbar(decimal p0)
		{
			sparleistungMaximalFoerderbar = p0;
		}

		/// <summary>
		/// Uses the same rententyp list as getSparleistung in a different order, so the tax saving
		/// is spread over the same number of months as the contribution.
		/// </summary>
		public decimal getSteuerersparnis()
		{
			return steuerersparnis / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.PRIVAT || rententyp == default(Common_Base_Calc.Types.Enums.Rententyp) || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.RIESTER);
		}

		public void setSteuerersparnis(decimal p0)
		{
			steuerersparnis = p0;
		}

		/// <summary>
		/// PRIVAT and the default type are not listed here, so for them a monthly value is divided
		/// by 12 even when fewer months are paid.
		/// </summary>
		public decimal getSonstigeFoerderung()
		{
			return sonstigeFoerderung / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.RIESTER || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse);
		}

		public void setSonstigeFoerderung(decimal p0)
		{
			sonstigeFoerderung = p0;
		}

		public decimal getFoerderung()
		{
			return foerderung / factor;
		}

		public void setFoerderung(decimal p0)
		{
			foerderung = p0;
		}

		public decimal getFoerderQuote()
		{
			return foerderQuote;
		}

		public void setFoerderQuote(decimal value)
		{
			foerderQuote = value;
		}

		public decimal getNettobeitrag()
		{
			return nettobeitrag / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.PRIVAT || rententyp == default(Common_Base_Calc.Types.Enums.Rententyp) || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.RIESTER);
		}

		public void setNettobeitrag(decimal p0)
		{
			nettobeitrag = p0;
		}

		/// <summary>
		/// Only RIESTER uses the month count here; every other type is divided by the plain factor.
		/// </summary>
		public decimal getNettobeitragVorSteuerersparnis()
		{
			return nettobeitragVorSteuerersparnis / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.RIESTER);
		}

		public void setNettobeitragVorSteuerersparnis(decimal p0)
		{
			nettobeitragVorSteuerersparnis = p0;
		}

		/// <summary>
		/// This value and the next one are returned unscaled in monthly mode, unlike nettobeitrag.
		/// </summary>
		public decimal getZukuenftigeErsparnisAltEinkG()
		{
			return zukuenftigeErsparnisAltEinkG;
		}

		public void setZukuenftigeErsparnisAltEinkG(decimal p0)
		{
			zukuenftigeErsparnisAltEinkG = p0;
		}

		public decimal getNettobeitragAbzglZukuenftigeErsparnisAltEinkG()
		{
			return nettobeitragAbzglZukuenftigeErsparnisAltEinkG;
		}

		public void setNettobeitragAbzglZukuenftigeErsparnisAltEinkG(decimal p0)
		{
			nettobeitragAbzglZukuenftigeErsparnisAltEinkG = p0;
		}

		/// <summary>
		/// Only the five BAV types use the month count here; PRIVAT, RIESTER and the default type
		/// get the plain factor.
		/// </summary>
		public decimal getSozialversicherungsersparnis()
		{
			return sozialversicherungsersparnis / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse);
		}

		public void setSozialversicherungsersparnis(decimal p0)
		{
			sozialversicherungsersparnis = p0;
		}

		/// <summary>
		/// Returned unscaled in both modes.
		/// </summary>
		public decimal getKapitalWert()
		{
			return kapitalWert;
		}

		public void setKapitalWert(decimal jahresWert)
		{
			kapitalWert = jahresWert;
		}

		/// <summary>
		/// Uses the plain factor, so in monthly mode the result is always one twelfth, whatever the
		/// month count.
		/// </summary>
		public decimal getBarwertNettobeitrag()
		{
			return barwertNettobeitrag / factor;
		}

		public void setBarwertNettobeitrag(decimal p0)
		{
			barwertNettobeitrag = p0;
		}

		/// <summary>
		/// The three Anteil getters all divide by the plain factor, not by the month count.
		/// </summary>
		public decimal getSparleistungAnteilSonstigeFoerderung()
		{
			return sparleistungAnteilSonstigeFoerderung / factor;
		}

		public void setSparleistungAnteilSonstigeFoerderung(decimal p0)
		{
			sparleistungAnteilSonstigeFoerderung = p0;
		}

		public decimal getSparleistungAnteilSteuerersparnis()
		{
			return sparleistungAnteilSteuerersparnis / factor;
		}

		public void setSparleistungAnteilSteuerersparnis(decimal p0)
		{
			sparleistungAnteilSteuerersparnis = p0;
		}

		public decimal getSparleistungAnteilNettobeitrag()
		{
			return sparleistungAnteilNettobeitrag / factor;
		}

		public void setSparleistungAnteilNettobeitrag(decimal p0)
		{
			sparleistungAnteilNettobeitrag = p0;
		}

		public decimal getGesamtfoerderung()
		{
			return gesamtfoerderung / factor;
		}

		public void setGesamtfoerderung(decimal p0)
		{
			gesamtfoerderung = p0;
		}

		/// <summary>
		/// Uses the same BAV-only list as getSozialversicherungsersparnis.
		/// </summary>
		public decimal getArbeitgeberFoerderung()
		{
			return arbeitgeberFoerderung / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse);
		}

		public void setArbeitgeberFoerderung(decimal p0)
		{
			arbeitgeberFoerderung = p0;
		}

		/// <summary>
		/// Uses the same BAV-only list as getSozialversicherungsersparnis.
		/// </summary>
		public decimal getEntgeltumwandlung()
		{
			return entgeltumwandlung / getFactor(rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektversicherung || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVDirektzusage || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionsfonds || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVPensionskasse || rententyp == Common_Base_Calc.Types.Enums.Rententyp.BAVUnterstuetzungskasse);
		}

		public void setEntgeltumwandlung(decimal p0)
		{
			entgeltumwandlung = p0;
		}

		/// <summary>
		/// Divided by the plain factor. The GesamtErspanis counterparts and all percentage fields
		/// are returned unscaled.
		/// </summary>
		public decimal getRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz()
		{
			return realbeitragNull_SteuerersparnisAlterseinkuenftegesetz / factor;
		}

		public void setRealbeitragNull_SteuerersparnisAlterseinkuenftegesetz(decimal max)
		{
			realbeitragNull_SteuerersparnisAlterseinkuenftegesetz = max;
		}

		public decimal getProzent_SteuerersparnisAlterseinkuenftegesetz()
		{
			return prozent_SteuerersparnisAlterseinkuenftegesetz;
		}

		public void setProzent_SteuerersparnisAlterseinkuenftegesetz(decimal min)
		{
			prozent_SteuerersparnisAlterseinkuenftegesetz = min;
		}

		public decimal getProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz()
		{
			return prozentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz;
		}

		public void setProzentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz(decimal p0)
		{
			prozentRealbeitrag_SteuerersparnisAlterseinkuenftegesetz = p0;
		}

		public decimal getProzentProduktfoerderung()
		{
			return prozentProduktfoerderung;
		}

		public void setProzentProduktfoerderung(decimal prozentProduktfoerderung1)
		{
			prozentProduktfoerderung = prozentProduktfoerderung1;
		}

		public decimal getRealbeitragNull_GesamtErspanis()
		{
			return realbeitragNull_GesamtErspanis;
		}

		public void setRealbeitragNull_GesamtErspanis(decimal max)
		{
			realbeitragNull_GesamtErspanis = max;
		}

		public decimal getProzent_GesamtErspanis()
		{
			return prozent_GesamtErspanis;
		}

		public void setProzent_GesamtErspanis(decimal min)
		{
			prozent_GesamtErspanis = min;
		}

		public decimal getProzentRealbeitrag_GesamtErspanis()
		{
			return prozentRealbeitrag_GesamtErspanis;
		}

		public void setProzentRealbeitrag_GesamtErspanis(decimal p0)
		{
			prozentRealbeitrag_GesamtErspanis = p0;
		}

		/// <summary>
		/// Not scaled in either mode.
		/// </summary>
		public decimal getGesamtsummeSparleistung()
		{
			return gesamtsummeSparleistung;
		}

		/// <summary>
		/// Divided by the plain factor like the amounts. It has no setter, so its only source is
		/// the full constructor.
		/// </summary>
		public decimal getProzentualerArbeitgeberZuschuss()
		{
			return prozentualerArbeitgeberZuschuss / factor;
		}

		public decimal getAnzahlMonateMitSparleistung()
		{
			return anzahlMonateMitSparleistung;
		}

		public Common_Base_Calc.Types.Enums.Rententyp getRententyp()
		{
			return rententyp;
		}

		/// <summary>
		/// Puts the object returned by Clone into monthly mode by setting factor to 12. Nothing is
		/// recomputed; the getters do the division on each read.
		/// </summary>
		public Ansparphase getAnsparphaseMonatsWerte()
		{
			Ansparphase ansparphase = (Ansparphase)Clone();
			ansparphase.factor = 12;
			return ansparphase;
		}

		/// <summary>
		/// With false the caller gets this same annual instance, so setters called on the result
		/// change this object.
		/// </summary>
		public Ansparphase getAnsparphaseWerte(bool monatswerte)
		{
			if (monatswerte)
			{
				return getAnsparphaseMonatsWerte();
			}
			return this;
		}

		/// <summary>
		/// Returns the divisor for a getter. In annual mode it is always factor. In monthly mode it
		/// is the month count when the flag is true and the count is not zero, otherwise 12.
		/// Example: count 6 with flag true gives 6, count 0 gives 12, and flag false gives 12.
		/// </summary>
		private decimal getFactor(bool beruecksichtigeAnzahlMonateMitSparleistung)
		{
			if (factor == 12)
			{
				if (beruecksichtigeAnzahlMonateMitSparleistung)
				{
					// A zero count would make the calling getter divide by zero, so it is replaced
					// by 12.
					if (getAnzahlMonateMitSparleistung() == 0.0m)
					{
						return 12m;
					}
					return getAnzahlMonateMitSparleistung();
				}
			}
			return factor;
		}

		/// <summary>
		/// getAnsparphaseMonatsWerte relies on this copy to get an object whose factor it can
		/// change.
		/// </summary>
		public object Clone()
		{
			return ObjectUtilsJN.shallowCopy(this);
		}

        /// <summary>
        /// Plain factor: the result is one twelfth in monthly mode, whatever the month count.
        /// </summary>
        public decimal getHoechstbeitrag()
        {
            return hoechstbeitrag / factor;
        }

        public decimal getAGBeitragSVErsparnis()
        {
            return agBeitragSVErsparnis/factor;
        }
    }
}
