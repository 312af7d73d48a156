/*
 * Holds one contract's holder, address, contract number, maturity date, payout sum, statement date
 * and assignment. The public constructor reads the calculation date from the application context,
 * so that context must be set up before it runs. Only the methods for maturity date, payout sum
 * and assignment pass old and new values to the base change event; every other setter and property
 * writes its field silently. The Auszahlungssumme and Zuordnung properties delegate to those
 * methods, but Vertragsablaufdatum does not.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Basisklassen;
using EvraRia.Util;

namespace EvnoTo.TORRAREL.Model.SzenarioDaten
{
	/// <summary>
	/// Data of an existing maturing contract; it has no derived values, so cleanUp does nothing.
	/// </summary>
	public class VertragsdatenTORRAREL : AbstractBaseObject
	{
		/// <summary>
		/// This constructor leaves both dates null, unlike the public one.
		/// </summary>
		protected VertragsdatenTORRAREL()
		{
		}

		/// <summary>
		/// The assignment is written straight to its field, so building the object raises no change
		/// event.
		/// </summary>
		public VertragsdatenTORRAREL(VIPA vipa)
		{
			DateTimeJN applicationDateTimeJN = AppContextProvider.getApplicationContext().getBerechnungsdatum();
			// The year is read from the shifted date rather than the calculation date, so a month
			// shift that moves into the next year is reflected in the default.
			DateTimeJN dateTimeJN = applicationDateTimeJN.addMonths(1);
			// The maturity date defaults to the first day of the month following the calculation
			// date, e.g. 15 March gives 1 April.
			this.vertragsablaufdatum = new DateTimeJN(dateTimeJN.getYear(), dateTimeJN.getMonth(), 1);
			// The statement date defaults to 31 December of the year before the calculation date.
			this.vertragsstandmitteilung = new DateTimeJN(applicationDateTimeJN.addYears(-1).getYear(), 12, 0x1F);
			// Because this writes the field directly instead of calling setZuordnung, no change
			// event is raised.
			this.zuordnung = new VIPA?(vipa);
		}

		public void setTitel(string value)
		{
			this.titel = value;
		}

		public string getTitel()
		{
			return this.titel;
		}

		public void setVorname(string value)
		{
			this.vorname = value;
		}

		public string getVorname()
		{
			return this.vorname;
		}

		public void setName(string value)
		{
			this.name = value;
		}

		public string getName()
		{
			return this.name;
		}

		public void setGeburtsdatum(DateTimeJN value)
		{
			this.geburtsdatum = value;
		}

		public DateTimeJN getGeburtsdatum()
		{
			return this.geburtsdatum;
		}

		public void setFirma(string value)
		{
			this.firma = value;
		}

		public string getFirma()
		{
			return this.firma;
		}

		public void setStrasse(string value)
		{
			this.strasse = value;
		}

		public string getStrasse()
		{
			return this.strasse;
		}

		public void setPLZ(string value)
		{
			this.plz = value;
		}

		public string getPLZ()
		{
			return this.plz;
		}

		public void setOrt(string value)
		{
			this.ort = value;
		}

		public string getOrt()
		{
			return this.ort;
		}

		public void setVertragsnummer(string value)
		{
			this.vertragsnummer = value;
		}

		public string getVertragsnummer()
		{
			return this.vertragsnummer;
		}

		public void setVertragsablaufdatum(DateTimeJN value)
		{
			// The old value is captured before the overwrite so that the event receives both
			// values.
			DateTimeJN oldValue = this.vertragsablaufdatum;
			this.vertragsablaufdatum = value;
			base.doDataChangedEvent(oldValue, this.vertragsablaufdatum);
		}

		public DateTimeJN getVertragsablaufdatum()
		{
			return this.vertragsablaufdatum;
		}

		public void setAuszahlungssumme(decimal value)
		{
			decimal oldValue = this.auszahlungssumme;
			this.auszahlungssumme = value;
			// The event is raised on every call, even when the value is unchanged; any filtering
			// of equal values happens in the base.
			base.doDataChangedEvent(oldValue, this.auszahlungssumme);
		}

		public decimal getAuszahlungssumme()
		{
			return this.auszahlungssumme;
		}

		public void setVertragsstandmitteilung(DateTimeJN value)
		{
			// Unlike the maturity date, this date raises no change event when set.
			this.vertragsstandmitteilung = value;
		}

		public DateTimeJN getVertragsstandmitteilung()
		{
			return this.vertragsstandmitteilung;
		}

		public void setZuordnung(VIPA? value)
		{
			VIPA? oldValue = this.zuordnung;
			this.zuordnung = value;
			// The nullable values are boxed to Enum for the change event, so a null assignment
			// passes null.
			base.doDataChangedEvent(oldValue, zuordnung);
		}

		public VIPA? getZuordnung()
		{
			return this.zuordnung;
		}

		protected override void cleanUp()
		{
		}

		/// <summary>
		/// These simple properties read and write the same fields as the get and set methods, so
		/// both access paths stay consistent.
		/// </summary>
		public string Titel
		{
			get
			{
				return this.titel;
			}
			set
			{
				this.titel = value;
			}
		}

		public string Vorname
		{
			get
			{
				return this.vorname;
			}
			set
			{
				this.vorname = value;
			}
		}

		public string Name
		{
			get
			{
				return this.name;
			}
			set
			{
				this.name = value;
			}
		}

		public DateTimeJN Geburtsdatum
		{
			get
			{
				return this.geburtsdatum;
			}
			set
			{
				this.geburtsdatum = value;
			}
		}

		public string Firma
		{
			get
			{
				return this.firma;
			}
			set
			{
				this.firma = value;
			}
		}

		public string Strasse
		{
			get
			{
				return this.strasse;
			}
			set
			{
				this.strasse = value;
			}
		}

		public string PLZ
		{
			get
			{
				return this.plz;
			}
			set
			{
				this.plz = value;
			}
		}

		public string Ort
		{
			get
			{
				return this.ort;
			}
			set
			{
				this.ort = value;
			}
		}

		public string Vertragsnummer
		{
			get
			{
				return this.vertragsnummer;
			}
			set
			{
				this.vertragsnummer = value;
			}
		}

		public DateTimeJN Vertragsablaufdatum
		{
			get
			{
				return this.vertragsablaufdatum;
			}
			// Unlike Auszahlungssumme and Zuordnung, this property writes the field directly and
			// raises no change event; setVertragsablaufdatum does.
			set
			{
				this.vertragsablaufdatum = value;
			}
		}

		/// <summary>
		/// The setter routes through setAuszahlungssumme so that property writes also raise the
		/// change event.
		/// </summary>
		public decimal Auszahlungssumme
		{
			get
			{
				return this.getAuszahlungssumme();
			}
			set
			{
				this.setAuszahlungssumme(value);
			}
		}

		public DateTimeJN Vertragsstandmitteilung
		{
			get
			{
				return this.vertragsstandmitteilung;
			}
			// Like setVertragsstandmitteilung, this assigns the field without any event.
			set
			{
				this.vertragsstandmitteilung = value;
			}
		}

		public VIPA? Zuordnung
		{
			get
			{
				return this.getZuordnung();
			}
			// The setter delegates so that property writes raise the change event, including for
			// null.
			set
			{
				this.setZuordnung(value);
			}
		}

		/// <summary>
		/// The text fields start empty rather than null, so getters return an empty string until a
		/// caller sets null.
		/// </summary>
		private string titel = string.Empty;

		private string vorname = string.Empty;

		private string name = string.Empty;

		/// <summary>
		/// The birth date starts as a fixed, non-null date, unlike the two constructor-set dates.
		/// </summary>
		private DateTimeJN geburtsdatum = new DateTimeJN(0x7bc, 1, 1);

		private string firma = string.Empty;

		private string strasse = string.Empty;

		private string plz = string.Empty;

		private string ort = string.Empty;

		private string vertragsnummer = string.Empty;

		/// <summary>
		/// This stays null only when the protected constructor is used.
		/// </summary>
		private DateTimeJN vertragsablaufdatum;

		/// <summary>
		/// The payout sum starts at zero until it is set.
		/// </summary>
		private decimal auszahlungssumme;

		private DateTimeJN vertragsstandmitteilung;

		/// <summary>
		/// This is null after the protected constructor and whenever null is assigned.
		/// </summary>
		private VIPA? zuordnung;
	}
}
