/*
 * Gathers one person's BAV scenario settings: the two chosen routes (each with its own BAVDaten),
 * the BAVVorschlag proposal list, the selected BAVGR2Variante and the company tax inputs.
 * setBAVGR2Variante drives the defaults. On a real change it adjusts the proposal count, clears
 * the defaultsChanged guard and calls setDefaults, which rebuilds three proposals preset for that
 * variant. The company tax rate is either the entered value or one computed from the tax
 * parameters for the calculation date's year. Route lookups by number map 1 and 2 to their fields
 * and any other number to route 1.
 */
using System;
using System.Linq;
using Common_Core.Basisklassen;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types;

namespace Tool_Core.BAVGR2.Model.SzenarioDaten
{
    /// <summary>
    /// Data for BAV R2 come from different sources: Gehalt and BAV and its BAV-Grundmodule are for one person
    /// This subclass consolidates all person specific data for both
	/// </summary>
    public  class PersonBAVGR:AbstractBaseObject
	{
		/// <summary>
		/// The default of 3 matches the three proposals that setDefaults creates. setBAVGR2Variante
		/// and the SONDERZAHLUNG defaults change this count, while the list itself stays at three
		/// entries.
		/// </summary>
		private int anzahlVorschlaege = 3;
        private Rententyp ausgewaehlterWeg1 = Rententyp.RENTE_GRUNDVERSORGUNG;
        private Rententyp ausgewaehlterWeg2 = Rententyp.RENTE_BAV;

        /// <summary>
        /// Null until setBAVVorschlaege, the property setter or setDefaults assigns it, so
        /// getBAVVorschlag throws NullReferenceException before then.
        /// </summary>
        private IListJN<BAVVorschlag> bavVorschlaege;

        /// <summary>
        /// Each route starts with its own BAVDaten, so edits to one do not reach the other unless a
        /// setter stores the same instance in both.
        /// </summary>
        private BAVDaten bavDatenWeg1 = new BAVDaten();
        private BAVDaten bavDatenWeg2 = new BAVDaten();

        private bool useAGZuschuss2;

        /// <summary>
        /// Starts at the enum's default value, so a first setBAVGR2Variante call with that same
        /// value skips the default reset.
        /// </summary>
        private BAVGR2Variante bavgr2Variante;

		private bool ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung = true;		
		/// <summary>
		/// 405 / 100m gives the decimal 4.05, which getUnternehmenssteuersatzBerechnet multiplies
		/// by the year's Gewerbesteuermesszahl.
		/// </summary>
		private decimal gewerbesteuersatz = 405 / 100m;

		private bool unternehmenssteuersatzEingabe = false;
        private decimal unternehmenssteuersatzEingegeben = 0;

        /// <summary>
        /// Guard for setDefaults: while it is true, setDefaults leaves the proposals alone.
        /// setBAVGR2Variante resets it to false, and nothing in this class sets it to true.
        /// </summary>
        private bool defaultsChanged = false;

        public PersonBAVGR()
        {
            
        }

        public void setAusgewaehlterWeg1(Rententyp  value)
        {
            this.ausgewaehlterWeg1 = value;
        }

        public Rententyp  getAusgewaehlterWeg1()
        {
            return this.ausgewaehlterWeg1;
        }

        public void setAusgewaehlterWeg2(Rententyp  value)
        {
            this.ausgewaehlterWeg2 = value;
        }

        public Rententyp  getAusgewaehlterWeg2()
        {
            return this.ausgewaehlterWeg2;
        }

        /// <summary>
        /// Stored as the interface type, but the BAVVorschlaege property casts back to ListJN. A
        /// list of another IListJN type therefore makes that getter throw InvalidCastException.
        /// </summary>
        public void setBAVVorschlaege(IListJN<BAVVorschlag> value)
        {
            this.bavVorschlaege = value;
        }

        public IListJN<BAVVorschlag> getBAVVorschlaege()
        {
            return this.bavVorschlaege;
        }



