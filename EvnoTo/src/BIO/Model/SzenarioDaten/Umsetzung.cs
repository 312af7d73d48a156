/*
 * Stores one implementation choice for a scenario: whether to implement, the insured sum, the
 * monthly premium, the insurer, and two flags recording whether defaults were changed. The setters
 * for premium, sum, insurer and the implement flag raise a data-changed event with the old and new
 * value. setzteUmsetzen and the two default flags change state silently. The insured sum reads as
 * 0 while the implement flag is off, but the stored value is kept and reappears when the flag is
 * turned back on.
 */
using System;
using Common_Core.Basisklassen;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    [Serializable]
    public class Umsetzung : AbstractBaseObject
    {
        private decimal monatlicherBeitrag;
        private decimal umgesetzteVersicherungssumme;
        private string versicherer;

        private bool umsetzen;
        private bool defaultUmgesetzteAbsicherungGeandert;
        private bool defaultUmsetzungSetzenGeandert;

        public void setMonatlicherBeitrag(decimal value)
        {
            decimal oldValue = monatlicherBeitrag;
            this.monatlicherBeitrag = value;
            doDataChangedEvent(oldValue, monatlicherBeitrag);
        }

        public decimal getMonatlicherBeitrag()
        {
            return monatlicherBeitrag;
        }

        public void setUmgesetzteVersicherungssumme(decimal value)
        {
            decimal oldValue = umgesetzteVersicherungssumme;
            this.umgesetzteVersicherungssumme = value;
            doDataChangedEvent(oldValue, umgesetzteVersicherungssumme);
        }

        /// <summary>
        /// Example: a stored sum of 50,000 reads as 0 while umsetzen is false and as 50,000 once it
        /// is true.
        /// </summary>
        public decimal getUmgesetzteVersicherungssumme()
        {
            if (isUmsetzen())
            {
                return umgesetzteVersicherungssumme;
            }
            else
            {
                return 0;
            }
        }

        public void setVersicherer(string value)
        {
            string oldValue = versicherer;
            this.versicherer = value;
            doDataChangedEvent(oldValue, versicherer);
        }

        public string getVersicherer()
        {
            return versicherer;
        }

        /// <summary>
        /// Sets the same flag as setUmsetzen but raises no data-changed event, so listeners are not
        /// told.
        /// </summary>
        public void setzteUmsetzen(bool value)
        {
            this.umsetzen = value;
        }

        public void setUmsetzen(bool value)
        {
            bool oldValue = umsetzen;
            this.umsetzen = value;
            doDataChangedEvent(oldValue, umsetzen);
        }

        public bool isUmsetzen()
        {
            return umsetzen;
        }

        /// <summary>
        /// Plain storage with no event; nothing in this class reads these flags apart from their
        /// getters.
        /// </summary>
        public void setDefaultUmgesetzteAbsicherungGeandert(bool value)
        {
            defaultUmgesetzteAbsicherungGeandert = value;
        }

        public bool isDefaultUmgesetzteAbsicherungGeandert()
        {
            return defaultUmgesetzteAbsicherungGeandert;
        }

        public void setDefaultUmsetzungSetzenGeandert(bool value)
        {
            defaultUmsetzungSetzenGeandert = value;
        }

        public bool isDefaultUmsetzungSetzenGeandert()
        {
            return defaultUmsetzungSetzenGeandert;
        }

        protected override void cleanUp()
        {
        }

        public decimal MonatlicherBeitrag
        {
            get { return getMonatlicherBeitrag(); }
            set { setMonatlicherBeitrag(value); }
        }

        /// <summary>
        /// Reading this property after setting it returns 0 while Umsetzen is false.
        /// </summary>
        public decimal UmgesetzteVersicherungssumme
        {
            get { return getUmgesetzteVersicherungssumme(); }
            set { setUmgesetzteVersicherungssumme(value); }
        }

        public string Versicherer
        {
            get { return getVersicherer(); }
            set { setVersicherer(value); }
        }

        public bool Umsetzen
        {
            get { return isUmsetzen(); }
            set { setUmsetzen(value); }
        }

        public bool DefaultUmgesetzteAbsicherungGeandert
        {
            get { return isDefaultUmgesetzteAbsicherungGeandert(); }
            set { setDefaultUmgesetzteAbsicherungGeandert(value); }
        }

        public bool DefaultUmsetzungSetzenGeandert
        {
            get { return isDefaultUmsetzungSetzenGeandert(); }
            set { setDefaultUmsetzungSetzenGeandert(value); }
        }
    }
}
