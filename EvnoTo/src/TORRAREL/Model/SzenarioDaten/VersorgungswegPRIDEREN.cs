/*
 * Models a single-premium guaranteed investment annuity for one insured person of a customer. It
 * holds the premium, expected return, fund choice, insurance start and payment start, and works
 * out the guaranteed annual annuity from them. Setters report changes through the base class's
 * data-changed event. getRenteGarantie runs cleanUp, which, only while the object is dirty,
 * validates the inputs and then either calls the external GIR calculation or sets the result to
 * zero. The allowed ages, amounts and dates differ between an annuity that starts immediately and
 * a deferred one. A customer with a person for the chosen VIPA must be set before any
 * age-dependent method runs, because they all read that person.
 */
using System;
using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Products.GIR;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Zeitdaten.Output;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Basisklassen;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Util;
using BriroBex.Common;

namespace EvnoTo.TORRAREL.Model.SzenarioDaten
{
	public class VersorgungswegPRIDEREN : AbstractBaseObject
	{
		/// <summary>
		/// Derives the default insurance start from the application's calculation date and two
		/// configured settings, so an instance has a start date before any customer is set.
		/// </summary>
		protected VersorgungswegPRIDEREN()
		{
			this.versicherungsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(), ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(), ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
		}

		/// <summary>
		/// Hands the same VIPA to the default applicant, so the scenario and its Antragsteller
		/// refer to the same person role.
		/// </summary>
		public VersorgungswegPRIDEREN(VIPA vipa) : this()
		{
			this.vipa = vipa;
			this.antragsteller.setVIPA(vipa);
		}

		/// <summary>
		/// Forwards the customer to the applicant as well, so both read the same person data.
		/// </summary>
		public override void setKunde(Kunde k)
		{
			base.setKunde(k);
            antragsteller.setKunde(k);
		}

		public void setAntragsteller(Antragsteller value)
		{
			this.antragsteller = value;
		}

		public Antragsteller getAntragsteller()
		{
			return this.antragsteller;
		}

		public void setCustomerParameter(object value)
		{
			this.customerParameter = value;
		}

		public object getCustomerParameter()
		{
			return this.customerParameter;
		}

		/// <summary>
		/// Reports the old and new value through the base class's data-changed event, as the other
		/// value setters here do; setAntragsteller, setCustomerParameter, setVipa and
		/// setVersicherungsbeginnChanged store their value without reporting it.
		/// </summary>
		public void setAnlagebetrag(decimal value)
		{
			decimal oldValue = this.anlagebetrag;
			this.anlagebetrag = value;
			base.doDataChangedEvent(oldValue, this.anlagebetrag);
		}

		public decimal getAnlagebetrag()
		{
			return this.anlagebetrag;
		}

		public void setRendite(decimal value)
		{
			decimal oldValue = this.rendite;
			this.rendite = value;
			base.doDataChangedEvent(oldValue, this.rendite);
		}

		public decimal getRendite()
		{
			return this.rendite;
		}

		/// <summary>
		/// Runs cleanUp first, so the value is recomputed or zeroed only when the object is dirty;
		/// otherwise the result of the last calculation comes back unchanged.
		/// </summary>
		public decimal getRenteGarantie()
		{
			this.cleanUp();
			return this.renteGarantie;
		}

		public void setSofortBeginnendeRente(bool value)
		{
			bool oldValue = this.sofortBeginnendeRente;
			this.sofortBeginnendeRente = value;
			base.doDataChangedEvent(oldValue, this.sofortBeginnendeRente);
		}

		public bool isSofortBeginnendeRente()
		{
			return this.sofortBeginnendeRente;
		}

		public DateTimeJN getVersicherungsbeginn()
		{
			return this.versicherungsbeginn;
		}

		public void setVersicherungsbeginn(DateTimeJN value)
		{
			DateTimeJN oldValue = this.versicherungsbeginn;
			this.versicherungsbeginn = value;
			base.doDataChangedEvent(oldValue, this.versicherungsbeginn);
		}

		public void setFondauswahl(GIRFunds value)
		{
			GIRFunds oldValue = this.fondsauswahl;
			this.fondsauswahl = value;
			base.doDataChangedEvent(oldValue, this.fondsauswahl);
		}

		public GIRFunds getFondauswahl()
		{
			return this.fondsauswahl;
		}