        public void setBAVDatenWeg1(BAVDaten value)
        {
            this.bavDatenWeg1 = value;
        }

        public BAVDaten getBAVDatenWeg1()
        {
            return this.bavDatenWeg1;
        }

        public void setBAVDatenWeg2(BAVDaten value)
        {
            this.bavDatenWeg2 = value;
        }

        public BAVDaten getBAVDatenWeg2()
        {
            return this.bavDatenWeg2;
        }

        public void setAnzahlVorschlaege(int value)
        {
            this.anzahlVorschlaege = value;
        }

        public int getAnzahlVorschlaege()
        {
            return this.anzahlVorschlaege;
        }

        public bool isUseAGZuschuss2()
        {
            return this.useAGZuschuss2;
        }

        public void setUseAGZuschuss2(bool value)
        {
            this.useAGZuschuss2 = value;
        }

        /// <summary>
        /// The index is 1-based: 1 reads entry 0 and 3 reads entry 2, while 0 passes -1 to get.
        /// </summary>
        public BAVVorschlag getBAVVorschlag(int index) //index ist von 1-3
        {
            return bavVorschlaege.get(index - 1);
        }

        public void setBAVGR2Variante(BAVGR2Variante value)
        {
            if(!value.Equals(this.bavgr2Variante)) {
            	// KOMBIMODELL and SONDERZAHLUNG keep the current count; every other variant forces
            	// it to 3. Example: switching from SONDERZAHLUNG (count 1) to KOMBIMODELL keeps 1,
            	// and to MINDESTMODELL gives 3. Switching to SONDERZAHLUNG ends at 1 because
            	// setDefaults then calls setAnzahlVorschlaege(1).
            	switch (value) {
            		case BAVGR2Variante.KOMBIMODELL:
            		case BAVGR2Variante.SONDERZAHLUNG:
            			//keine Anpassung nötig
            			break;
            		default: 
            			this.anzahlVorschlaege = 3;
            			break;
            	}
            	// Must run before setDefaults, which otherwise does nothing while the flag is
            	// true. As a result, a variant change discards any customised proposals.
            	setDefaultsChanged(false); //auf false setzen, so dass jeder Variantenwechel zu neuen Defaults führt
            	setDefaults(value); //get Defaults for new selection (if not customizied)
            }
            // Assigned after setDefaults, which works from the value argument and never reads this
            // field.
            this.bavgr2Variante = value;
        }

		public bool isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung() {
			return ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung;
		}

		public void setAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung(
				bool ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung) {
			this.ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung = ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung;
		}

		public decimal getGewerbesteuersatz() {
			return gewerbesteuersatz;
		}

		public void setGewerbesteuersatz(decimal gewerbesteuersatz) {
			this.gewerbesteuersatz = gewerbesteuersatz;
		}
		
		public bool isUnternehmenssteuersatzEingabe() {
			return unternehmenssteuersatzEingabe;
		}

		public void setUnternehmenssteuersatzEingabe(
				bool unternehmenssteuersatzEingabe) {
			this.unternehmenssteuersatzEingabe = unternehmenssteuersatzEingabe;
		}

		/// <summary>
		/// Returns the entered rate only while unternehmenssteuersatzEingabe is true; otherwise it
		/// computes one, so the stored entry is kept but ignored. The
		/// UnternehmenssteuersatzEingegeben property returns the raw field without this fallback.
		/// </summary>
		public decimal getUnternehmenssteuersatzEingegeben() {
			if (isUnternehmenssteuersatzEingabe()) {
				return unternehmenssteuersatzEingegeben;
			}
			return getUnternehmenssteuersatzBerechnet();
		}
		

		public void setUnternehmenssteuersatzEingegeben(
				decimal unternehmenssteuersatzEingegeben) {
			this.unternehmenssteuersatzEingegeben = unternehmenssteuersatzEingegeben;
		}

