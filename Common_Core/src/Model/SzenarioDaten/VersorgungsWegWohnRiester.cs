/*
 * Holds the inputs of a home-ownership Riester scenario, keeps them consistent with each other and
 * with the customer's age, and exposes the results of the WohnRiester calculation engine. Savings
 * duration, loan term, loan end age, purchase period, equity and price are linked: each setter
 * clamps its value, writes dependent fields directly and then reports the change through
 * doDataChangedEvent. Several getters also re-clamp, so reading them can change state. Every
 * result getter first calls cleanUp, which passes all inputs to the mapper only when the object is
 * dirty and caches the returned output; without an output the getters fall back to zero, an empty
 * list or the calculation date.
 */
namespace Common_Core.Model.SzenarioDaten
{
	using System;

	using Common_Base.Application;
	using Common_Base.Delegates;

	using Common_Base_Calc.Types;
	using Common_Base_Calc.Types.Enums;
	using Common_Base_Calc.Types.Finance;
	using Common_Base_Calc.Util;

	using Common_Core.Basisklassen;
	using Common_Core.Model.Calc_Mapper;
	using Common_Core.Model.Kundendaten;

	using EvraRia.Collection;
	using EvraRia.Collection.Interfaces;
	using EvraRia.Util;

	using global::ZaldeNor.Calc_WohnRiester.Output;

	using log4net;

	/// <summary>
	/// Scenario model for home-ownership subsidy. Inputs are kept in range by the setters, and
	/// results are computed lazily by cleanUp and cached in wohnRiesterOutput until the object is
	/// marked dirty again.
	/// </summary>
	[Serializable]
	public class VersorgungsWegWohnRiester : AbstractBaseObject
	{
		/// <summary>
		/// Created once in the constructor and never replaced. setKunde gives it the same Kunde,
		/// and cleanUp passes every input to its berechneWohnRiester and keeps whatever comes back.
		/// </summary>
		private readonly Calc_WohnRiester_Mapper wohnRiesterMapper;

		/// <summary>
		/// Savings years before the loan. A value of 0 or less counts as unset, which lets setKunde
		/// fill in the default for the purchase period; every loan-term and end-age limit is
		/// derived from it.
		/// </summary>
		private int ansparDauer;

		/// <summary>
		/// Added to the price floor in getImmobilienPreisMinMax, so a higher equity can push the
		/// stored price up.
		/// </summary>
		private decimal eigenkapital;

		/// <summary>
		/// Passed to the engine for the financing building-savings contract exactly as stored; no
		/// setter clamps it or links it to the other durations.
		/// </summary>
		private int finanzierungsbausparAnsparDauer;

		/// <summary>
		/// A stored 0 has a special role: getImmobilienPreisMinMax seeds 50000 in its place, and
		/// cleanUp skips the engine while the price is not positive.
		/// </summary>
		private decimal immobilienpreis;

		/// <summary>
		/// Selects the savings-duration range. getKaufzeit and getAnsparDauer_Default replace it
		/// when getKaufzeitListe, which depends on the age, no longer offers it.
		/// </summary>
		private KaufzeitEnum kaufzeit;

		/// <summary>
		/// Last quota taken over from the parameters. Kunde_DataChangedEvent compares against it to
		/// avoid resetting on every change.
		/// </summary>
		private decimal mindestZuteilungsQuote;
		/// <summary>
		/// Read by the cost getters: for BASISRENTE the closing-cost rate and the distribution
		/// years come from the Riester path and the surcharge is 0; for any other type the rate and
		/// years are 0 and the surcharge carries the cost.
		/// </summary>
		private RiesterVertragsart riesterVertragsart;

		/// <summary>
		/// Source of interest, cost and selection settings for the engine; its changes call
		/// doDataChangedEvent on this scenario through the registration made in the constructor or
		/// in setRiesterWeg.
		/// </summary>
		private VersorgungsWegRiester riesterWeg;

		/// <summary>
		/// Last engine result. It stays null until a calculation with a positive price succeeds,
		/// and a later failed run leaves the previous result in place.
		/// </summary>
		private WohnRiesterOutput wohnRiesterOutput;

		/// <summary>
		/// Starting value 1 matches getMinDarlehensDauer; setKunde recalculates it.
		/// </summary>
		private int darlehensDauer = 1;

		/// <summary>
		/// Target age for the loan end before a Kunde is set. Later it is clamped to the range up
		/// to 67.
		/// </summary>
		private int darlehensEndeAlter = 59;

		/// <summary>
		/// Builds the mapper and a preselected Riester path before any Kunde exists, so no limits
		/// or defaults are computed here; setKunde or init does that.
		/// </summary>
		public VersorgungsWegWohnRiester() : base()
		{
			// The mapper is readonly, so this is the only place it is assigned.
			this.wohnRiesterMapper = new Calc_WohnRiester_Mapper();

			// The path is owned by this scenario until setRiesterWeg replaces it. Its setters
			// below run before the listener is registered, so their changes are not forwarded to
			// this scenario.
			this.riesterWeg = new VersorgungsWegRiester();
			this.riesterWeg.setSelektiert(true);
			// Both allowance selections start with mitZulagenantrag; they can be changed later on
			// the path itself.
			this.riesterWeg.setRiesterauswahlVI(Riesterauswahl.mitZulagenantrag);
			this.riesterWeg.setRiesterauswahlPA(Riesterauswahl.mitZulagenantrag);

			// Changes in the Riester path propagate as change events of this scenario.
			this.riesterWeg.registerDataChangedEvent(this.doDataChangedEvent);
		}

        public override void setKunde(Kunde k)
		{
			// The base Kunde must be set first, because getAnsparDauer_Default and the loan-term
			// formula below read the age through getKunde. k must not be null, since the following
			// lines dereference getKunde() without a check.
			base.setKunde(k);
			// The Riester path gets the same Kunde so that its own values refer to the same
			// person.
			this.riesterWeg.setKunde(k);

			// A savings duration that is already set is kept when the Kunde is reassigned.
			if (this.ansparDauer <= 0)
			{
				// getAnsparDauer_Default may also replace kaufzeit when the stored period is not
				// offered at this age; that replacement writes the field directly and raises no
				// event.
				this.ansparDauer = this.getAnsparDauer_Default();
			}

			// Zusaetzliche Initialisierung des Rechenkerns, weil die Attribut fuer den Ajax-Call relevant sind
			this.mindestZuteilungsQuote =
				this.getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuote();

			// Loan term follows from the target end age: end age − current age − savings years +
			// 1, and at least 1. Example: 59 − 40 − 6 + 1 = 14 years. The field is written
			// directly, so no change event is raised here.
			this.darlehensDauer = Math.Max(
				this.darlehensEndeAlter - this.getKunde().getInteressent().getAlter() - this.ansparDauer + 1,
				this.getMinDarlehensDauer());
			// Wohn-Riester-Mapper initialisieren (für AjaxCalls)
			this.wohnRiesterMapper.setKunde(k);
		}

		/// <summary>
		/// Runs when the customer data changes. The quota taken over last is compared with the
		/// parameters, and only a difference triggers the resets below, which go through the
		/// setters and so raise events.
		/// </summary>
		public override void Kunde_DataChangedEvent()
		{
			// Set before both early returns, so even a change that resets nothing makes the next
			// result getter recalculate.
			this.setDirty(true);

			// Without a Kunde neither the quota nor the age is available, so the dirty flag is all
			// that changes.
			if (this.getKunde() == null)
			{
				return;
			}

			// Recalculation is skipped when the parameter quota is unchanged. Savings duration,
			// loan end age, loan term and price are reset only when the quota in the parameters
			// changes.
			if (this.getMindestZuteilungsQuote()
				== this.getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuote())
			{
				return;
			}

			// Mindesparanspruch-Quote
			this.setMindestZuteilungsQuote(
				this.getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuote());

			// Ansparzeit
			this.setAnsparDauer(this.getAnsparDauer_Default());

			// Darlehensende
			this.setDarlehensEndeAlter(
				Math.Max(Math.Min(this.darlehensEndeAlter, this.getMaxDarlehensEndeAlter()), this.getMinDarlehensEndeAlter()));

			// Darlehensdauer
			this.setDarlehensDauer(
				Math.Max(this.getDarlehensEndeAlter() - this.getKunde().getInteressent().getAlter() - this.getAnsparDauer() + 1, this.getMinDarlehensDauer()));

			// Preis
			this.setImmobilienpreis(this.getImmobilienPreisMinMax(this.immobilienpreis));
		}

