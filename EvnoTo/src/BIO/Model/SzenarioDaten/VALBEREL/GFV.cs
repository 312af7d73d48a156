/*
 * Models one monthly-benefit insurance component of a BIO scenario. It holds the user's choices:
 * benefit, waiting period, increase options, cessation age and premium variant. Premiums come from
 * passing those choices to Calc_GFV_Mapper.berechne. The current quote is cached in output and
 * rebuilt lazily by cleanUp while the object is dirty, and getOutput triggers that rebuild before
 * returning. The customer's exact age at insurance start decides whether anything is calculated,
 * the maximum benefit and which cessation ages are accepted. setzeUmsetzung combines desired
 * protection, existing cover and implemented sums into a clamped benefit.
 */
using System;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Application;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using EvnoTo.BIO.Calc_Mapper;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using EvnoTo.Model.Einstellungen;
using SyraNor.Quotes.QuariNia.Products.GFV;
using SyraNor.Quotes.QuariNia.Products;

namespace EvnoTo.BIO.Model.Szenariodaten.VALBEREL
{
	/// <summary>
	/// Adds product rules on top of the VALBEREL base, which supplies insurance start, the
	/// implementation flag, the lifelong flag and the setMinMAX clamp.
	/// </summary>
	public class GFV : VALBEREL, ILebensversicherungVALBEREL
	{
        private const string KEY = "GFV";
        /// <summary>
        /// Both short texts contain a CR/LF break for display, and getTextShort picks between them
        /// by isPremiumGFV.
        /// </summary>
        private const string TEXTSHORT = "Grundfähigkeits-\r\nversicherung";
        private const string TEXTSHORT_P = "Premium Grund-\r\nfähigkeitsschutz";

        /// <summary>
        /// Every premium or benefit calculation of this object goes through this single mapper
        /// instance.
        /// </summary>
        private readonly Calc_GFV_Mapper mapper = new Calc_GFV_Mapper();
		private decimal bestehendeAbsicherung;
		/// <summary>
		/// Stays true until setEndAlter is called, and validateEndalter sets it back to true
		/// whenever it corrects the stored age.
		/// </summary>
		private bool defaultEndalter = true;
        /// <summary>
        /// The default of 62 may be replaced on the first read through getEndAlter if it is not
        /// allowed for the customer's age.
        /// </summary>
        private EnumCessationAge endAlter = EnumCessationAge.CessationAge_62;
		private int erhoehungNachLeistung;
		private bool erhoehungVorLeistung = true;
		private int karenzzeit;
		/// <summary>
		/// Starts at 500, the same value getMinLeistung returns whenever a calculation is possible.
		/// </summary>
		private decimal leistung = new decimal(500);
		/// <summary>
		/// Holds the quote from the last successful cleanUp and is null until then.
		/// </summary>
		private GFV_Quote output;
		/// <summary>
		/// Re-entrancy guard, so cleanUp does not start a second rebuild while one is running.
		/// </summary>
		private bool updating;

	    private bool isPremiumGFV = true;

		private const decimal MAX_VERSICHERUNGS_SUMME = 10000M;

		private const decimal MIN_VERSICHERUNGS_SUMME = 500M;

        /// <summary>
        /// Gives the desired protection minus the existing cover, floored at zero. For example, a
        /// desire of 2000 with 800 existing gives 1200, and 2000 with 2300 existing gives 0.
        /// Without a customer it returns 0.
        /// </summary>
        public decimal getOffeneAbsicherungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
		{
			if (getKunde() == null)
			{
				return new decimal(0);
			}
			return Math.Max(((BIOSzenario) getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung() - getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), new decimal(0));
		}

		/// <summary>
		/// The lower bound is 0 when isBerechnung is false, so clamps in setzeUmsetzung then allow
		/// a zero benefit.
		/// </summary>
		public decimal getMinLeistung()
		{
			if (isBerechnung())
			{
				return new decimal(500);
			}
			return new decimal(0);
		}

		public decimal getBeitrag()
		{
			if (!isBerechnung())
			{
				return new decimal(0);
			}
			// getOutput never returns null because it falls back to an empty GFV_Quote, but that
			// quote's Output can still be null.
			if ((getOutput() != null) && (getOutput().Output != null))
			{
				return getOutput().Output.NetFreqPremium;
			}
			return new decimal(0);
		}

		public void setLeistung(decimal value)
		{
			// Stored unclamped; bounds are applied only by callers such as setzeUmsetzung and
			// getUmgesetzteVersicherungssumme.
			leistung = value;
			doDataChangedEvent();
		}