		public void setVipa(VIPA value)
		{
			this.vipa = value;
		}

		public VIPA getVipa()
		{
			return this.vipa;
		}

		/// <summary>
		/// Lowest selectable start age: 60 for anyone younger than 60 at insurance start, otherwise
		/// one more than the age one month after start. For example, a person aged 65 at start who
		/// is still 65 a month later gets 66.
		/// </summary>
		public int getMindestrentenbeginn()
		{
			if (this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn()) < 60)
			{
				return 60;
			}
			return Math.Max(this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn().addMonths(1)) + 1, 60);
		}

		/// <summary>
		/// Under 60 at start, the result is max(age + 20, 60): age 45 gives 65, and age 38 gives
		/// 60. From 60 on it is always 80.
		/// </summary>
		public int getMaxrentenbeginn()
		{
			if (this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn()) < 60)
			{
				return Math.Max(60 + this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn()) - 40, 60);
			}
			return 80;
		}

		public void setVersicherungsbeginnChanged(bool value)
		{
			this.versicherungsbeginnChanged = value;
		}

		public bool isVersicherungsbeginnChanged()
		{
			return this.versicherungsbeginnChanged;
		}

		/// <summary>
		/// Sets the changed flag before storing the date, whereas setVersicherungsbeginn leaves
		/// that flag alone.
		/// </summary>
		public void setBeginnVersicherung(DateTimeJN value)
		{
			this.setVersicherungsbeginnChanged(true);
			this.setVersicherungsbeginn(value);
		}

		public IOutputZeitdaten getZeitdaten()
		{
			// Builds time data from the insurance start, the payment start date, the configured
			// savings-years setting and yearly payment; getErrorText reads the savings-phase
			// length from this result.
			IInputZeitdaten input = new InputZeitdaten(this.getVersicherungsbeginn(), this.getRentenzahlungsbeginnDatum(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.Jaehrlich);
			ZeitdatenService zeitdatenService = new ZeitdatenService(input);
			return zeitdatenService.getOutputZeitdaten();
		}

		/// <summary>
		/// Makes the offer parameter visible to berechneVersorgungsweg only for this call and
		/// clears it afterwards. This path skips validation and does not reset the dirty flag.
		/// </summary>
		public virtual void PrintOffer(object customerParameter)
		{
			this.setCustomerParameter(customerParameter);
			this.berechneVersorgungsweg();
			this.setCustomerParameter(null);
		}

		public void setAnlagebetragAusAnderenQuellen(decimal value)
		{
			decimal oldValue = this.anlagebetragAusAnderenQuellen;
			this.anlagebetragAusAnderenQuellen = value;
			base.doDataChangedEvent(oldValue, this.anlagebetragAusAnderenQuellen);
		}

		public decimal getAnlagebetragAusAnderenQuellen()
		{
			return this.anlagebetragAusAnderenQuellen;
		}

		public void setVorgabeRentenzahlungsbeginnDatum(bool value)
		{
			bool oldValue = this.vorgabeRentenzahlungsbeginnDatum;
			this.vorgabeRentenzahlungsbeginnDatum = value;
			base.doDataChangedEvent(oldValue, this.vorgabeRentenzahlungsbeginnDatum);
		}

		public bool isVorgabeRentenzahlungsbeginnDatum()
		{
			return this.vorgabeRentenzahlungsbeginnDatum;
		}

		/// <summary>
		/// The premium used for validation and calculation is the entered amount plus the amount
		/// from other sources.
		/// </summary>
		public decimal getSummeAnlagebetrag()
		{
			return this.getAnlagebetragAusAnderenQuellen() + this.getAnlagebetrag();
		}

		protected void berechneVersorgungsweg()
		{
			GIR_Input gir_Input = new GIR_Input();
			// The client is built from the insured person's exact age at insurance start, sex,
			// smoker status, birth date, occupation group and the customer's marital status; all
			// other arguments are fixed values.
			Client client = CLHelper.generateClient(false, this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn()), this.getKunde().getPerson(this.getVipa()).getGeschlecht(), this.getKunde().getPerson(this.getVipa()).isRaucher(), false, string.Empty, string.Empty, string.Empty, this.getKunde().getPerson(this.getVipa()).getGeburtsdatum(), null, null, string.Empty, -1, -1, this.getKunde().isVerheiratet(), this.getKunde().getPerson(this.getVipa()).getBerufsgruppe(), string.Empty, string.Empty, Contact_Enums.DeskworkAllocation.NotApplicable, Contact_Enums.EducationLevels.Apprenticeship, 67);
			gir_Input.CalculationBasisAmount = this.getSummeAnlagebetrag();
			// The return is passed as a percentage to CLHelper: 0.03 becomes 3.0, and the index it
			// returns is sent as a string.
			gir_Input.FundGrowth = CLHelper.getIndexOfRenditeGIRGroup1((double)this.getRendite() * 100.0).ToString();
			// Only a return of exactly 0.03, the field's default, selects growth group 0; any
			// other value selects group 1.
			if (this.getRendite() == 0.03m)
			{
				gir_Input.FundGrowthGroup = 0;
			}
			else
			{
				gir_Input.FundGrowthGroup = 1;
			}
			gir_Input.FundId = (int)this.getFondauswahl();
			gir_Input.LifeAssured = client;
			gir_Input.PolicyOwner = client;
			gir_Input.PolicyStartDate = new DateTime?(this.getVersicherungsbeginn().getDateTime());
			// An immediate annuity uses fixed-year dates and a retirement date one month after
			// insurance start. A deferred one uses the stored payment start date.
			if (this.isSofortBeginnendeRente())
			{
				gir_Input.AllowedDates = eDateSelection.FixedYears;
				gir_Input.Sofort = eMaturityDateOption.SofortYear;
				gir_Input.QuoteRetirementDate = new DateTime?(this.getVersicherungsbeginn().addMonths(1).getDateTime());
			}
			else
			{
				gir_Input.AllowedDates = eDateSelection.Unrestricted;
				gir_Input.Sofort = eMaturityDateOption.None;
				gir_Input.QuoteRetirementDate = new DateTime?(this.getRentenzahlungsbeginnDatum().getDateTime());
			}
			GIR_PrintOutput gir_PrintOutput = BriroBex.GIR.Calc_GIR.berechne_GIR(gir_Input, (OfferParameter)this.getCustomerParameter());
			// The guaranteed annuity is twelve times the quote's initial payment, for example 250
			// becomes 3000.
			this.renteGarantie = gir_PrintOutput.Quote.Output.InitialPayment * 12m;
		}

		/// <summary>
		/// Clears the dirty flag whether or not validation passed, so an invalid input leaves the
		/// result at 0 until the object is dirty again.
		/// </summary>
		protected override void cleanUp()
		{
			if (!this.isDirty())
			{
				return;
			}
			if (this.validate())
			{
				this.berechneVersorgungsweg();
			}
			else
			{
				this.renteGarantie = 0m;
			}
			this.setDirty(false);
		}

		public bool validate()
		{
			// Checks the summed premium, the age at payment start and the exact age at insurance
			// start.
			return this.validate(this.getSummeAnlagebetrag(), this.getRentenbeginnAlter(), this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn())) == ValidityCheck.VALIDITYERROR.KEIN_ERROR;
		}

		public ValidityCheck.VALIDITYERROR validate(decimal einmalbeitrag, int rentenbeginn, int alter)
		{
			if (this.getErrorText(einmalbeitrag, rentenbeginn, alter).Length > 0)
			{
				return ValidityCheck.VALIDITYERROR.QUITE_ERROR;
			}
			return ValidityCheck.VALIDITYERROR.KEIN_ERROR;
		}

		/// <summary>
		/// Returns the message for the first failing check, or an empty string when all pass.
		/// Immediate annuities require entry age 60–80 and a premium of 20,000–1,000,000 and ignore
		/// the payment-start age. Deferred ones require entry age 40–70, payment-start age 60–80, a
		/// premium of 10,000–1,000,000 and at most 20 savings years. All bounds are inclusive.
		/// </summary>
		public string getErrorText(decimal einmalbeitrag, int rentenbeginn, int alter)
		{
			if (this.isSofortBeginnendeRente())
			{
				if (alter < 60)
				{
					return "Die GARANTIE INVESTMENT RENTE kann frühestens mit 60 Jahren abgeschlossen werden.";
				}
				if (alter > 80)
				{
					return "Die GARANTIE INVESTMENT RENTE kann spätestens mit 80 Jahren abgeschlossen werden.";
				}
				if (einmalbeitrag < 20000m)
				{
					return "Die Mindestanlagesumme bei der GARANTIE INVESTMENT RENTE beträgt 20.000 €.";
				}
				if (einmalbeitrag > 1000000m)
				{
					return "Der Höchstbeitrag bei der GARANTIE INVESTMENT RENTE beträgt 1.000.000 €.";
				}
			}
			else
			{
				if (alter < 40)
				{
					return "Die GARANTIE INVESTMENT RENTE kann frühestens mit 40 Jahren abgeschlossen werden.";
				}
				if (alter > 70)
				{
					return "Die GARANTIE INVESTMENT RENTE kann spätestens mit 70 Jahren abgeschlossen werden.";
				}
				if (rentenbeginn < 60)
				{
					return "Bei der GARANTIE INVESTMENT RENTE kann die Kapitalauszahlung frühestens mit 60 Jahren erfolgen.";
				}
				if (rentenbeginn > 80)
				{
					return "Bei der GARANTIE INVESTMENT RENTE kann die Kapitalauszahlung spätestens mit 80 Jahren erfolgen.";
				}
				if (einmalbeitrag < 10000m)
				{
					return "Die Mindestanlagesumme bei der GARANTIE INVESTMENT RENTE beträgt 10.000 €.";
				}
				if (einmalbeitrag > 1000000m)
				{
					return "Der Höchstbeitrag bei der GARANTIE INVESTMENT RENTE beträgt 1.000.000 €.";
				}
				// Checked last because it builds time data from both stored dates.
				if (this.getZeitdaten().getAnzahlJahreAnsparphase() > 20)
				{
					return "Eine Aufschubdauer von mehr als 20 Jahren ist bei der GARANTIE INVESTMENT RENTE nicht möglich.";
				}
			}
			return string.Empty;
		}

		public void setRentenzahlungsbeginnDatum(DateTimeJN value)
		{
			DateTimeJN oldValue = this.rentenzahlungsbeginnDatum;
			this.rentenzahlungsbeginnDatum = value;
			base.doDataChangedEvent(oldValue, this.rentenzahlungsbeginnDatum);
		}

		public DateTimeJN getRentenzahlungsbeginnDatum()
		{
			return this.rentenzahlungsbeginnDatum;
		}

		public void setRentenzahlungsbeginn(DateTimeJN date)
		{
			this.setRentenzahlungsbeginnDatum(date);
		}

		/// <summary>
		/// Does nothing while a fixed payment start date is preset, so an explicit date is not
		/// overwritten by an age.
		/// </summary>
		public void setRentenzahlungsbeginn(int alter)
		{
			if (!this.isVorgabeRentenzahlungsbeginnDatum())
			{
				DateTimeJN dateTimeJN = this.getKunde().getPerson(this.getVipa()).getGeburtsdatum();
				// A 29 February birthday is moved to 1 March before years are added, so the target
				// date is 1 March in every target year.
				if (DateTimeJN.isLeapYear(dateTimeJN.getYear()) && dateTimeJN.getMonth() == 2 && dateTimeJN.getDay() == 29)
				{
					dateTimeJN = dateTimeJN.addDays(1);
				}
				DateTimeJN dateTimeJN2 = dateTimeJN.addYears(alter);
				DateTimeJN maxrentenzahlungsbeginn = this.getMaxrentenzahlungsbeginn();
				// Ages past the maximum payment start date are capped to that date.
				if (dateTimeJN2.compareDate(maxrentenzahlungsbeginn) > 0)
				{
					dateTimeJN2 = maxrentenzahlungsbeginn;
				}
				this.setRentenzahlungsbeginnDatum(dateTimeJN2);
			}
		}

		public int getRentenbeginnAlter()
		{
			// The payment start age used for validation is the exact age at the payment start date,
			// so a deferred start before 60 trips the minimum-age check.
			return this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.rentenzahlungsbeginnDatum);
		}

		public DateTimeJN getMindestrentenzahlungsbeginn()
		{
			// Under 60 at start, the earliest date is the 60th birthday, unless that lies beyond
			// the maximum date, in which case the maximum is used.
			if (this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn()) < 60)
			{
				DateTimeJN dateTimeJN = this.getKunde().getPerson(this.getVipa()).getGeburtsdatum().addYears(60);
				DateTimeJN maxrentenzahlungsbeginn = this.getMaxrentenzahlungsbeginn();
				if (dateTimeJN.compareDate(maxrentenzahlungsbeginn) > 0)
				{
					return maxrentenzahlungsbeginn;
				}
				return dateTimeJN;
			}
			// From 60 on, the earliest date is one day plus one month after insurance start.
			return this.getVersicherungsbeginn().addDays(1).addMonths(1);
		}

		public DateTimeJN getMaxrentenzahlungsbeginn()
		{
			// Up to age 60 at start, the latest date is twenty years after start; from 61 on, it
			// is the day before the 81st birthday.
			if (this.getKunde().getPerson(this.getVipa()).getAlterExakt(this.getVersicherungsbeginn()) < 61)
			{
				return this.getVersicherungsbeginn().addYears(20);
			}
			return this.getKunde().getPerson(this.getVipa()).getGeburtsdatum().addYears(81).addDays(-1);
		}

		/// <summary>
		/// These properties wrap the get/set methods, so property writes also fire the same change
		/// events.
		/// </summary>
		public decimal Anlagebetrag
		{
			get
			{
				return this.getAnlagebetrag();
			}
			set
			{
				this.setAnlagebetrag(value);
			}
		}

		public decimal Rendite
		{
			get
			{
				return this.getRendite();
			}
			set
			{
				this.setRendite(value);
			}
		}

		public bool SofortBeginnendeRente
		{
			get
			{
				return this.isSofortBeginnendeRente();
			}
			set
			{
				this.setSofortBeginnendeRente(value);
			}
		}

		public DateTimeJN Versicherungsbeginn
		{
			get
			{
				return this.getVersicherungsbeginn();
			}
			set
			{
				this.setVersicherungsbeginn(value);
			}
		}

		public GIRFunds Fondauswahl
		{
			get
			{
				return this.getFondauswahl();
			}
			set
			{
				this.setFondauswahl(value);
			}
		}

		public bool VersicherungsbeginnChanged
		{
			get
			{
				return this.isVersicherungsbeginnChanged();
			}
			set
			{
				this.setVersicherungsbeginnChanged(value);
			}
		}

		public decimal AnlagebetragAusAnderenQuellen
		{
			get
			{
				return this.getAnlagebetragAusAnderenQuellen();
			}
			set
			{
				this.setAnlagebetragAusAnderenQuellen(value);
			}
		}

		public bool VorgabeRentenzahlungsbeginnDatum
		{
			get
			{
				return this.isVorgabeRentenzahlungsbeginnDatum();
			}
			set
			{
				this.setVorgabeRentenzahlungsbeginnDatum(value);
			}
		}

		public DateTimeJN RentenzahlungsbeginnDatum
		{
			get
			{
				return this.getRentenzahlungsbeginnDatum();
			}
			set
			{
				this.setRentenzahlungsbeginnDatum(value);
			}
		}

		public VIPA VIPA
		{
			get
			{
				return this.getVipa();
			}
			set
			{
				this.setVipa(value);
			}
		}

		public Antragsteller Antragsteller
		{
			get
			{
				return this.getAntragsteller();
			}
			set
			{
				this.setAntragsteller(value);
			}
		}

		/// <summary>
		/// The default applicant is created for VIPA.VP with a Leibrente type; the public
		/// constructor then sets its VIPA to the one passed in.
		/// </summary>
		private Antragsteller antragsteller = new Antragsteller(VIPA.VP, Rententyp.Leibrente);

		private decimal anlagebetrag;

		private decimal anlagebetragAusAnderenQuellen;

		/// <summary>
		/// Non-null only while PrintOffer runs, unless it is set directly; it is cast to
		/// OfferParameter for the GIR calculation.
		/// </summary>
		private object customerParameter;

		/// <summary>
		/// The default of 0.03 is the one return value that selects growth group 0.
		/// </summary>
		private decimal rendite = 0.03m;

		private GIRFunds fondsauswahl;

		/// <summary>
		/// Cached result: written by berechneVersorgungsweg, or set to 0 by cleanUp when validation
		/// fails.
		/// </summary>
		private decimal renteGarantie;

		private DateTimeJN rentenzahlungsbeginnDatum = new DateTimeJN();

		private bool sofortBeginnendeRente;

		private DateTimeJN versicherungsbeginn;

		private bool versicherungsbeginnChanged;

		private VIPA vipa;

		private bool vorgabeRentenzahlungsbeginnDatum;
	}
}