		/// <summary>
		/// The engine runs again only when the object is dirty, or no Kunde is set, or no output
		/// exists yet. A previous output is kept when the object is clean, or when no Kunde is set.
		/// If there is no output yet and no Kunde, the code still reaches getKunde() below, which
		/// then throws; the exception is caught and only logged.
		/// </summary>
		protected override void cleanUp()
		{
			if (this.isDirty() == false || this.getKunde() == null)
			{
				if (this.wohnRiesterOutput != null)
				{
					return;
				}
			}

			// Every input is read inside the try, so a failure in any getter, such as a missing
			// Kunde or application context, also ends up in the catch below.
			try
			{
				// With a price of 0, the engine is not called, but the dirty flag is still
				// cleared. wohnRiesterOutput keeps its previous value, which may be null.
				if (this.getImmobilienpreis() > 0)
				{
					// Arguments are evaluated left to right: getDarlehensDauer clamps the term
					// before getBauspardarlehensDauer caps the building-loan years by it, and
					// getRiesterRentenStartjahr reads the clamped term again. Interest and cost
					// rates come from the Riester path, and the quotas and interest rates for the
					// building-savings contracts come from the Kunde parameters, all read at call
					// time.
					this.wohnRiesterOutput =
						this.wohnRiesterMapper.berechneWohnRiester(
							this.getAnsparDauer(),
							this.getDarlehensDauer(),
							this.getBauspardarlehensDauer(),
							this.getRiesterWeg(),
							this.getEigenkapital(),
							this.getImmobilienpreis(),
							this.getAnsparStartJahr(),
                            this.getRiesterRentenStartjahr(),
							this.getAbschlusskostenSatz(),
							this.getAnzahlVerteiljahre(),
							this.getVerwaltungskostenSatz(),
							this.getAusgabeaufschlagSatz(),
							this.getZinsAnsparphase(),
							0, // Kaeuferprovision
							false, // Vorfinanzierung
							// Finanzierungsbausparvertrag ist rein optional
							this.getKunde().getBerechnungsparameter().getWohnRiester().getZinsAnsparphaseBausparvertrag(),
							this.getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuote(),
							true,
							// Riester-Finanzierungsbausparvertrag
							this.getFinanzierungsbausparAnsparDauer(),
							this.getKunde().getBerechnungsparameter().getWohnRiester().getZinsAnsparphaseFinanzierungsbausparvertrag(),
							this.getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuoteFinanzierungsbausparvertrag(),
							0,
							0,
							0,
							0,
							this.getDarlehensDauer(),
							0,
							0,
							false, // Wohnriester Verwendung
							0, // Eigentümeranteil
							0.02m); //festzinspaket 
				}

				// Reached only when the engine returns without an exception. On an exception the
				// object stays dirty, so the next getter tries again; an earlier output, if any,
				// remains in place.
				this.setDirty(false);
			}
			catch (Exception e)
			{
				// Errors are only logged, and only when an application context exists. The getters
				// then fall back to zero, empty lists or the start date.
				if (AppContextProvider.getApplicationContext() != null)
				{
					// The exception is not rethrown; callers of the result getters see only the
					// fallback values or the older output.
					AppContextProvider.getApplicationContext().getLogger().error("Rechenkern WohnRiester", e);
				}
			}
		}

		// Init ueber Kunde hinaus
		public void init()
		{
			// Unlike setKunde, every step here goes through a setter, so each one clamps and
			// raises its own change event. A Kunde must be set, because the default and the limits
			// read its age.
			this.setAnsparDauer(this.getAnsparDauer_Default());

			// The current end age is clamped into the present range. Example: 59 with age 40 and 8
			// savings years stays 59 inside 49 to 67; with age 55 the minimum becomes 64, so 59
			// rises to 64.
			this.setDarlehensEndeAlter(
				Math.Max(Math.Min(this.darlehensEndeAlter, this.getMaxDarlehensEndeAlter()), this.getMinDarlehensEndeAlter()));

			// Term from the clamped end age: 59 − 40 − 8 + 1 = 12 in the first example, 64 − 55 −
			// 8 + 1 = 2 in the second.
			this.setDarlehensDauer(
				Math.Max(this.getDarlehensEndeAlter() - this.getKunde().getInteressent().getAlter() - this.getAnsparDauer() + 1, this.getMinDarlehensDauer()));

			// The price only rises to the floor; a price already above it is kept.
			this.setImmobilienpreis(this.getImmobilienPreisMinMax(this.immobilienpreis));
		}

		/// <summary>
		/// Sets the age at which the loan ends; with a Kunde the loan term is re-derived from it at
		/// once, so the two match after this call.
		/// </summary>
		public void setDarlehensEndeAlter(int value)
		{
			// Without a Kunde there are no age-dependent limits, so the value is taken unchecked.
			if (this.getKunde() == null)
			{
				int oldWert = this.darlehensEndeAlter;
				this.darlehensEndeAlter = value;
				// Without a Kunde the loan term is not re-derived; getDarlehensEndeAlter and
				// getDarlehensDauer re-clamp both once a Kunde is present.
				this.doDataChangedEvent(oldWert, this.darlehensEndeAlter);
				return;
			}

			// Previous end age, kept for the change event.
			int tempMax = this.darlehensEndeAlter;
			// The end age is clamped to [min, 67]. The minimum is age + savings years + 1, and it
			// never goes above 67. Example: age 40, 6 savings years gives a range of 47 to 67. The
			// loan term follows from it; since the fields are written directly, there is no mutual
			// recursion with setDarlehensDauer.
			this.darlehensEndeAlter = Math.Max(Math.Min(value, this.getMaxDarlehensEndeAlter()), this.getMinDarlehensEndeAlter());
			// Example: age 40, 6 savings years and end age 67 give 67 − 40 − 6 + 1 = 22, the same
			// value getMaxDarlehensDauer allows.
			this.darlehensDauer = Math.Max(this.darlehensEndeAlter - this.getKunde().getInteressent().getAlter() - this.getAnsparDauer() + 1, this.getMinDarlehensDauer());
			// The event reports the end age only; the term change that came with it raises no
			// event of its own.
			this.doDataChangedEvent(tempMax, this.darlehensEndeAlter);
		}


		/// <summary>
		/// This getter has side effects. It re-clamps the stored value, because age or savings
		/// duration may have changed since it was set, and on a change it adjusts the loan term via
		/// setDarlehensDauer, which raises events. It needs a Kunde.
		/// </summary>
		public int getDarlehensEndeAlter()
		{
			int tempMax = this.darlehensEndeAlter;
			// Example: age 40 with 6 savings years lifts a stored 45 to 47 and lowers a stored 70
			// to 67.
			this.darlehensEndeAlter = Math.Max(Math.Min(this.darlehensEndeAlter, this.getMaxDarlehensEndeAlter()), this.getMinDarlehensEndeAlter());

			if (tempMax != this.darlehensEndeAlter)
			{
				// For the lifted 47 the term becomes 47 − 40 − 6 + 1 = 2, and setDarlehensDauer
				// maps 2 back to 40 + 6 + 2 − 1 = 47, so the end age is not moved a second time.
				this.setDarlehensDauer(
					Math.Max(this.darlehensEndeAlter - this.getKunde().getInteressent().getAlter() - this.getAnsparDauer() + 1, this.getMinDarlehensDauer()));
			}

			return this.darlehensEndeAlter;
		}

		/// <summary>
		/// Stores the savings years as given; no range check is applied here, so a value outside
		/// the purchase-period range is kept.
		/// </summary>
		public void setAnsparDauer(int value)
		{
			if (this.getKunde() == null)
			{
				int oldValue = this.ansparDauer;
				this.ansparDauer = value;
				// Without a Kunde neither the term nor the price is touched.
				this.doDataChangedEvent(oldValue, this.ansparDauer);
				return;
			}

			// Only an actual change recalculates the loan term and the price floor. The loan end
			// age stays as it is, so the term shrinks or grows accordingly.
			int tempMax = this.ansparDauer;
			this.ansparDauer = value;

			if (this.ansparDauer != tempMax)
			{
				// Example: end age 59 and age 40; raising the savings years from 6 to 8 turns the
				// term from 14 into 59 − 40 − 8 + 1 = 12.
				this.darlehensDauer = Math.Max(this.darlehensEndeAlter - this.getKunde().getInteressent().getAlter() - this.ansparDauer + 1, this.getMinDarlehensDauer());
				// A longer savings period changes the subsidy values in the output, and with them
				// the minimum price. getImmobilienPreisMinMax marks the object dirty and
				// recalculates.
				this.setImmobilienpreis(this.getImmobilienPreisMinMax(this.immobilienpreis));
			}

			// The event is raised even when the value did not change.
			this.doDataChangedEvent(tempMax, this.ansparDauer);
		}

		public int getAnsparDauer()
		{
			return this.ansparDauer;
		}