		/// <summary>
		/// Rate = Gewerbesteuersatz × Messzahl + Körperschaftsteuersatz × (1 + Soli rate), with the
		/// multiplications done before the addition. With illustrative parameters 0.04, 0.1 and
		/// 0.05 and the default 4.05: 4.05 × 0.04 + 0.1 × 1.05 = 0.162 + 0.105 = 0.267. The
		/// parameters are looked up on every call.
		/// </summary>
		public decimal getUnternehmenssteuersatzBerechnet() {
	        var kernparameterST = ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
			return getGewerbesteuersatz() * kernparameterST.getGewerbesteuermesszahl()
					+ kernparameterST.getKoerperschaftssteuersatz()
					* (1 + kernparameterST.getSolidaritaetszuschlagSatz());
		}

        public bool isDefaultsChanged()
        {
            return defaultsChanged;
        }

        public void setDefaultsChanged(bool defaultsChanged) {
            this.defaultsChanged = defaultsChanged;
        }

        /// <summary>
        /// Does nothing while defaultsChanged is true. Otherwise it always builds exactly three
        /// proposals and presets them for the variant. It never sets defaultsChanged itself, so
        /// repeated calls rebuild the list each time.
        /// </summary>
        public void setDefaults(BAVGR2Variante variante)
        {
            if (!isDefaultsChanged())
            {
                if (bavVorschlaege != null) bavVorschlaege.clear();
                // Code still holding the old list keeps that object, not the new one built here.
                this.bavVorschlaege = new ListJN<BAVVorschlag>();
                this.bavVorschlaege.add(new BAVVorschlag());
                this.bavVorschlaege.add(new BAVVorschlag());
                this.bavVorschlaege.add(new BAVVorschlag());
                switch (variante)
                {
                    case BAVGR2Variante.KOMBIMODELL:
                        this.bavVorschlaege.get(0).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(0).setBruttoumwandlung(50);
                        this.bavVorschlaege.get(1).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(1).setBruttoumwandlung(100);
                        this.bavVorschlaege.get(2).setBeitragsvorgabe(Beitragsvorgabe.MAXIMALMODELL);
                        this.bavVorschlaege.get(2).setBruttoumwandlung(0);
                        break;
                    case BAVGR2Variante.MINDESTMODELL:
                        this.bavVorschlaege.get(0).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(0).setBruttoumwandlung(0);
                        this.bavVorschlaege.get(1).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(1).setBruttoumwandlung(0);
                        this.bavVorschlaege.get(2).setBeitragsvorgabe(Beitragsvorgabe.MAXIMALMODELL);
                        this.bavVorschlaege.get(2).setBruttoumwandlung(0);
                        break;
                    // MAXIMALMODELL and ANDERSVERSORGT preset only entries 0 and 1, so entry 2
                    // keeps whatever a new BAVVorschlag holds. A variant missing from this switch
                    // leaves all three entries unconfigured.
                    case BAVGR2Variante.MAXIMALMODELL:
                        this.bavVorschlaege.get(0).setBeitragsvorgabe(Beitragsvorgabe.MAXIMALMODELL);
                        this.bavVorschlaege.get(0).setBruttoumwandlung(0);
                        this.bavVorschlaege.get(1).setBeitragsvorgabe(Beitragsvorgabe.MAXIMALMODELL);
                        this.bavVorschlaege.get(1).setBruttoumwandlung(0);
                        break;
                    case BAVGR2Variante.ANDERSVERSORGT:
                        this.bavVorschlaege.get(0).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(0).setBruttoumwandlung(0);
                        this.bavVorschlaege.get(1).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(1).setBruttoumwandlung(0);
                        break;
                    case BAVGR2Variante.SONDERZAHLUNG:
                        this.bavVorschlaege.get(0).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(0).setBruttoumwandlung(0);
                        this.bavVorschlaege.get(1).setBeitragsvorgabe(Beitragsvorgabe.GEHALTSUMWANDLUNG_IN_PROZENT);
                        this.bavVorschlaege.get(1).setBruttoumwandlung(0);
                        this.bavVorschlaege.get(2).setBeitragsvorgabe(Beitragsvorgabe.MAXIMALMODELL);
                        this.bavVorschlaege.get(2).setBruttoumwandlung(0);
                        // SONDERZAHLUNG still builds and presets three proposals but sets the
                        // count to 1.
                        setAnzahlVorschlaege(1);
                        break;
                }
                

            }

        }

