/*
 * Holds eight current cost amounts, four for the home and four for work, and adds them into two
 * group totals and one overall total. Each amount has a set and get method and a property, and
 * both write the same field. reset zeroes all eight amounts, and the clone methods copy through
 * shallowCopy.
 */
using System;
using Common_Core.Basisklassen;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten.Ruhestandsbedarf
{
    [Serializable]
    public class HeutigeBelastungenEigenheimUndBeruf : AbstractBaseObject, ICloneable
    {
        public void setJaehrlicheZinsUndTilgungsleistungen(decimal value)
        {
            jaehrlicheZinsUndTilgungsleistungen = value;
        }

        public decimal getJaehrlicheZinsUndTilgungsleistungen()
        {
            return jaehrlicheZinsUndTilgungsleistungen;
        }

        public void setMiete(decimal value)
        {
            miete = value;
        }

        public decimal getMiete()
        {
            return miete;
        }

        public void setFremdgenutzteImmbilien(decimal value)
        {
            fremdgenutzteImmbilien = value;
        }

        public decimal getFremdgenutzteImmbilien()
        {
            return fremdgenutzteImmbilien;
        }

        public void setKinderUeberDemKindergeld(decimal value)
        {
            kinderUeberDemKindergeld = value;
        }

        public decimal getKinderUeberDemKindergeld()
        {
            return kinderUeberDemKindergeld;
        }

        public void setFahrtkosten(decimal value)
        {
            fahrtkosten = value;
        }

        public decimal getFahrtkosten()
        {
            return fahrtkosten;
        }

        public void setArbeitsmittelUndBerufskleidung(decimal value)
        {
            arbeitsmittelUndBerufskleidung = value;
        }

        public decimal getArbeitsmittelUndBerufskleidung()
        {
            return arbeitsmittelUndBerufskleidung;
        }

        public void setFortUndWeiterbildung(decimal value)
        {
            fortUndWeiterbildung = value;
        }

        public decimal getFortUndWeiterbildung()
        {
            return fortUndWeiterbildung;
        }

        public void setMitgliedschaftsbeitraege(decimal value)
        {
            mitgliedschaftsbeitraege = value;
        }

        public decimal getMitgliedschaftsbeitraege()
        {
            return mitgliedschaftsbeitraege;
        }

        /// <summary>
        /// Home group: interest and repayment, rent, third-party used properties and the children
        /// item; example 6000 + 0 + 1200 + 800 = 8000.
        /// </summary>
        public decimal getSummeHeutigeBelastungenEigenheim()
        {
            return getJaehrlicheZinsUndTilgungsleistungen() + getMiete() + getFremdgenutzteImmbilien() + getKinderUeberDemKindergeld();
        }

        /// <summary>
        /// Work group: travel, work equipment and clothing, training and membership fees; example
        /// 1500 + 300 + 400 + 100 = 2300.
        /// </summary>
        public decimal getSummeHeutigeBelastungenBeruf()
        {
            return getFahrtkosten() + getArbeitsmittelUndBerufskleidung() + getFortUndWeiterbildung() + getMitgliedschaftsbeitraege();
        }

        /// <summary>
        /// Builds on the two group sums, so a new amount must go into one of them to count here;
        /// with the examples above the total is 10300.
        /// </summary>
        public decimal getSummeHeutigeBelastungenEigenheimUndBeruf()
        {
            return getSummeHeutigeBelastungenEigenheim() + getSummeHeutigeBelastungenBeruf();
        }

        /// <summary>
        /// Delegates to shallowCopy; the typed clone below only casts this result.
        /// </summary>
        public Object Clone()
        {
            return this.shallowCopy();
        }

        /// <summary>
        /// Only clears the dirty flag; the amounts stay as they are.
        /// </summary>
        protected override void cleanUp()
        {
             setDirty(false);
        }

        /// <summary>
        /// Goes through the setters, so after this all three sums return 0.
        /// </summary>
        public void reset()
        {
            setJaehrlicheZinsUndTilgungsleistungen(0M);
            setMiete(0M);
            setFremdgenutzteImmbilien(0M);
            setKinderUeberDemKindergeld(0M);
            setFahrtkosten(0M);
            setArbeitsmittelUndBerufskleidung(0M);
            setFortUndWeiterbildung(0M);
            setMitgliedschaftsbeitraege(0M);
        }


        /// <summary>
        /// Typed form of Clone; the cast cannot fail because Clone returns this type.
        /// </summary>
        public HeutigeBelastungenEigenheimUndBeruf clone()
        {
            return (HeutigeBelastungenEigenheimUndBeruf)Clone();
        }

        #region Properties
        /// <summary>
        /// The properties read and write the fields directly, with the same effect as the set and
        /// get methods above.
        /// </summary>
        public decimal JaehrlicheZinsUndTilgungsleistungen { 
			get { return jaehrlicheZinsUndTilgungsleistungen; }
			set { jaehrlicheZinsUndTilgungsleistungen = value; } }

        public decimal Miete { get { return miete; } set { miete = value; } }

        public decimal FremdgenutzteImmbilien { 
			get { return fremdgenutzteImmbilien; }
			set { fremdgenutzteImmbilien = value; } }

        public decimal KinderUeberDemKindergeld { 
			get { return kinderUeberDemKindergeld; }
			set { kinderUeberDemKindergeld = value; } 
		}

        public decimal Fahrtkosten { get { return fahrtkosten; } set { fahrtkosten = value; } }

        public decimal ArbeitsmittelUndBerufskleidung { 
			get { return arbeitsmittelUndBerufskleidung; }
			set { arbeitsmittelUndBerufskleidung = value; } 
		}

        public decimal FortUndWeiterbildung { 
			get { return fortUndWeiterbildung; } 
			set { fortUndWeiterbildung = value; } 
		}

        public decimal Mitgliedschaftsbeitraege { 
			get { return mitgliedschaftsbeitraege; } 
			set { mitgliedschaftsbeitraege = value; } 
		}
        #endregion

		/// <summary>
		/// The eight amounts below start at zero and have no range check, so negative values lower
		/// the sums.
		/// </summary>
		private decimal arbeitsmittelUndBerufskleidung;

		private decimal fahrtkosten;

		private decimal fortUndWeiterbildung;

		private decimal fremdgenutzteImmbilien;

		private decimal jaehrlicheZinsUndTilgungsleistungen;

		private decimal kinderUeberDemKindergeld;

		private decimal miete;

		private decimal mitgliedschaftsbeitraege;	 
    }
}