		/// <summary>
		/// Sets the loan term; with a Kunde the term is clamped and the end age follows from it,
		/// the reverse direction of setDarlehensEndeAlter.
		/// </summary>
		public void setDarlehensDauer(int value)
		{
			if (this.getKunde() == null)
			{
				int oldWert = this.darlehensDauer;
				this.darlehensDauer = value;
				// Without a Kunde the term is stored unclamped and the end age stays as it is.
				this.doDataChangedEvent(oldWert, this.darlehensDauer);
				return;
			}

			// Previous term, kept for the comparison below and for the change event.
			int tempMax = this.darlehensDauer;
			// The term is clamped to [1, 68 − savings years − age]. Example: age 40, 6 savings
			// years gives a maximum of 22 years, so the loan ends at age 67 at the latest.
			this.darlehensDauer = Math.Max(Math.Min(value, this.getMaxDarlehensDauer()), this.getMinDarlehensDauer());

			// Only a changed term moves the end age, so passing the current term only raises the
			// event. Example: asking for 30 with a stored 14 at age 40 and 6 savings years stores
			// 22, and the end age becomes min(40 + 6 + 22 − 1, 67) = 67.
			if (tempMax != this.darlehensDauer)
			{
				// The inverse of the term formula: end age = age + savings years + term − 1,
				// limited to 67. Example: 40 + 6 + 22 − 1 = 67.
				this.darlehensEndeAlter = Math.Min(
				    this.getKunde().getInteressent().getAlter() + this.getAnsparDauer() + this.darlehensDauer - 1, this.getMaxDarlehensEndeAlter());
			}

			this.doDataChangedEvent(tempMax, this.darlehensDauer);
		}

		/// <summary>
		/// This getter also has side effects. It re-clamps the term and, on a change, sets the end
		/// age through setDarlehensEndeAlter, which raises events and needs a Kunde. cleanUp calls
		/// it twice, so a clamp can change the state while the calculation is running.
		/// </summary>
		public int getDarlehensDauer()
		{
			int tempMax = this.darlehensDauer;
			// The clamp range is 1 to 68 − savings − age; when that upper bound is 0 or less,
			// Math.Max lifts the result to 1.
			this.darlehensDauer = Math.Max(Math.Min(this.darlehensDauer, this.getMaxDarlehensDauer()), this.getMinDarlehensDauer());

			if (tempMax != this.darlehensDauer)
			{
				// setDarlehensEndeAlter clamps the derived end age and then overwrites the term
				// again from it, so the value returned below is the one after that second step.
				this.setDarlehensEndeAlter(
                       Math.Min(this.getKunde().getInteressent().getAlter() + this.getAnsparDauer() + this.darlehensDauer - 1, this.getMaxDarlehensEndeAlter()));
			}

			return this.darlehensDauer;
		}

		/// <summary>
		/// Building-loan years: savings years divided by the minimum allotment quota, times 0.95,
		/// less the savings years, at least 1, then floored and capped by the loan term.
		/// </summary>
		public int getBauspardarlehensDauer()
		{
			decimal result = new decimal(0);

			// The quota from the Kunde parameters is a divisor; a quota of 0 makes the decimal
			// division throw, and inside cleanUp that exception is caught.
			if (this.getKunde() != null && this.getAnsparDauer() > 0)
			{
				// Zielbetrag = Sparkassenbausparsumme bei 95%, d.h. Darlehnszeit X * 95%
				result =
					Math.Max(
						(new decimal(this.getAnsparDauer()) / this.getKunde().getBerechnungsparameter().getWohnRiester().getMindestZuteilungsQuote()
							 * 0.95m) - new decimal(this.getAnsparDauer()),
						new decimal(1));
			}

			// The floor happens after the Max(…, 1), so the minimum of 1 survives. Without a
			// Kunde, or with a savings duration of 0, the result stays 0.
			result = new decimal((int)Math.Floor(result));
			// Example: 8 savings years and a quota of 0.4 give 8 / 0.4 × 0.95 − 8 = 11; a loan
			// term of 14 keeps 11, a term of 9 cuts it to 9. getMaxBauspardarlehensDauer reads
			// getDarlehensDauer, which may clamp the term first.
			result = Math.Min(this.getMaxBauspardarlehensDauer(), result);
			return (int)result;
		}

		public DateTimeJN getAnsparStartJahr()
		{
			// Saving starts at the application's calculation date, read on every call; when
			// getApplicationContext returns null, this dereference fails.
			return AppContextProvider.getApplicationContext().getBerechnungsdatum();
		}

		/// <summary>
		/// The pension start year is the later of two dates: the end of savings plus loan, counted
		/// from the calculation date, and the 62nd birthday. When both fall on the same date, the
		/// end of savings plus loan is returned.
		/// </summary>
		public DateTimeJN getRiesterRentenStartjahr()
		{
			// getDarlehensDauer is read here, so its clamp may run and raise events. Example: 8
			// savings and 12 loan years end 20 years after the calculation date; a customer aged
			// 40 reaches 62 only after 22 years, so the 62nd birthday is returned.
			DateTimeJN tempEndTime = this.getAnsparStartJahr().addYears(this.getAnsparDauer() + this.getDarlehensDauer());

			// 62 ist hier die Rentenberechtigung, nicht der Rentenbeginn
			DateTimeJN rentenberechtigungsdatum = this.getKunde().getInteressent().getGeburtsdatum().addYears(62);
			// compareDate returns 1 when the 62nd birthday is after the end date.
			if (rentenberechtigungsdatum.compareDate(tempEndTime) == 1)
			{
				return rentenberechtigungsdatum;
			}

			return tempEndTime;
		}

		/// <summary>
		/// The new path gets the change listener; the previous path keeps its registration.
		/// </summary>
		public void setRiesterWeg(VersorgungsWegRiester value)
		{
			// value must not be null: the next line registers on it, and the field is already
			// replaced by then.
			this.riesterWeg = value;
            // No dirty flag and no change event are set here; only later changes of the new path
            // reach this scenario.
            this.riesterWeg.registerDataChangedEvent(this.doDataChangedEvent);
		}

		public VersorgungsWegRiester getRiesterWeg()
		{
			return this.riesterWeg;
		}

		public void setRiesterVertragsart(RiesterVertragsart value)
		{
			// Only the event is raised; the cost getters read the type on every call, so whichever
			// calculation runs next uses the new type.
			RiesterVertragsart oldWert = this.riesterVertragsart;
			this.riesterVertragsart = value;
            this.doDataChangedEvent(oldWert, this.riesterVertragsart);
		}

		public RiesterVertragsart getRiesterVertragsart()
		{
			return this.riesterVertragsart;
		}

		public void setEigenkapital(decimal value)
		{
			decimal oldValue = this.eigenkapital;
			this.eigenkapital = value;

			// Equity is part of the price floor, so only a change re-checks the price.
			if (this.eigenkapital != oldValue)
			{
				// The field is written directly. That means no second change event for the price,
				// even if the floor raises it.
				this.immobilienpreis = this.getImmobilienPreisMinMax(this.immobilienpreis);
			}

			// The event reports the equity change only, even when the price was raised along with
			// it.
			this.doDataChangedEvent(oldValue, this.eigenkapital);
		}

		public decimal getEigenkapital()
		{

			return this.eigenkapital;
		}

		public void setKaufzeit(KaufzeitEnum value)
		{
			KaufzeitEnum oldValue = this.kaufzeit;
			// The value is stored before the checks, so even without a Kunde the new period is
			// kept.
			this.kaufzeit = value;

			// Reselecting the same value changes nothing; without a Kunde only the value is
			// stored.
			if (oldValue == this.kaufzeit)
			{
				return;
			}

			if (this.getKunde() == null)
			{
				return;
			}

			// A new purchase period means a new default savings duration, and this overwrites a
			// value the user entered. The price floor is then recalculated.
			this.setAnsparDauer(this.getAnsparDauer_Default());
            // setAnsparDauer re-applies the floor only when the duration changes, so this call
            // covers the case where the new default equals the old duration.
            this.setImmobilienpreis(this.getImmobilienPreisMinMax(this.immobilienpreis));
		}

		/// <summary>
		/// A purchase period that is no longer in the list is replaced: first with undEmgangsjahr,
		/// otherwise with the last list entry. Savings duration and price are then reset, so this
		/// getter can raise change events.
		/// </summary>
		public KaufzeitEnum getKaufzeit()
		{
			// getKaufzeitListe builds a new list on each call and reads the age, so this getter
			// needs a Kunde.
			if (this.getKaufzeitListe().contains(this.kaufzeit) == false)
			{
				this.kaufzeit = KaufzeitEnum.undEmgangsjahr;
				// undEmgangsjahr is tried first; it is offered up to age 60.
				if (this.getKaufzeitListe().contains(this.kaufzeit) == false)
				{
					// The fallback is the last offered entry, which is the longer of kurzeZeit and
					// mittellangeZeit if offered, or neuwertigeBestandsimmobilie when neither
					// qualifies; bauphase cannot be in the list once undEmgangsjahr is missing.
					this.kaufzeit = this.getKaufzeitListe().get(this.getKaufzeitListe().size() - 1);
				}

				// The resets go through setters, so reading this getter, or the Kaufzeit property,
				// can run a full engine calculation through getImmobilienPreisMinMax.
				this.setAnsparDauer(this.getAnsparDauer_Default());
				this.setImmobilienpreis(this.getImmobilienPreisMinMax(this.immobilienpreis));
			}

			return this.kaufzeit;
		}