        public BAVGR2Variante getBAVGR2Variante()
        {
            return bavgr2Variante;
        }

		/// <summary>
		/// weg 1 and 2 pick their route; any other number, such as 0 or 3, falls back to route 1
		/// instead of failing.
		/// </summary>
		public Rententyp  getAusgewaehlterWeg(int  weg) {
			switch (weg) {
				case 1:
					return getAusgewaehlterWeg1();
				case 2:
					return getAusgewaehlterWeg2();
				default:
					return getAusgewaehlterWeg1();
			}
		}

		/// <summary>
		/// Uses the same mapping as getAusgewaehlterWeg, so other numbers return route 1's
		/// BAVDaten.
		/// </summary>
		public BAVDaten getBAVDaten(int  weg) {
			switch (weg) {
				case 1:
					return getBAVDatenWeg1();
				case 2:
					return getBAVDatenWeg2();
				default:
					return getBAVDatenWeg1();
			}
		}

        // properties
        public Rententyp  AusgewaehlterWeg1
        {
            set { this.ausgewaehlterWeg1 = value; }
            get { return this.ausgewaehlterWeg1; }
        }

        public Rententyp AusgewaehlterWeg2
        {
            set { this.ausgewaehlterWeg2 = value; }
            get { return this.ausgewaehlterWeg2; }
        }

        public int AnzahlVorschlaege
        {
            set { this.anzahlVorschlaege = value; }
            get { return this.anzahlVorschlaege; }
        }

        public ListJN<BAVVorschlag> BAVVorschlaege
        {
            set { this.bavVorschlaege = value; }
            get { return (ListJN<BAVVorschlag>)this.bavVorschlaege; }
        }

        public BAVDaten BAVDatenWeg1
        {
            set { this.bavDatenWeg1 = value; }
            get { return this.bavDatenWeg1; }
        }

        public BAVDaten BAVDatenWeg2
        {
            set { this.bavDatenWeg2 = value; }
            get { return this.bavDatenWeg2; }
        }

        public bool UseAGZuschuss2
        {
            set { this.useAGZuschuss2 = value; }
            get { return this.useAGZuschuss2; }
        }

        public BAVGR2Variante BAVGR2Variante
        {
            // Unlike setBAVGR2Variante, this setter assigns directly: it neither adjusts
            // anzahlVorschlaege nor rebuilds the proposals.
            set { this.bavgr2Variante = value; }
            get { return this.bavgr2Variante; }
        }

		public bool AusweisGesamtbeitragVersorgungswerkGehaltsabrechnung {
			get { return ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung; }
			set { this.ausweisGesamtbeitragVersorgungswerkGehaltsabrechnung = value; }
		}

		public bool UnternehmenssteuersatzEingabe {
			get { return unternehmenssteuersatzEingabe; }
			set { this.unternehmenssteuersatzEingabe = value; }
		}

		public decimal UnternehmenssteuersatzEingegeben {
			get { return unternehmenssteuersatzEingegeben; }
			set { this.unternehmenssteuersatzEingegeben = value; }
		}

		public bool DefaultsChanged {
			get { return defaultsChanged; }
			// Setting this to true stops setDefaults from replacing customised proposals;
			// setBAVGR2Variante clears it again on a variant change.
			set { this.defaultsChanged = value; }
		}

		/// <summary>
		/// Empty override, so no field is released or reset on clean-up.
		/// </summary>
		protected override void cleanUp() {
		
		}
	}
}
