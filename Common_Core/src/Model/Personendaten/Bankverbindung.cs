using System;
using Common_Base_Calc.Types.Personendaten.Interfaces;

namespace Common_Core.Model.Personendaten
{
    /// <summary>
    /// Ein Objekt zur Speicherung einer Bankverbindung.
    /// 
    /// </summary>
    public class Bankverbindung : IBankverbindung, ICloneable
    {
        #region attributes

        /// <summary>
        /// Name des Kontoinhabers.
        /// </summary>
        private string kontoinhaber = string.Empty;

        /// <summary>
        /// Anrede beim Kontoinhaber.
        /// </summary>
        private string anrede = string.Empty;

        /// <summary>
        /// Adresse.
        /// </summary>
        private IAdresse adresse = new Adresse();

        /// <summary>
        /// IBAN.
        /// </summary>
        private string iban = string.Empty;

        /// <summary>
        /// BIC.
        /// </summary>
        private string bic = string.Empty;

        /// <summary>
        /// Name der Bank.
        /// </summary>
        private string bankName = string.Empty;

        /// <summary>
        /// Boolscher Wert ob der Kontoinhaber abweicht.
        /// </summary>
        private bool abweichenderKontoinhaber; 
        #endregion attributes

        #region public methods
        /// <summary>
        /// Setzt <see cref="abweichenderKontoinhaber"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setAbweichenderKontoinhaber(bool value)
        {
            this.abweichenderKontoinhaber = value;
        }

        /// <summary>
        /// Gibt <see cref="abweichenderKontoinhaber"/> zurück.
        /// </summary>
        /// <returns><see cref="abweichenderKontoinhaber"/></returns>
        public bool isAbweichenderKontoinhaber()
        {
            return this.abweichenderKontoinhaber;
        }

        /// <summary>
        /// Setzt <see cref="kontoinhaber"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setKontoinhaber(string value)
        {
            this.kontoinhaber = value;
        }

        /// <summary>
        /// Gibt <see cref="kontoinhaber"/> zurück.
        /// </summary>
        /// <returns><see cref="kontoinhaber"/></returns>
        public string getKontoinhaber()
        {
            return this.kontoinhaber;
        }

        /// <summary>
        /// Setzt <see cref="anrede"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setAnrede(string value)
        {
            this.anrede = value;
        }

        /// <summary>
        /// Gibt <see cref="anrede"/> zurück.
        /// </summary>
        /// <returns><see cref="anrede"/></returns>
        public string getAnrede()
        {
            return this.anrede;
        }

        /// <summary>
        /// Setzt <see cref="adresse"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setAdresse(IAdresse value)
        {
            this.adresse = value;
        }

        /// <summary>
        /// Gibt <see cref="adresse"/> zurück.
        /// </summary>
        /// <returns><see cref="adresse"/></returns>
        public IAdresse getAdresse()
        {
            return this.adresse;
        }

        /// <summary>
        /// Setzt <see cref="iban"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setIban(string value)
        {
            this.iban = value;
        }

        /// <summary>
        /// Gibt <see cref="iban"/> zurück.
        /// </summary>
        /// <returns><see cref="iban"/></returns>
        public string getIban()
        {
            return this.iban;
        }

        /// <summary>
        /// Setzt <see cref="bic"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBic(string value)
        {
            this.bic = value;
        }

        /// <summary>
        /// Gibt <see cref="bic"/> zurück.
        /// </summary>
        /// <returns><see cref="bic"/></returns>
        public string getBic()
        {
            return this.bic;
        }

        /// <summary>
        /// Setzt <see cref="bankName"/>
        /// </summary>
        /// <param name="value">Wert.</param>
        public void setBankName(string value)
        {
            this.bankName = value;
        }

        /// <summary>
        /// Gibt <see cref="bankName"/> zurück.
        /// </summary>
        /// <returns><see cref="bankName"/></returns>
        public string getBankName()
        {
            return this.bankName;
        }

        /// <summary>
        /// <see cref="Bankverbindung">Kloniert</see> die Bankverbindung.
        /// </summary>
        /// <returns>Klonierter Klon.</returns>
        public object Clone()
        {
            Bankverbindung klon = new Bankverbindung();
            klon.abweichenderKontoinhaber = this.abweichenderKontoinhaber;
            // The cast requires the stored address to be an Adresse; another IAdresse
            // implementation throws here.
            klon.adresse = (IAdresse)((Adresse)this.adresse).Clone();
            klon.bankName = this.bankName;
            klon.bic = this.bic;
            klon.iban = this.iban;
            klon.anrede = this.anrede;
            klon.kontoinhaber = this.kontoinhaber;

            return klon;
        }
        #endregion public methods

        #region properties
        #region Getter/Setter
        public bool AbweichenderKontoinhaber
        {
            get { return abweichenderKontoinhaber; }
            set { this.abweichenderKontoinhaber = value; }
        }
        /// <summary>
        /// Despite its name, this property reads and writes the account holder field.
        /// </summary>
        public string Vorname
        {
            get { return kontoinhaber; }
            set { this.kontoinhaber = value; }
        }
        public string Anrede
        {
            get { return anrede; }
            set { this.anrede = value; }
        }
        public Adresse Adresse
        {
            // The cast fails if setAdresse was given another IAdresse implementation.
            get { return (Adresse)adresse; }
            set { this.adresse = value; }
        }
        public string Iban
        {
            get { return iban; }
            set { this.iban = value; }
        }
        public string Bic
        {
            get { return bic; }
            set { this.bic = value; }
        }
        public string BankName
        {
            get { return bankName; }
            set { this.bankName = value; }
        } 
        #endregion Getter/Setter
        #endregion properties
    }
}