		public void setImmobilienpreis(decimal value)
		{
			// The clamping only happens on a real change, so setting the same value raises an
			// event but changes nothing.
			decimal oldValue = this.immobilienpreis;
			// The raw value is stored first, so getImmobilienPreisMinMax sees it when deciding on
			// the zero seed.
			this.immobilienpreis = value;
			if (this.immobilienpreis != oldValue)
			{
				// Example: setting 0 over an earlier price makes the nested call seed 50000, and
				// this outer call then stores the larger of 0 and the floor, which is the floor.
				this.immobilienpreis = this.getImmobilienPreisMinMax(this.immobilienpreis);
			}

			// The event carries the clamped price, not the requested one.
			this.doDataChangedEvent(oldValue, this.immobilienpreis);
		}

		public decimal getImmobilienpreis()
		{
			return this.immobilienpreis;
		}

		/// <summary>
		/// Savings-phase interest comes from the Riester path for every contract type.
		/// </summary>
		public decimal getZinsAnsparphase()
		{
			if (this.getRiesterVertragsart() == RiesterVertragsart.BASISRENTE)
			{
				return this.getRiesterWeg().getZinsAnsparphase();
			}

			return this.getRiesterWeg().getZinsAnsparphase();
		}

		public decimal getAusgabeaufschlagSatz()
		{
			if (this.getRiesterVertragsart() == RiesterVertragsart.BASISRENTE)
			{
				return new decimal(0);
			}

			// Surcharge derived from the cost rate: k / (1 − k). Example: 0.05 gives 0.05 / 0.95 ≈
			// 0.0526. A rate of 1 would divide by zero. For BASISRENTE the surcharge is 0.
			return this.getRiesterWeg().getAbschlusskostenSatz() / (new decimal(1) - this.getRiesterWeg().getAbschlusskostenSatz());
		}

		/// <summary>
		/// Administration costs also come from the Riester path for every contract type.
		/// </summary>
		public decimal getVerwaltungskostenSatz()
		{
			if (this.getRiesterVertragsart() == RiesterVertragsart.BASISRENTE)
			{
				return this.getRiesterWeg().getVerwaltungskostenSatz();
			}

			return this.getRiesterWeg().getVerwaltungskostenSatz();
		}

		/// <summary>
		/// Distribution years and closing costs are passed only for BASISRENTE; otherwise they are
		/// 0.
		/// </summary>
		public int getAnzahlVerteiljahre()
		{
			if (this.getRiesterVertragsart() == RiesterVertragsart.BASISRENTE)
			{
				return this.getRiesterWeg().getAnzahlVerteiljahre();
			}

			return 0;
		}

		/// <summary>
		/// Works with getAusgabeaufschlagSatz: for BASISRENTE the closing-cost rate goes to the
		/// engine directly and the surcharge is 0; for any other type the rate is 0 and the
		/// surcharge carries the cost.
		/// </summary>
		public decimal getAbschlusskostenSatz()
		{
			if (this.getRiesterVertragsart() == RiesterVertragsart.BASISRENTE)
			{
				return this.getRiesterWeg().getAbschlusskostenSatz();
			}

			return new decimal(0);
		}

		public void setFinanzierungsbausparAnsparDauer(int value)
		{
			// No range check and no recalculation of dependent values; the value reaches the
			// engine as given.
			int oldValue = this.finanzierungsbausparAnsparDauer;
			this.finanzierungsbausparAnsparDauer = value;
			this.doDataChangedEvent(oldValue, this.finanzierungsbausparAnsparDauer);
		}

		public int getFinanzierungsbausparAnsparDauer()
		{
			return this.finanzierungsbausparAnsparDauer;
		}

        /// <summary>
        /// Only written by Kunde_DataChangedEvent; setKunde assigns the field directly.
        /// </summary>
        private void setMindestZuteilungsQuote(decimal value)
        {
            this.mindestZuteilungsQuote = value;
        }

        /// <summary>
        /// Compared against the parameters to decide whether Kunde_DataChangedEvent resets the
        /// inputs.
        /// </summary>
        private decimal getMindestZuteilungsQuote()
        {
            return this.mindestZuteilungsQuote;
        }

		// Sparleistung im aktuellen Jahr = Dauer
		public decimal getSparleistungMaximalFoerderbarAktuellesJahr()
		{
			// Every result getter starts like this: cleanUp recalculates when needed, and the null
			// check covers a price of 0, a failed first run or a missing Kunde.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				// Callers cannot tell this fallback from a zero the engine computed.
				return new decimal(0);
			}

			// Picks the value for the year of the calculation date from the list of yearly values.
			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getSparleistungMaximalFoerderbarAlleJahre(), 
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		/// <summary>
		/// Reads the section for the building-savings contract without Riester; the getters that
		/// follow read the same kinds of values from the MitRiester and RiesterRentenVertrag
		/// sections.
		/// </summary>
		public decimal getWohnRiesterFoerderungAnsparphase_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getWohnRiesterFoerderungAnsparphase();
		}

