using System;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Model.Personendaten
{
    /// <summary>
    /// Ein Objekt zur Speicherung einer Adresse.
    /// 
    /// </summary>
    [Serializable]
    public class Adresse : IAdresse, ICloneable
    {
        #region attributes
        /// <summary>
        /// Straße der Adresse.
        /// </summary>
        private string strasse = string.Empty;
        /// <summary>
        /// Hausnummer der Adresse.
        /// </summary>
        private string hausnummer = string.Empty;
        /// <summary>
        /// Postleitzahl der Adresse.
        /// </summary>
        private string plz = string.Empty;
        /// <summary>
        /// Ortsbezeichnung der Adresse.
        /// </summary>
        private string ort = string.Empty;
        /// <summary>
        /// Land
        /// </summary>
        private string land = "Deutschland";

        /// <summary>
        /// Postfach der Adresse.
        /// </summary>
        private string postfach = string.Empty;
        #endregion attributes
        #region construction

        #endregion construction

        #region public methods

        /// <summary>
        /// Setzt <see cref="strasse"/>.
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setStrasse(string value)
        {
            this.strasse = value;
        }

        /// <summary>
        /// Gibt <see cref="strasse"/> zurück.
        /// </summary>
        /// <returns><see cref="strasse"/></returns>
        public string getStrasse()
        {
            return this.strasse;
        }

        /// <summary>
        /// Setzt <see cref="hausnummer"/>.
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setHausnummer(string value)
        {
            this.hausnummer = value;
        }

        /// <summary>
        /// Gibt <see cref="hausnummer"/> zurück.
        /// </summary>
        /// <returns><see cref="hausnummer"/></returns>
        public string getHausnummer()
        {
            return this.hausnummer;
        }

        /// <summary>
        /// Setzt <see cref="plz"/>.
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setPlz(string value)
        {
            this.plz = value;
        }

        /// <summary>
        /// Gibt <see cref="plz"/> zurück.
        /// </summary>
        /// <returns><see cref="plz"/></returns>
        public string getPlz()
        {
            return this.plz;
        }

        /// <summary>
        /// Setzt <see cref="ort"/>.
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setOrt(string value)
        {
            this.ort = value;
        }

        /// <summary>
        /// Gibt <see cref="ort"/> zurück.
        /// </summary>
        /// <returns><see cref="ort"/></returns>
        public string getOrt()
        {
            return this.ort;
        }

        
        /// <summary>
        /// Setzt <see cref="postfach"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setPostfach(string value)
        {
            this.postfach = value;
        }

        /// <summary>
        /// Gibt <see cref="postfach"/> zurück.
        /// </summary>
        /// <returns><see cref="postfach"/></returns>
        public string getPostfach()
        {
            return this.postfach;
        }

        /// <summary>
        /// Gibt die Strasse plus die Hausnummer zurück.
        /// </summary>
        /// <returns>Strasse plus Hausnummer.</returns>
        public string getStrasseUndHausnummer()
        {
            // Null parts become empty, but the space is always inserted, so an empty street and
            // number yield " ".
            return (getStrasse() == null ? string.Empty : getStrasse()) + " " + (getHausnummer() == null ? string.Empty : getHausnummer());
        }

        /// <summary>
        /// Gibt die Postleitzahl und den Ort nacheinander zurück.
        /// </summary>
        /// <returns>Posteitzahl plus Ort.</returns>
        public string getPlzUndOrt()
        {
            // Same as above: an empty postcode and town yield a single space.
            return (getPlz() == null ? string.Empty : getPlz()) + " " + (getOrt() == null ? string.Empty : getOrt());
        }


        /// <summary>
        /// Setzt <see cref="land"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setLand(string value)
        {
            this.land = value;
        }

        /// <summary>
        /// Gibt <see cref="land"/> zurück.
        /// </summary>
        /// <returns><see cref="land"/></returns>
        public string getLand()
        {
            return this.land;
        }

        /// <summary>
        /// <see cref="Adresse">Kloniert</see> die Adresse.
        /// </summary>
        /// <returns>Klonierter Klon.</returns>
        public object Clone()
        {
            // All fields are strings, so copying the references gives an independent copy.
            Adresse klon = new Adresse();
            klon.setStrasse(getStrasse());
            klon.setHausnummer(getHausnummer());
            klon.setPlz(getPlz());
            klon.setOrt(getOrt());
            klon.setPostfach(getPostfach());
            klon.setLand(getLand());

            return klon;
        }
        #endregion public methods

        #region properties

        #region interfaceproperties

        #endregion interfaceproperties
        #region Getter/Setter
        public string Strasse
        {
            get { return strasse; }
            set { this.strasse = value; }
        }
        public string Hausnummer
        {
            get { return hausnummer; }
            set { this.hausnummer = value; }
        }
        public string PLZ
        {
            get { return plz; }
            set { this.plz = value; }
        }
        public string Ort
        {
            get { return ort; }
            set { this.ort = value; }
        }

        public string Postfach
        {
            get { return postfach; }
            set { this.postfach = value; }
        }

        public string Land
        {
            get { return land; }
            set { this.land = value; }
        }
        #endregion Getter/Setter
        public Adresse() { }
        #endregion properties
    }
}