		public decimal getLeistung()
		{
			if (!isBerechnung())
			{
				return new decimal(0);
			}
			// Rounded to whole units with halves going up, so 1234.5 becomes 1235.
			return Math.Round(leistung, 0, MidpointRounding.AwayFromZero);
		}

		public decimal getMaxLeistung()
		{
			// Exact ages 5 to 17 inclusive at insurance start are capped at 1000; every other
			// case, including no customer, gets 10000.
			if ((getKunde() != null) && ((getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) >= 5) && (getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) <= 17)))
			{
				return new decimal(1000);
			}
			return new decimal(10000);
		}

		public decimal getUmgesetzteVersicherungssummeGesamt()
		{
			if (getKunde() == null)
			{
				return getUmgesetzteVersicherungssumme();
			}
			BIOSzenario szenario = (BIOSzenario) getKunde().getSzenario();
			var sum = getUmgesetzteVersicherungssumme();
			// The EU and BUS sums are added only when the matching loss setting is on, the same
			// flags that gate getBestehendeAbsicherungEU and getBestehendeAbsicherungBU.
			if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsunfaehigkeitsrente)
			{
				sum += szenario.getUmsetzungEu().getUmgesetzteVersicherungssumme();
			}
			if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Berufsunfaehigkeitsrente)
			{
				sum += szenario.getBUS().getUmgesetzteVersicherungssumme();
			}
			return sum;
		}

		public decimal getMinBeitrag()
		{
			// Uses the fixed minimum of 500 even when isBerechnung is false, and passes no offer
			// or proposal parameters.
			GFV_Quote quote = mapper.berechne(getEndAlter(), getKarenzzeit(), isLebenslang(), getErhoehungNachLeistung(), getErhoehungVorLeistung(), new decimal(500), isPremium(), getVersicherungsbeginn(), null, null, false);
			if ((quote != null) && (quote.Output != null))
			{
				return quote.Output.NetFreqPremium;
			}
			return new decimal(0);
		}

		public decimal getMaxBeitrag()
		{
			// Same inputs as getMinBeitrag but at the age-dependent maximum benefit, so the two
			// together give the premium range for the current options.
			GFV_Quote quote = mapper.berechne(getEndAlter(), getKarenzzeit(), isLebenslang(), getErhoehungNachLeistung(), getErhoehungVorLeistung(), getMaxLeistung(), isPremium(), getVersicherungsbeginn(), null, null, false);
			if ((quote != null) && (quote.Output != null))
			{
				return quote.Output.NetFreqPremium;
			}
			return new decimal(0);
		}

        /// <summary>
        /// Switches implementation on or off and updates the benefit only when the flag actually
        /// changes. Switching on from off sets the benefit to the open gap, clamped to the min/max
        /// range; for a gap of 12000 at age 30 that is 10000, and for a gap of 300 it is 500.
        /// Switching off uses 0, which clamps to the minimum. With setzteMinimum, the minimum is
        /// used either way.
        /// </summary>
        public void setzeUmsetzung(bool umsetzung, bool mitDefaultRentenginn, bool setzteMinimum, decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
		{
			decimal setWert;
			if (!isUmsetzen())
			{
				if (umsetzung && mitDefaultRentenginn)
				{
					((BIOSzenario) getKunde().getSzenario()).setLaufzeitAngepasst(getKey());
					setDirty(true);
				}
                // Computed while the flag is still off, so this object's own implemented sum
                // counts as 0 and the gap is measured without it.
                setWert = getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
			}
			else
			{
				setWert = new decimal(0);
			}
			// Nothing has changed the flag since the check above, so this equals its state at
			// entry.
			bool zuvorGesetzt = isUmsetzen();
			setUmsetzen(umsetzung);
			if (zuvorGesetzt != umsetzung)
			{
				if (setzteMinimum)
				{
					setLeistung(getMinLeistung());
					// Returning here skips the gap-based value computed above.
					return;
				}
				setLeistung(setMinMAX(setWert, getMinLeistung(), getMaxLeistung()));
			}
		}

		public string getKey()
		{
			return KEY;
		}

		public string getTextShort()
		{
            if (isPremiumGFV == true)
            {
                return TEXTSHORT_P;
            }
            else
            {
                return TEXTSHORT;
            }
			
		}

        public decimal getGewuenschteVersicherungssumme()
        {
            // Has no null check, so a customer must be set.
            return ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
        }

		public bool isProduktMitMonatlicherLeistung()
		{
			return true;
		}

        /// <summary>
        /// Returns monthly existing cover. It adds this object's own cover to the BU and EU cover
        /// that the settings allow. If the customer has a statutory old-age pension for P1, a
        /// twelfth of the full or the partial annual reduced-earning pension is added, chosen by
        /// the scenario's type. For example, own 300, BU 500, EU 0 and a partial pension of 6000
        /// give 1300.
        /// </summary>
        public decimal getBestehendeAbsicherungGesamt(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            ArbeitskraftabsicherungEinstellungen arbeitskraftabsicherungEinstellungen = ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherungEinstellungen();
            // With that setting off, the statutory pension arguments count as zero.
            if (!arbeitskraftabsicherungEinstellungen.VerlustGFV_Erwerbsminderungsrente)
            {
                volleErwerbsminderungsrente = new decimal(0);
                teilweiseErwerbsminderungsrente = new decimal(0);
            }            
            // This local shadows the field; the field holds only the cover entered on this object.
            var bestehendeAbsicherung = this.bestehendeAbsicherung + getBestehendeAbsicherungBU() + getBestehendeAbsicherungEU();
            if (!getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.P1))
            {
                return bestehendeAbsicherung;
            }
            if ((((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getErwerbsminderungsArt() == Erwebsminderungsrente.volle))
            {
                return bestehendeAbsicherung + (volleErwerbsminderungsrente / new decimal(12));
            }
            return bestehendeAbsicherung + (teilweiseErwerbsminderungsrente / new decimal(12));
        }

		public GFV_Quote getOutput()
		{
			// Runs first so the returned quote reflects any inputs changed since the last rebuild.
			cleanUp();
			if (output != null)
			{
				return output;
			}
			return new GFV_Quote();
		}

		public void setBestehendeAbsicherung(decimal value)
		{
			decimal zuvorGesetzt = bestehendeAbsicherung;
			bestehendeAbsicherung = value;
			// Passes the old and the new value to the change event, unlike setLeistung, which
			// passes none.
			doDataChangedEvent(zuvorGesetzt, bestehendeAbsicherung);
		}

		public decimal getBestehendeAbsicherung()
		{
			return bestehendeAbsicherung;
		}

		public bool isBerechnung()
		{
			if (getKunde() != null)
			{
				DateTimeJN versicherungsbeginn = getVersicherungsbeginn();
				// Calculation is allowed only for exact ages 5 to 61 inclusive at insurance start;
				// without a customer it is allowed.
				if (getKunde().getInteressent().getAlterExakt(versicherungsbeginn) > 61 || getKunde().getInteressent().getAlterExakt(versicherungsbeginn) < 5)
				{
					return false;
				}
			}
			return true;
		}

		public decimal getBestehendeAbsicherungBU()
		{
			// Needs a customer and returns 0 unless the BU loss setting is on.
			ArbeitskraftabsicherungEinstellungen arbeitskraftabsicherungEinstellungen = ((BIOSzenario) getKunde().getSzenario()).getArbeitskraftabsicherungEinstellungen();
			if (!arbeitskraftabsicherungEinstellungen.VerlustGFV_Berufsunfaehigkeitsrente)
			{
				return new decimal(0);
			}
			return ((BIOSzenario) getKunde().getSzenario()).getBUS().getBestehendeAbsicherung();
		}

		public decimal getBestehendeAbsicherungEU()
		{
			// Needs a customer and returns 0 unless the EU loss setting is on.
			ArbeitskraftabsicherungEinstellungen arbeitskraftabsicherungEinstellungen = ((BIOSzenario) getKunde().getSzenario()).getArbeitskraftabsicherungEinstellungen();
			if (!arbeitskraftabsicherungEinstellungen.VerlustGFV_Erwerbsunfaehigkeitsrente)
			{
				return new decimal(0);
			}
			return ((BIOSzenario) getKunde().getSzenario()).getErwerbsunfaehigkeit().getBestehendeAbsicherung();
		}

		public bool getErhoehungVorLeistung()
		{
			return erhoehungVorLeistung;
		}

		public void setErhoehungVorLeistung(bool value)
		{
			erhoehungVorLeistung = value;
		}

		public void setErhoehungNachLeistung(int value)
		{
			erhoehungNachLeistung = value;
		}

		public int getErhoehungNachLeistung()
		{
			return erhoehungNachLeistung;
		}

		public void setKarenzzeit(int value)
		{
			karenzzeit = value;
		}

		public int getKarenzzeit()
		{
			return karenzzeit;
		}

        public void setEndAlter(EnumCessationAge value)
		{
			endAlter = value;
			// Any explicit choice marks the age as user-set, until validateEndalter overrides it.
			defaultEndalter = false;
		}

        public EnumCessationAge getEndAlter()
		{
			// Reading has side effects: an invalid value is overwritten in the field, and
			// defaultEndalter may flip back to true.
			endAlter = validateEndalter(endAlter);
			return endAlter;
		}
		
		///<summary>Korrigiert ungültige Eingaben des Nutzers bzgl. des Endalters</summary>
        private EnumCessationAge validateEndalter(EnumCessationAge enumCessationAge)
        {
            EnumCessationAge enumCessationAge1 = enumCessationAge;
			// Needs a customer, so getEndAlter and every mapper call also need one.
			int alterBetroffenePerson = getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn());

			if ((alterBetroffenePerson >= 5) && (alterBetroffenePerson <= 9) && (enumCessationAge1 != EnumCessationAge.CessationAge_55))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_55;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 9) && (alterBetroffenePerson <= 11) && ((enumCessationAge1 != EnumCessationAge.CessationAge_55) && (enumCessationAge1 != EnumCessationAge.CessationAge_60)))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_60;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 11) && (alterBetroffenePerson <= 14) && ((((enumCessationAge1 != EnumCessationAge.CessationAge_55) && (enumCessationAge1 != EnumCessationAge.CessationAge_60)) && (enumCessationAge1 != EnumCessationAge.CessationAge_62))))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_62;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 14) && (alterBetroffenePerson <= 16) && ((((((enumCessationAge1 != EnumCessationAge.CessationAge_55) && (enumCessationAge1 != EnumCessationAge.CessationAge_60)) && (enumCessationAge1 != EnumCessationAge.CessationAge_62)) && (enumCessationAge1 != EnumCessationAge.CessationAge_65)) && (enumCessationAge1 != EnumCessationAge.CessationAge_67))))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_62;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 16) && (alterBetroffenePerson <= 49) && ((((((enumCessationAge1 != EnumCessationAge.CessationAge_55) && (enumCessationAge1 != EnumCessationAge.CessationAge_60)) && (enumCessationAge1 != EnumCessationAge.CessationAge_62)) && (enumCessationAge1 != EnumCessationAge.CessationAge_65)) && (enumCessationAge1 != EnumCessationAge.CessationAge_67))))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_62;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 49) && (alterBetroffenePerson <= 54) && ((((enumCessationAge1 != EnumCessationAge.CessationAge_60) && (enumCessationAge1 != EnumCessationAge.CessationAge_62)) && (enumCessationAge1 != EnumCessationAge.CessationAge_65)) && (enumCessationAge1 != EnumCessationAge.CessationAge_67)))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_62;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 54) && (alterBetroffenePerson <= 56) && ((enumCessationAge1 != EnumCessationAge.CessationAge_62) && (enumCessationAge1 != EnumCessationAge.CessationAge_65)) && (enumCessationAge1 != EnumCessationAge.CessationAge_67))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_65;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 56) && (alterBetroffenePerson <= 59) && ((enumCessationAge1 != EnumCessationAge.CessationAge_65) && (enumCessationAge1 != EnumCessationAge.CessationAge_67)))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_65;
				defaultEndalter = true;
			}
			else if ((alterBetroffenePerson > 59) && (alterBetroffenePerson <= 61) && (enumCessationAge1 != EnumCessationAge.CessationAge_67))
			{
                enumCessationAge1 = EnumCessationAge.CessationAge_67;
				defaultEndalter = true;
			}
			return enumCessationAge1;
		}

		public decimal getAbsicherungslueckeNachUmsetzungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
		{
            // Subtracts the implemented sums from the open gap, floored at zero. For example, an
            // open gap of 1200 with 1000 implemented leaves 200.
            decimal offeneAbsicherung = getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
			decimal umgesetzteVersicherungssumme = getUmgesetzteVersicherungssummeGesamt();
			return Math.Max(offeneAbsicherung - umgesetzteVersicherungssumme, new decimal(0));
		}

		public bool isDefaultEndalter()
		{
			return defaultEndalter;
		}

        public decimal berechneBeitrag(decimal leistung1)
		{
			// Prices any benefit without touching the cached output or the stored benefit.
			GFV_Quote quote = mapper.berechne(getEndAlter(), getKarenzzeit(), isLebenslang(), getErhoehungNachLeistung(), getErhoehungVorLeistung(), leistung1, isPremium(), getVersicherungsbeginn(), null, null, false);
			if ((quote != null) && (quote.Output != null))
			{
				return quote.Output.NetFreqPremium;
			}
			return new decimal(0);
		}

		public decimal berechneLeistung(decimal beitrag)
		{
            // Here the premium goes into the benefit slot, and the final true is the only
            // difference from berechneBeitrag; the benefit is read back from MonthlyBenefit.
            GFV_Quote quote = mapper.berechne(getEndAlter(), getKarenzzeit(), isLebenslang(), getErhoehungNachLeistung(), getErhoehungVorLeistung(), beitrag, isPremium(), getVersicherungsbeginn(), null, null, true);
			if ((quote != null) && (quote.Output != null))
			{
				// The result is clamped to 500 and the age maximum. A returned 350 becomes 500,
				// and 1500 at age 10 becomes 1000.
				decimal leistung = Math.Max(quote.Output.MonthlyBenefit, new decimal(500));
				return Math.Min(getMaxLeistung(), leistung);
			}
			return new decimal(0);
		}

		protected override void cleanUp()
		{
			// Skips the rebuild when nothing changed or when a rebuild is already running.
			if (!isDirty() || updating)
			{
				return;
			}
			updating = true;
			try
			{
				// Offer and proposal parameters reach the mapper only here; they are non-null only
				// during PrintOffer.
				output = mapper.berechne(getEndAlter(), getKarenzzeit(), isLebenslang(), getErhoehungNachLeistung(), getErhoehungVorLeistung(), getLeistung(), isPremium(), getVersicherungsbeginn(), getOfferParameter(), getProposalParameter(), false);
			}
			finally
			{
				updating = false;
			}
			// Reached only if berechne did not throw; after a failure the object stays dirty, so
			// the next getOutput tries again.
			setDirty(false);
		}

        public void setValue(int karenzzeit1, int erhNachLst, bool erhVorLst, EnumCessationAge endalter, bool lebenslang1, bool isPremium)
		{
			setKarenzzeit(karenzzeit1);
			setErhoehungNachLeistung(erhNachLst);
			setErhoehungVorLeistung(erhVorLst);
			// setEndAlter clears defaultEndalter, so setValue always marks the cessation age as
			// user-set.
			setEndAlter(endalter);
			setLebenslang(lebenslang1);
            setPremium(isPremium);
            
			// Marks the defaults as changed before the single change event for all the values set
			// above.
			setDefaultGeandert(true);
			doDataChangedEvent();
		}

		public decimal getUmgesetzteVersicherungssumme()
		{
			if (isUmsetzen())
			{
				// Clamps the benefit into the allowed range before rounding. When calculation is
				// not allowed both the benefit and the minimum are 0, so this returns 0.
				return Math.Round(setMinMAX(getLeistung(), Convert.ToInt32(getMinLeistung()), getMaxLeistung()), 0, MidpointRounding.AwayFromZero);
			}
			return new decimal(0);
		}

	    public bool isPremium()
	    {
	        return isPremiumGFV;
	    }

        public void setPremium(bool isPremium)
        {
            isPremiumGFV = isPremium;
        }

        public bool IsPremium
        {
            get 
            { 
                return isPremium(); 
            }
            set 
            { 
                setPremium(value); 
            }
        }

		/// <summary>
		/// These properties delegate to the get/set methods, so setter events and getter side
		/// effects, such as validating EndAlter on read, still happen.
		/// </summary>
		public decimal Leistung
		{
			get
			{
				return getLeistung();
			}
			set
			{
				setLeistung(value);
			}
		}

		public bool ErhoehungVorLeistung
		{
			get
			{
				return getErhoehungVorLeistung();
			}
			set
			{
				setErhoehungVorLeistung(value);
			}
		}

		public int ErhoehungNachLeistung
		{
			get
			{
				return getErhoehungNachLeistung();
			}
			set
			{
				setErhoehungNachLeistung(value);
			}
		}

		public int Karenzzeit
		{
			get
			{
				return getKarenzzeit();
			}
			set
			{
				setKarenzzeit(value);
			}
		}

        public EnumCessationAge EndAlter
		{
			get
			{
				return getEndAlter();
			}
			set
			{
				setEndAlter(value);
			}
		}

		public decimal BestehendeAbsicherung
		{
			get
			{
				return getBestehendeAbsicherung();
			}
			set
			{
				setBestehendeAbsicherung(value);
			}
		}
	}

}