		public decimal getDarlehenssumme_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getDarlehenssumme();
		}

		public decimal getSummeZinslast_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSummeZinslast();
		}

		public decimal getSummeEigenerFinanzierungsaufwand_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSummeEigenerFinanzierungsaufwand();
		}

		public decimal getWohnRiesterFoerderungAnsparphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getWohnRiesterFoerderungAnsparphase();
		}

		public decimal getDarlehenssumme_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getDarlehenssumme();
		}

		public decimal getSummeZinslast_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeZinslast();
		}

		public decimal getSummeRiesterFoerderungDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeRiesterFoerderungDarlehensphase();
		}

		public decimal getSummeEigenerFinanzierungsaufwand_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeEigenerFinanzierungsaufwand();
		}

		public decimal getWohnRiesterFoerderungAnsparphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getWohnRiesterFoerderungAnsparphase();
		}

		public decimal getDarlehenssumme_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getDarlehenssumme();
		}

		public decimal getSummeZinslast_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeZinslast();
		}

		public decimal getSummeRiesterFoerderungDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeRiesterFoerderungDarlehensphase();
		}

		public decimal getSummeEigenerFinanzierungsaufwand_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeEigenerFinanzierungsaufwand();
		}

		/// <summary>
		/// Each call runs cleanUp again; on a clean object with an output that only checks the flag
		/// and returns, so repeated reads do not re-run the engine.
		/// </summary>
		public decimal getWohnRiesterVorteil_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getWohnRiesterVorteil();
		}

		public decimal getSummeRiesterSteuerAbgezinst_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeRiesterSteuerAbgezinst();
		}

		public decimal getSummeWohnRiesterFoerderung_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeWohnRiesterFoerderung();
		}

		public decimal getWohnRiesterVorteil_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getWohnRiesterVorteil();
		}

		public decimal getSummeRiesterSteuerAbgezinst_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeRiesterSteuerAbgezinst();
		}

		public decimal getSummeWohnRiesterFoerderung_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeWohnRiesterFoerderung();
		}

		public decimal getNormierterWohnRiesterVorteil_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getNormierterWohnriesterVorteil();
		}

		public decimal getNormierterWohnRiesterVorteil_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getNormierterWohnriesterVorteil();
		}

		// ------------------ Ausgabewerte: Alle Jahre ------------------

		public IListJN<BetragDatum> getSparleistungAnsparphaseAlleJahre_BausparvertragOhneRiester()
		{
			// List getters follow the same pattern but fall back to a new empty list, created
			// afresh on each call.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSparleistungAnsparphaseAlleJahre();
		}

		public IListJN<BetragDatum> getSparleistungAnsparphaseAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSparleistungAnsparphaseAlleJahre();
		}

		public IListJN<BetragDatum> getSparleistungAnsparphaseAlleJahre_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSparleistungAnsparphaseAlleJahre();
		}

		/// <summary>
		/// Whole list of the yearly maximum subsidised savings;
		/// getSparleistungMaximalFoerderbarAktuellesJahr picks one year from the same list.
		/// </summary>
		public IListJN<BetragDatum> getSparleistungMaximalFoerderbarAlleJahre()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getSparleistungMaximalFoerderbarAlleJahre();
		}

		public IListJN<BetragDatum> getSteuerersparnisAnsparphaseAlleJahre()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getSteuerersparnisAnsparphaseAlleJahre();
		}

		public IListJN<BetragDatum> getNettobeitragAnsparphaseAlleJahre()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getNettobeitragAnsparphaseAlleJahre();
		}

		/// <summary>
		/// The KapitalWert getters read getEigenkapitalwertAnsparAlleJahre from the matching output
		/// section.
		/// </summary>
		public IListJN<BetragDatum> getKapitalWertAlleJahre_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getEigenkapitalwertAnsparAlleJahre();
		}

		public IListJN<BetragDatum> getKapitalWertAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getEigenkapitalwertAnsparAlleJahre();
		}

		public IListJN<BetragDatum> getKapitalWertAlleJahre_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getEigenkapitalwertAnsparAlleJahre();
		}

		public IListJN<BetragDatum> getZulagenAnsparphaseAlleJahre()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getZulagenAnsparphaseAlleJahre();
		}

		public IListJN<BetragDatum> getEigenbeitragAnsparphaseAlleJahre()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getEigenbeitragAnsparphaseAlleJahre();
		}

		public IListJN<BetragDatum> getTilgungBauspardarlehenAlleJahre_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getTilgungBauspardarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getTilgungBauspardarlehenAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getTilgungBauspardarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getZinslastBauspardarlehenAlleJahre_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getZinslastBauspardarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getZinslastBauspardarlehenAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getZinslastBauspardarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getTilgungBankdarlehenAlleJahre_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getTilgungBankdarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getTilgungBankdarlehenAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getTilgungBankdarlehenAlleJahre_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getTilgungBankdarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getZinslastBankdarlehenAlleJahre_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getZinslastBankdarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getZinslastBankdarlehenAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getZinslastBankdarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getZinslastBankdarlehenAlleJahre_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getZinslastBankdarlehenAlleJahre();
		}

		public IListJN<BetragDatum> getEigenerFinanzierungsAufwand_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getEigenerFinanzierungsaufwandDarlehensphaseAlleJahre();
		}

		public IListJN<BetragDatum> getEigenerFinanzierungsAufwand_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getEigenerFinanzierungsaufwandDarlehensphaseAlleJahre();
		}

		public IListJN<BetragDatum> getEigenerFinanzierungsAufwand_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getEigenerFinanzierungsaufwandDarlehensphaseAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterFoerderungDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getRiesterFoerderungDarlehensphaseAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterFoerderungDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getRiesterFoerderungDarlehensphaseAlleJahre();
		}

		public IListJN<BetragDatum> getStandWohnFoerderKonto_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getStandWohnfoerderkontoAlleJahre();
		}

		public IListJN<BetragDatum> getStandWohnFoerderKonto_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getStandWohnfoerderkontoAlleJahre();
		}

		// ------------------ Ausgabewerte: Start-, Endjahr ------------------
		// ------------------ Ansparphase: Start-, Endjahr ------------------

		public DateTimeJN getAnsparEndJahr()
		{
			this.cleanUp();
			if (this.wohnRiesterOutput == null)
			{
				// Without a result, the start year stands in for every phase date.
				return this.getAnsparStartJahr();
			}

			return this.wohnRiesterOutput.getAnsparEndjahr();
		}

		// ------------------ Darlehensphase: Start-, Endjahr, Start-, Endalter ------------------

		public DateTimeJN getDarlehensStartJahr()
		{
			// Reference year for the DarlehensStartjahr getters below; they check the output
			// themselves first, so this fallback is reached only by other callers.
			this.cleanUp();
			if (this.wohnRiesterOutput == null)
			{
				return this.getAnsparStartJahr();
			}

			return this.wohnRiesterOutput.getDarlehensStartjahr();
		}

		/// <summary>
		/// Loan end year as reported by the engine; the input term is not added to any date here,
		/// unlike in getRiesterRentenStartjahr.
		/// </summary>
		public DateTimeJN getDarlehensEndJahr()
		{
			this.cleanUp();
			if (this.wohnRiesterOutput == null)
			{
				return this.getAnsparStartJahr();
			}

			return this.wohnRiesterOutput.getDarlehensEndjahr();
		}

		// Besteuerungsphase: Start-, Endjahr, Start-, Endalter

		public DateTimeJN getBesteuerungsStartJahr()
		{
			// Reference year for the BesteuerungsStartjahr getters and for
			// getBesteuerungsStartAlter.
			this.cleanUp();
			if (this.wohnRiesterOutput == null)
			{
				return this.getAnsparStartJahr();
			}

			return this.wohnRiesterOutput.getBesteuerungsStartJahr();
		}

		/// <summary>
		/// Taxation end year; getBesteuerungsEndAlter subtracts the birth year from it.
		/// </summary>
		public DateTimeJN getBesteuerungsEndJahr()
		{
			this.cleanUp();
			if (this.wohnRiesterOutput == null)
			{
				return this.getAnsparStartJahr();
			}

			return this.wohnRiesterOutput.getBesteuerungsEndJahr();
		}

		/// <summary>
		/// Building-loan end year as reported by the engine, with the same start-date fallback as
		/// the other date getters.
		/// </summary>
		public DateTimeJN getBauspardarlehensEndjahr()
		{
			this.cleanUp();
			if (this.wohnRiesterOutput == null)
			{
				return this.getAnsparStartJahr();
			}

			return this.wohnRiesterOutput.getBauspardarlehensEndjahr();
		}

		public IListJN<BetragDatum> getZuVersteuernderRiesterBetrag_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getZuVersteuernderRiesterBetragAlleJahre();
		}

		public IListJN<BetragDatum> getZuVersteuernderRiesterBetrag_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getZuVersteuernderRiesterBetragAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterSteuer_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getRiesterSteuerAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterSteuer_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getRiesterSteuerAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterSteuerungAbgezinst_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getRiesterSteuerungAbgezinstAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterSteuerungAbgezinst_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getRiesterSteuerungAbgezinstAlleJahre();
		}

		// ------------------ Gesamtwerte ------------------

		public decimal getErsparteDarlehenszinsen_BausparvertragMitRiester()
		{
			// Total saved loan interest per section; without output the result is 0, the same as a
			// computed zero.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getErsparteDarlehenszinsen();
		}

		public decimal getErsparteDarlehenszinsen_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getErsparteDarlehenszinsen();
		}

		public decimal getBauspardarlehen_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getBauspardarlehen();
		}

		public decimal getBauspardarlehen_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getBauspardarlehen();
		}

		public decimal getBankdarlehen_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getBankdarlehen();
		}

		public decimal getBankdarlehen_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getBankdarlehen();
		}

		public decimal getBankdarlehen_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getBankdarlehen();
		}

		public decimal getSummeZinslastBauspardarlehen_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSummeZinslastBauspardarlehen();
		}

		public decimal getSummeZinslastBauspardarlehen_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeZinslastBauspardarlehen();
		}

		public decimal getSummeZinslastBankdarlehen_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSummeZinslastBankdarlehen();
		}

		public decimal getSummeZinslastBankdarlehen_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeZinslastBankdarlehen();
		}

		public decimal getSummeZinslastBankdarlehen_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeZinslastBankdarlehen();
		}

		public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase();
		}

		public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase();
		}

		public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeEigenerFinanzierungsaufwandDarlehensphase();
		}

		/// <summary>
		/// Savings totals are read per section here, while the allowance, own-contribution,
		/// tax-saving and net totals further down sit on the output itself.
		/// </summary>
		public decimal getSummeSparleistungAnsparphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeSparleistungAnsparphase();
		}

		public decimal getSummeSparleistungAnsparphase_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getSummeSparleistungAnsparphase();
		}

		public decimal getSummeSparleistungAnsparphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeSparleistungAnsparphase();
		}

		public decimal getSummeZulagenAnsparphase()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getSummeZulagenAnsparphase();
		}

		public decimal getSummeEigenbeitragAnsparphase()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getSummeEigenbeitragAnsparphase();
		}

		public decimal getSummeSteuerersparnisAnsparphase()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getSummeSteuerersparnisAnsparphase();
		}

		public decimal getSummeNettobeitragAnsparphase()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getSummeNettobeitragAnsparphase();
		}

		// ------------------ Ausgabewerte: 1. Sparjahr/Ansparstartjahr ------------------

		public decimal getSparleistungAnsparphaseAktuellesJahr_BausparvertragMitRiester()
		{
			// Value for the year of the calculation date; the lookup is delegated to
			// ListHelper.getJahresWertBetragDatum.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getSparleistungAnsparphaseAlleJahre(), 
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getZulageAnsparphaseAktuellesJahr()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getZulagenAnsparphaseAlleJahre(),
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getEigenbeitragAnsparphaseAktuellesJahr()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getEigenbeitragAnsparphaseAlleJahre(),
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getSteuerersparnisAnsparphaseAktuellesJahr()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getSteuerersparnisAnsparphaseAlleJahre(), 
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getNettobeitragAnsparphaseAktuellesJahr()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getNettobeitragAnsparphaseAlleJahre(), 
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getEigenkapitalwertAnsparEndjahr_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getEigenkapitalwertAnsparEndjahr();
		}

		public decimal getEigenkapitalwertAnsparEndjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getEigenkapitalwertAnsparEndjahr();
		}

		// ------------------ Ausgabewerte: Darlehensstartjahr ------------------

		public decimal getZinslastBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			// The year of the loan start is taken from the result itself, through
			// getDarlehensStartJahr, which calls cleanUp again.
			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getZinslastBauspardarlehenAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		/// <summary>
		/// getDarlehensStartJahr calls cleanUp once more; when the first cleanUp succeeded, that
		/// second call returns at once because the object is clean.
		/// </summary>
		public decimal getTilgungBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getTilgungBauspardarlehenAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getZinslastBankdarlehenStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getZinslastBankdarlehenAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getTilgungBankdarlehenDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
						this.wohnRiesterOutput.getBausparvertragMitRiester().getTilgungBankdarlehenAlleJahre(),
						this.getDarlehensStartJahr().getYear());
		}

		public decimal getRiesterFoerderungDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getRiesterFoerderungDarlehensphaseAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		// ------------------ Ausgabewerte: Besteuerungsstartjahr ------------------

		public decimal getZuVersteuernderRiesterBetragBesteuerungsStartjahr_BausparvertragMitRiester()
		{
			// The year comes from getBesteuerungsStartJahr, which runs cleanUp again before
			// reading the output.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getZuVersteuernderRiesterBetragAlleJahre(), 
					this.getBesteuerungsStartJahr().getYear());
		}

		public decimal getRiesterSteuerBesteuerungsStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getRiesterSteuerAlleJahre(),
					this.getBesteuerungsStartJahr().getYear());
		}

		public decimal getSparleistungAnsparphaseAktuellesJahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getSparleistungAnsparphaseAlleJahre(), 
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getEigenkapitalwertAnsparEndjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getEigenkapitalwertAnsparEndjahr();
		}

		public decimal getZinslastBankdarlehenDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getZinslastBankdarlehenAlleJahre(),
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getTilgungBankdarlehenDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
						this.wohnRiesterOutput.getRiesterRentenVertrag().getTilgungBankdarlehenAlleJahre(),
						this.getDarlehensStartJahr().getYear());
		}

		public decimal getRiesterFoerderungDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getRiesterFoerderungDarlehensphaseAlleJahre(),
					this.getDarlehensStartJahr().getYear());
		}

		/// <summary>
		/// Same year lookup as the MitRiester variant, taken from the RiesterRentenVertrag section.
		/// </summary>
		public decimal getZuVersteuernderRiesterBetragBesteuerungsStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getZuVersteuernderRiesterBetragAlleJahre(), 
					this.getBesteuerungsStartJahr().getYear());
		}

		public decimal getRiesterSteuerBesteuerungsStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getRiesterSteuerAlleJahre(),
					this.getBesteuerungsStartJahr().getYear());
		}

		public int getBesteuerungsStartAlter()
		{
			// cleanUp runs before the Kunde check; without a Kunde and without output it may log
			// an exception and still return 0 below.
			this.cleanUp();
			if (this.getKunde() == null)
			{
				return 0;
			}

			// Ages here are differences of years only; the birthday within the year is ignored. If
			// no output exists, getBesteuerungsStartJahr returns the start year, so the age is
			// counted from that year.
			return this.getBesteuerungsStartJahr().getYear() - this.getKunde().getInteressent().getGeburtsdatum().getYear();
		}

		public int getBesteuerungsEndAlter()
		{
			this.cleanUp();
			if (this.getKunde() == null)
			{
				return 0;
			}

			// Example: a taxation end year 85 years after the birth year gives 85, whatever the
			// birthday within the year.
			return this.getBesteuerungsEndJahr().getYear() - this.getKunde().getInteressent().getGeburtsdatum().getYear();
		}

		// --------------------------------------------------

		public decimal getZinsenRiesterFoerderungAnsparphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getZinsenRiesterFoerderungAnsparphase();
		}

		/// <summary>
		/// Loan-phase allowances in the loan-start year, read from the yearly list of the
		/// MitRiester section.
		/// </summary>
		public decimal getZulagenDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getZulagenDarlehensphaseAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getSteuerersparnisDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getSteuerersparnisDarlehensphaseAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getEigenerFinanzierungsaufwandBauspardarlehenDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getBausparvertragMitRiester().getEigenerFinanzierungsaufwandBauspardarlehenAlleJahre(),
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getAnnuitaetBankdarlehenDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
						this.wohnRiesterOutput.getBausparvertragMitRiester().getAnnuitaetBankdarlehenAlleJahre(),
						this.getDarlehensStartJahr().getYear());
		}

		/// <summary>
		/// Last repayment year as a date; without output the calculation date stands in, as for the
		/// other date getters.
		/// </summary>
		public DateTimeJN getLetztesTilgungsjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return AppContextProvider.getApplicationContext().getBerechnungsdatum();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getLetztesTilgungsjahr();
		}

		public decimal getSummeZulagenDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeZulagenDarlehensphase();
		}

		public decimal getSummeSteuerersparnisDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeSteuerersparnisDarlehensphase();
		}

		public decimal getWohnRiesterFoerderungDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getWohnRiesterFoerderungDarlehensphase();
		}

		public decimal getZinsenRiesterFoerderungAnsparphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getZinsenRiesterFoerderungAnsparphase();
		}

		public decimal getZulagenDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getZulagenDarlehensphaseAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getSteuerersparnisDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getSteuerersparnisDarlehensphaseAlleJahre(), 
					this.getDarlehensStartJahr().getYear());
		}

		public decimal getEigenerFinanzierungsaufwandDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getRiesterRentenVertrag().getEigenerFinanzierungsaufwandDarlehensphaseAlleJahre(),
					this.getDarlehensStartJahr().getYear());
		}

		public DateTimeJN getLetztesTilgungsjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return AppContextProvider.getApplicationContext().getBerechnungsdatum();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getLetztesTilgungsjahr();
		}

		public decimal getSummeZulagenDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeZulagenDarlehensphase();
		}

		public decimal getSummeSteuerersparnisDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeSteuerersparnisDarlehensphase();
		}

		public decimal getWohnRiesterFoerderungDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getWohnRiesterFoerderungDarlehensphase();
		}

		/// <summary>
		/// Savings contributions during the loan phase, per year, read from the MitRiester section.
		/// </summary>
		public IListJN<BetragDatum> getSparleistungDarlehensphaseAlleJahre_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSparleistungDarlehensphaseAlleJahre();
		}

		public IListJN<BetragDatum> getSparleistungDarlehensphaseAlleJahre_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSparleistungDarlehensphaseAlleJahre();
		}

		public decimal getSummeSparleistungDarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeSparleistungDarlehensphase();
		}

		public decimal getSummeSparleistungDarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeSparleistungDarlehensphase();
		}

		public decimal getBausparsumme_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getBausparsumme();
		}

		public decimal getBausparsumme_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getBausparsumme();
		}

		/// <summary>
		/// Allotment quota as reported by the engine; the quota passed to it in cleanUp comes from
		/// the Kunde parameters.
		/// </summary>
		public decimal getZuteilungsQuote_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getZuteilungsQuote();
		}

		public decimal getSparleistungDarlehensphaseDarlehensStartjahr_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
						this.wohnRiesterOutput.getBausparvertragMitRiester().getSparleistungDarlehensphaseAlleJahre(),
						this.getDarlehensStartJahr().getYear());
		}

		public decimal getSparleistungDarlehensphaseDarlehensStartjahr_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
						this.wohnRiesterOutput.getRiesterRentenVertrag().getSparleistungDarlehensphaseAlleJahre(),
						this.getDarlehensStartJahr().getYear());
		}

		public decimal getSummeZulagen_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeZulagen();
		}

		public decimal getSummeZulagen_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeZulagen();
		}

		public decimal getSummeSteuerersparnis_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeSteuerersparnis();
		}

		public decimal getSummeSteuerersparnis_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeSteuerersparnis();
		}

		public decimal getSummeRiesterFoerderungBausparphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeRiesterFoerderungBausparphase();
		}

		public decimal getSummeRiesterFoerderungBausparphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeRiesterFoerderungBausparphase();
		}

		public decimal getSummeRiesterFoerderungBauspardarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeRiesterFoerderungBauspardarlehensphase();
		}

		public decimal getSummeRiesterFoerderungBauspardarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeRiesterFoerderungBauspardarlehensphase();
		}

		public decimal getSummeRiesterFoerderungBankdarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeRiesterFoerderungBankdarlehensphase();
		}

		public decimal getSummeRiesterFoerderungBankdarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeRiesterFoerderungBankdarlehensphase();
		}

		public decimal getSummeNettobeitragBauspardarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeNettobeitragBauspardarlehensphase();
		}

		public decimal getSummeNettobeitragBauspardarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeNettobeitragBauspardarlehensphase();
		}

		public decimal getSummeZulagenBauspardarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeZulagenBauspardarlehensphase();
		}

		public decimal getSummeZulagenBauspardarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeZulagenBauspardarlehensphase();
		}

		public decimal getSummeSteuerersparnisBauspardarlehensphase_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeSteuerersparnisBauspardarlehensphase();
		}

		public decimal getSummeSteuerersparnisBauspardarlehensphase_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeSteuerersparnisBauspardarlehensphase();
		}

		/// <summary>
		/// Effective own financing cost per section, as returned by the engine.
		/// </summary>
		public decimal getSummeEffektiverEigenerFinanzierungsaufwand_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeEffektiverEigenerFinanzierungsaufwand();
		}

		public decimal getSummeEffektiverEigenerFinanzierungsaufwand_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeEffektiverEigenerFinanzierungsaufwand();
		}

		public decimal getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester();
		}

		public decimal getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester();
		}

		public decimal getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester();
		}

		public decimal getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester();
		}

		public decimal getWohnRiesterVorteilAnteilFinanzierungOhneRiester_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getWohnRiesterVorteilAnteilFinanzierungOhneRiester();
		}

		public decimal getWohnRiesterVorteilAnteilFinanzierungOhneRiester_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getWohnRiesterVorteilAnteilFinanzierungOhneRiester();
		}

		public decimal getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester();
		}

		public decimal getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester();
		}

		/// <summary>
		/// Equity actually used per section as returned by the engine; the stored Eigenkapital
		/// input reaches the engine through cleanUp.
		/// </summary>
		public decimal getEingesetztesEigenkapital_BausparvertragOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragOhneRiester().getEingesetztesEigenkapital();
		}

		public decimal getEingesetztesEigenkapital_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getEingesetztesEigenkapital();
		}

		public decimal getEingesetztesEigenkapital_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getEingesetztesEigenkapital();
		}

		public decimal getDarlehenssummeEigeneLeistung_BausparvertragMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getBausparvertragMitRiester().getDarlehenssummeEigeneLeistung();
		}

		public decimal getDarlehenssummeEigeneLeistung_RiesterRentenVertrag()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getRiesterRentenVertrag().getDarlehenssummeEigeneLeistung();
		}

		/// <summary>
		/// Interest on reinvested tax savings is a single value on the output, not tied to a
		/// contract section.
		/// </summary>
		public decimal getSummeZinsenWiederanlageSteuerersparnis()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getSummeZinsenWiederanlageSteuerersparnis();
		}

		//============ Kombi-Darlehen Wohn-Riester-Förderung - Darlehensphase

		public decimal getSummeZulagenDarlehensphase_KombiDarlehenMitRiester()
		{
			// The combined-loan results sit in their own output sections, KombiDarlehenMitRiester
			// and KombiDarlehenOhneRiester, and are read with the same cleanUp and null-check
			// pattern.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeZulagenDarlehensphase();
		}

		public decimal getSummeSteuerersparnisDarlehensphase_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeSteuerersparnisDarlehensphase();
		}

		public decimal getErsparteDarlehenszinsen_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getErsparteDarlehenszinsen();
		}

		public decimal getDarlehenssumme_KombiDarlehenOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenOhneRiester().getDarlehenssumme();
		}

		public decimal getDarlehenssumme_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getDarlehenssumme();
		}

		public decimal getFinanzierungsBausparsumme_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getFinanzierungsBausparsumme();
		}

		public decimal getFinanzierungsBausparsumme_KombiDarlehenOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenOhneRiester().getFinanzierungsBausparsumme();
		}

		// Wohn-Riester-Förderung, aktuelles Jahr, Sparleistung Maximalbetrag

		public decimal getSparleistungFinanzierungsbausparAnsparphaseAktuellesJahr_KombiDarlehenMitRiester()
		{
			// Picks the calculation-year value from the combined loan's yearly savings list, as
			// the other AktuellesJahr getters do.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getKombiDarlehenMitRiester()
						.getSparleistungFinanzierungsbausparAnsparphaseAlleJahre(),
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getSparleistungFinanzierungsbausparAnsparphaseAktuellesJahr_KombiDarlehenOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getKombiDarlehenOhneRiester()
						.getSparleistungFinanzierungsbausparAnsparphaseAlleJahre(),
					AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
		}

		public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase_KombiDarlehenOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenOhneRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase();
		}

		public decimal getSummeEigenerFinanzierungsaufwandDarlehensphase_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeEigenerFinanzierungsaufwandDarlehensphase();
		}

		public decimal getSummeRiesterFoerderungFinanzierungsbausparDarlehensphase_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeRiesterFoerderungFinanzierungsbausparDarlehensphase();
		}

		public decimal getSummeWohnRiesterFoerderung_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeWohnRiesterFoerderung();
		}

		public decimal getDarlehenssummeEigeneLeistung_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getDarlehenssummeEigeneLeistung();
		}

		public decimal getSummeZinslastBauspardarlehen_KombiDarlehenOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenOhneRiester().getSummeZinslastBauspardarlehen();
		}

		public decimal getSummeZinslastBauspardarlehen_DarlehenssummeEigeneLeistung_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeZinslastBauspardarlehen();
		}

		public decimal getSummeEffektiverEigenerFinanzierungsaufwand_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeEffektiverEigenerFinanzierungsaufwand();
		}

		public decimal getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				this.wohnRiesterOutput.getKombiDarlehenMitRiester()
					.getSummeEffektiverEigenerFinanzierungsaufwandAnteilFinanzierungOhneRiester();
		}

		/// <summary>
		/// Yearly discounted Riester tax of the combined loan; the single total comes from
		/// getSummeRiesterSteuerAbgezinst_KombiDarlehenMitRiester.
		/// </summary>
		public IListJN<BetragDatum> getRiesterSteuerungAbgezinst_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getRiesterSteuerungAbgezinstAlleJahre();
		}

		public decimal getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeRiesterSteuerAbgezinstAnteilFinanzierungOhneRiester();
		}

		public decimal getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeWohnRiesterFoerderungAnteilFinanzierungOhneRiester();
		}

		public decimal getWohnRiesterVorteilAnteilFinanzierungOhneRiester_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getWohnRiesterVorteilAnteilFinanzierungOhneRiester();
		}

		public IListJN<BetragDatum> getStandWohnFoerderKonto_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getStandWohnfoerderkontoAlleJahre();
		}

		public IListJN<BetragDatum> getRiesterSteuer_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new ListJN<BetragDatum>();
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getRiesterSteuerAlleJahre();
		}

		public decimal getWohnRiesterVorteil_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getWohnRiesterVorteil();
		}

		public decimal getSummeRiesterSteuerAbgezinst_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeRiesterSteuerAbgezinst();
		}

		public decimal getRiesterSteuerBesteuerungsStartjahr_KombiDarlehenMitRiester()
		{
			// Riester tax of the combined loan in the taxation start year;
			// getBesteuerungsStartJahr supplies the year.
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return
				ListHelper.getJahresWertBetragDatum(
					this.wohnRiesterOutput.getKombiDarlehenMitRiester().getRiesterSteuerAlleJahre(),
					this.getBesteuerungsStartJahr().getYear());
		}

		public decimal getSummeZinslast_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeZinslast();
		}

		public decimal getSummeZinslast_KombiDarlehenOhneRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenOhneRiester().getSummeZinslast();
		}

		public decimal getSummeEigenerFinanzierungsaufwand_KombiDarlehenMitRiester()
		{
			this.cleanUp();
			if (null == this.wohnRiesterOutput)
			{
				return new decimal(0);
			}

			return this.wohnRiesterOutput.getKombiDarlehenMitRiester().getSummeEigenerFinanzierungsaufwand();
		}

		/// <summary>
		/// Purchase period is fixed first, as in getKaufzeit, but without resetting anything.
		/// Default savings duration is the midpoint of the range, rounded. Example: undEmgangsjahr
		/// with 6 to 10 gives 8; kurzeZeit with 1 to 2 gives 1.5, which rounds to 1 or 2 depending
		/// on MathUtilsJN.round.
		/// </summary>
		public int getAnsparDauer_Default()
		{
			// Same fallback as getKaufzeit, but written to the field directly without resetting
			// duration or price, because those resets call this method.
			if (this.getKaufzeitListe().contains(this.kaufzeit) == false)
			{
				this.kaufzeit = KaufzeitEnum.undEmgangsjahr;
				if (this.getKaufzeitListe().contains(this.kaufzeit) == false)
				{
					this.kaufzeit = this.getKaufzeitListe().get(this.getKaufzeitListe().size() - 1);
				}
			}

			// For neubau and neuwertigeBestandsimmobilie both bounds are 0, so the default is 0.
			// At age 60, undEmgangsjahr gives (6 + 7) / 2 = 6.5, because the upper bound is capped
			// at 67 − 60 = 7.
			decimal tmpAnsparDauerDefault =
				(this.getAnsparDauer_NiedrigsterWert(this.kaufzeit) + this.getAnsparDauer_HoechsterWert(this.kaufzeit)) / new decimal(2);
			return (int)MathUtilsJN.round(tmpAnsparDauerDefault, 0);
		}

		/// <summary>
		/// Upper limit of the savings duration, capped so that saving ends at age 67 at the latest.
		/// Example: at age 60, bauphase gives min(20, 7) = 7. Values without a case get 0, and the
		/// cap can turn negative above 67.
		/// </summary>
		public int getAnsparDauer_HoechsterWert(KaufzeitEnum param)
		{
			int maxWert = 0;
			switch (param)
			{
				case KaufzeitEnum.kurzeZeit:
					maxWert = 2;
					break;
				case KaufzeitEnum.mittellangeZeit:
					maxWert = 5;
					break;
				case KaufzeitEnum.undEmgangsjahr:
					maxWert = 10;
					break;
				case KaufzeitEnum.bauphase:
					maxWert = 20;
					break;
			}

            // Needs a Kunde; without one this throws.
            return Math.Min(maxWert, 67 - this.getKunde().getInteressent().getAlter());
		}

		public int getAnsparDauer_NiedrigsterWert(KaufzeitEnum param)
		{
			// Lower bounds per period; getAnsparDauer_HoechsterWert uses the same cases, so both
			// give 0 for neubau and neuwertigeBestandsimmobilie up to age 67.
			switch (param)
			{
				case KaufzeitEnum.kurzeZeit:
					return 1;
				case KaufzeitEnum.mittellangeZeit:
					return 3;
				case KaufzeitEnum.undEmgangsjahr:
					return 6;
				case KaufzeitEnum.bauphase:
					return 11;
				default:
					return 0;
			}
		}

		/// <summary>
		/// neubau and neuwertigeBestandsimmobilie are always offered. The other periods are offered
		/// only when the lowest value is below the highest. Example: at age 60, bauphase (11
		/// against 7) drops out, while undEmgangsjahr (6 against 7) stays.
		/// </summary>
		public IListJN<KaufzeitEnum> getKaufzeitListe()
		{
			// Built anew on each call from the current age, so two calls can differ if the Kunde's
			// age changed in between.
			IListJN<KaufzeitEnum> tempList = new ListJN<KaufzeitEnum>();
			tempList.add(KaufzeitEnum.neubau);
			// The two fixed entries make sure the list is never empty, which the size() − 1 index
			// in the fallbacks needs.
			tempList.add(KaufzeitEnum.neuwertigeBestandsimmobilie);

            // Because the upper limit depends on age, the list shrinks as the customer gets older.
            // getKaufzeit and getAnsparDauer_Default then fall back to another entry.
            if (this.getAnsparDauer_NiedrigsterWert(KaufzeitEnum.kurzeZeit) < this.getAnsparDauer_HoechsterWert(KaufzeitEnum.kurzeZeit))
			{
				// kurzeZeit needs 67 − age above 1, so it drops out from age 66 on.
				tempList.add(KaufzeitEnum.kurzeZeit);
			}

            if (this.getAnsparDauer_NiedrigsterWert(KaufzeitEnum.mittellangeZeit) < this.getAnsparDauer_HoechsterWert(KaufzeitEnum.mittellangeZeit))
			{
                // mittellangeZeit needs 67 − age above 3, so it is offered up to age 63.
                tempList.add(KaufzeitEnum.mittellangeZeit);
			}

            if (this.getAnsparDauer_NiedrigsterWert(KaufzeitEnum.undEmgangsjahr) < this.getAnsparDauer_HoechsterWert(KaufzeitEnum.undEmgangsjahr))
			{
				// undEmgangsjahr needs 67 − age above 6, so it is offered up to age 60.
				tempList.add(KaufzeitEnum.undEmgangsjahr);
			}

            if (this.getAnsparDauer_NiedrigsterWert(KaufzeitEnum.bauphase) < this.getAnsparDauer_HoechsterWert(KaufzeitEnum.bauphase))
			{
				// bauphase needs 67 − age above 11, so it is offered up to age 55.
				tempList.add(KaufzeitEnum.bauphase);
			}

			return tempList;
		}

		public int getMaxDarlehensEndeAlter()
		{
			// Fixed upper end age for the loan; getMaxDarlehensDauer uses 68 so that its term,
			// counted with the −1 of the end-age formula, lands on this 67.
			return 67;
		}

        /// <summary>
        /// Needs a Kunde. Example: age 40 with 6 savings years gives 47; age 62 with 5 gives 68,
        /// which is capped to 67.
        /// </summary>
        public int getMinDarlehensEndeAlter()
        {
            // Shortest end age: one loan year after the end of saving, but never above 67.
            return Math.Min(this.getKunde().getInteressent().getAlter() + this.getAnsparDauer() + 1, this.getMaxDarlehensEndeAlter());
        }

		public int getMaxDarlehensDauer()
		{
			// Longest term, such that the end age (age + savings + term − 1) reaches 67. This can
			// be 0 or negative at high ages, and then the minimum of 1 in the clamp takes over.
			return 68 - this.getAnsparDauer() - this.getKunde().getInteressent().getAlter();
		}

		public int getMinDarlehensDauer()
		{
			// With the end-age minimum of age + savings + 1, a derived term is at least 2; the
			// term is 1 only when that minimum is capped at 67 or when the term is set directly.
			return 1;
		}

		/// <summary>
		/// Building loan years never exceed the total loan term. This getter uses
		/// getDarlehensDauer, which has side effects.
		/// </summary>
		public int getMaxBauspardarlehensDauer()
		{
			return this.getDarlehensDauer();
		}

        // --------------- PRIVATE ---------------

        private decimal getImmobilienPreisMinMax(decimal value)
        {
            // A zero price makes cleanUp skip the calculation entirely. Seeding 50000 here gives
            // the output getters below a result to read. This re-enters setImmobilienpreis, which
            // calls this method again; by then the price is no longer zero, so the recursion stops
            // after one level.
            if (this.immobilienpreis == new decimal(0))
            {
                this.setImmobilienpreis(new decimal(50000));
            }

            // setDirty(true) must come before the output getters, because they call cleanUp.
            // Without it, a stale cached output would be used to derive the floor.
            this.setDirty(true);
            // The first result getter here runs the calculation at the current price, which may be
            // the seed just set; the other two read its cached output.
            decimal temp = Math.Max(
                Math.Max(this.getBauspardarlehen_BausparvertragMitRiester() + this.getWohnRiesterFoerderungAnsparphase_BausparvertragMitRiester(),
                         this.getWohnRiesterFoerderungAnsparphase_RiesterRentenVertrag()), new decimal(50000)) + this.getEigenkapital();
            // Set again so that the next result getter recalculates with whatever price the caller
            // stores from this floor.
            this.setDirty(true);
            // Example: building loan 40000 plus subsidy 8000 is 48000, larger than a contract
            // subsidy of 10000 but below 50000, so 50000 plus equity 22500 gives 72500.
            decimal tempSecond = temp;
            // Only values that are not already a multiple of 1000 are rounded up; 72000 stays
            // 72000.
            if ((tempSecond % new decimal(1000)) > new decimal(0))
            {
                // Example: 72500 / 1000 = 72.5, floored to 72, plus 1 and times 1000 gives 73000.
                tempSecond = temp / new decimal(1000);
                tempSecond = Math.Floor(tempSecond);
                tempSecond++;
                tempSecond *= new decimal(1000);
            }

            // The floor only ever raises the value: 90000 against a floor of 73000 stays 90000,
            // and 60000 becomes 73000.
            return Math.Max(value, tempSecond);
        }

		// --------------- GETTER & SETTER ---------------

		public int DarlehensEndeAlter
		{
			get
			{
				// Reading the property goes through getDarlehensEndeAlter, so it can clamp the
				// stored end age and adjust the term.
				return this.getDarlehensEndeAlter();
			}
			set
			{
				this.setDarlehensEndeAlter(value);
			}
		}

		public int AnsparDauer
		{
			get
			{
				return this.getAnsparDauer();
			}
			set
			{
				// Writes go through setAnsparDauer, with its term and price updates.
				this.setAnsparDauer(value);
			}
		}

		public VersorgungsWegRiester RiesterWeg
		{
			get
			{
				return this.getRiesterWeg();
			}
			set
			{
				// Replacing the path through this property also registers the new path's change
				// events.
				this.setRiesterWeg(value);
			}
		}

		public RiesterVertragsart RiesterVertragsart
		{
			get
			{
				return this.getRiesterVertragsart();
			}
			set
			{
				this.setRiesterVertragsart(value);
			}
		}

		public decimal Eigenkapital
		{
			get
			{
				return this.getEigenkapital();
			}
			set
			{
				// Equity set here can raise the price through setEigenkapital.
				this.setEigenkapital(value);
			}
		}

		public KaufzeitEnum Kaufzeit
		{
			get
			{
				// Reading this property can reset savings duration and price, as getKaufzeit does.
				return this.getKaufzeit();
			}
			set
			{
				this.setKaufzeit(value);
			}
		}

		public decimal Immobilienpreis
		{
			get
			{
				return this.getImmobilienpreis();
			}
			set
			{
				// Writes go through setImmobilienpreis, so the floor is applied on a real change.
				this.setImmobilienpreis(value);
			}
		}

		public int FinanzierungsbausparAnsparDauer
		{
			get
			{
				return this.getFinanzierungsbausparAnsparDauer();
			}
			set
			{
				// Stored as given, without any clamp.
				this.setFinanzierungsbausparAnsparDauer(value);
			}
		}
	}
}
