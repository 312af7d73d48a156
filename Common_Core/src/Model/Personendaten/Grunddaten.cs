/*
 * Keeps retirement-age and life-expectancy base data for one VIPA value. Ages of -1 mean "not set
 * yet". Changing the retirement age pushes a life expectancy the user has changed up to one year
 * past it. The displayed retirement age is read lazily from the Kunde's computed outputs on the
 * first get while it is -1. init clears it back to -1 so the next read fetches the value again.
 */
using System;
using Common_Core.Basisklassen;


using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Personendaten{

	[Serializable]
	public class Grunddaten: AbstractBaseObject, IGrunddaten
	{    
		//fuer den Fall, dass lebenserwartung vom Benutzer geaendert wurde
		private bool lebenserwartungGeaendert;
		
		/// <summary>
		/// Chooses which result getRentenbeginnAlter of the Kunde's GrunddatenOutputs returns for
		/// the display value.
		/// </summary>
		private  Common_Base_Calc.Types.Enums.VIPA vipa;

		private bool rentenbeginnGeaendert;

		private int rentenbeginnAlter = -1;
	
		/// <summary>
		/// Default of 5 years until a value is set.
		/// </summary>
		private  int anzahlSchulHochschuljahreUeber17 = 5;
	
		private  int lebenserwartung = -1;

		//Rentenbeginn, den der Benutzer ueber das Menu "aktueller" Beginn gesetzt hat
		private int rentenbeginnAlterAnzeige = -1;

		//vom Calculator errechneter Rentenbeginn
		private int rentenbeginnAlterVALBEREL = -1;

		/// <summary>
		/// Leaves vipa at the enum's default value until setVIPA is called.
		/// </summary>
		protected Grunddaten() : base() {
		}
		
		public Grunddaten(VIPA vipa) : this() {
			this.vipa = vipa;
		}
	

		/// <summary>
		/// Example: user-changed life expectancy 65 and new retirement age 67 give life expectancy
		/// 68. A value of -1 or one already above the retirement age is left alone.
		/// </summary>
		public  void setRentenbeginnAlter(int value) {
			int old = this.rentenbeginnAlter;
			this.rentenbeginnAlter = value;
			
			//if the lifeexpectancy has been changed by user and is smaller than the retired age set lifexpectancy = retired age + 1
			if (this.lebenserwartungGeaendert
					&& this.lebenserwartung != -1
					&& this.lebenserwartung <= this.rentenbeginnAlter) {
				this.lebenserwartung = this.rentenbeginnAlter + 1;
				// Life expectancy is written directly to the field, so its change gets a
				// parameterless event rather than an old/new pair.
				this.doDataChangedEvent();
			}
			this.doDataChangedEvent(old, this.rentenbeginnAlter);
		}
	
		public int getRentenbeginnAlter() {
			return this.rentenbeginnAlter;
		}
		public  void setAnzahlSchulHochschuljahreUeber17(int value) {
			int old = this.anzahlSchulHochschuljahreUeber17;
			this.anzahlSchulHochschuljahreUeber17 = value;
			this.doDataChangedEvent(old, this.anzahlSchulHochschuljahreUeber17);
		}
	
		public int getAnzahlSchulHochschuljahreUeber17() {
			return this.anzahlSchulHochschuljahreUeber17;
		}
		public  void setLebenserwartung(int value) {
			int old = this.lebenserwartung;
			this.lebenserwartung = value;
			this.doDataChangedEvent(old, this.lebenserwartung);
		}
	
		public  int getLebenserwartung() {
			return this.lebenserwartung;
		}
		public  void setLebenserwartungGeaendert(bool value) {
			bool old = this.lebenserwartungGeaendert;
			this.lebenserwartungGeaendert = value;
			this.doDataChangedEvent(old, this.lebenserwartungGeaendert);
		}
	
		public  bool isLebenserwartungGeaendert() {
			return this.lebenserwartungGeaendert;
		}
	
		public bool isRentenbeginnGeaendert() {
			return rentenbeginnGeaendert;
		}
	
		public  void setRentenbeginnGeaendert(bool value) {
			bool old = this.rentenbeginnGeaendert;
			this.rentenbeginnGeaendert = value;
			this.doDataChangedEvent(old, this.rentenbeginnGeaendert);
		}

		/// <summary>
		/// Unlike the other setters this one raises no change event.
		/// </summary>
		public  void setRentenbeginnAlterAnzeige(int value) {
			this.rentenbeginnAlterAnzeige = value;
		}
	
		public int getRentenbeginnAlterAnzeige() {
			
			//beim ersten Aufruf von getRentenbeginnAlterAnzeige (was meistens
			//auch innerhalb von call_calc() passiert) ergibt sich der Wert
			//bereits als berechneter Wert
			if(this.rentenbeginnAlterAnzeige == -1){		
				// Needs getKunde() and its outputs to be set; the fetched value is cached in the
				// field until set again or init runs.
				this.rentenbeginnAlterAnzeige = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(this.vipa);
			}
			
			return this.rentenbeginnAlterAnzeige;
		}
	
		public  void setRentenbeginnAlterVALBEREL(int value) {
			int old = this.rentenbeginnAlterVALBEREL;
			this.rentenbeginnAlterVALBEREL = value;
			this.doDataChangedEvent(old, this.rentenbeginnAlterVALBEREL);
		}
	
		public int getRentenbeginnAlterVALBEREL() {
			return this.rentenbeginnAlterVALBEREL;
		}

		public  void setVIPA(VIPA value) {
			this.vipa = value;
		}
	
		public VIPA getVIPA() {
			return this.vipa;
		}

		/// <summary>
		/// Clears only the two retirement-age fields; life expectancy and the flags keep their
		/// values, and no event is raised.
		/// </summary>
		public  void init() {
			this.rentenbeginnAlter = -1;

			this.rentenbeginnAlterAnzeige = -1;
		}

		protected override void cleanUp() {
		}
	
		public int RentenbeginnAlter {
			get {
				return this.getRentenbeginnAlter();
			}
			set {
				this.setRentenbeginnAlter(value);
			}
		}	
		
		public int AnzahlSchulHochschuljahreUeber17 {
			get {
				return this.getAnzahlSchulHochschuljahreUeber17();
			}
			set {
				this.setAnzahlSchulHochschuljahreUeber17(value);
			}
		}
	
		public int Lebenserwartung {
			get {
				return this.getLebenserwartung();
			}
			set {
				this.setLebenserwartung(value);
			}
		}
	
		public bool LebenserwartungGeaendert {
			get {
				return this.isLebenserwartungGeaendert();
			}
			set {
				this.setLebenserwartungGeaendert(value);
			}
		}	
		
		public int RentenbeginnAlterAnzeige {
			get {
				return this.getRentenbeginnAlterAnzeige();
			}
			set {
				this.setRentenbeginnAlterAnzeige(value);
			}
		}
	
		public int RentenbeginnAlterVALBEREL {
			get {
				return this.getRentenbeginnAlterVALBEREL();
			}
			set {
				this.setRentenbeginnAlterVALBEREL(value);
			}
		}
	
		public VIPA VIPA {
			get {
				return this.getVIPA();
			}
			set {
				this.setVIPA(value);
			}
		}	

		public bool RentenbeginnGeaendert {
			get {
				return this.isRentenbeginnGeaendert();
			}

			set {
				this.setRentenbeginnGeaendert(value);
			}
		}
	}
}
