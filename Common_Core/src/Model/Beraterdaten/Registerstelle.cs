/*
 * Pairs a contact record for a registry office with a registration number string. The constructor
 * creates the record and writes a fixed name, address, phone and homepage into it. The
 * registration number is not set there, so it stays null until it is assigned. Clone builds a new
 * instance, copies the number, and replaces the default record with a clone of the current one.
 */
using Common_Base_Calc.Exceptions;
using System;

namespace Common_Core.Model.Beraterdaten
{
    [Serializable]
    public class Registerstelle : System.ICloneable
    {
        #region felder

        private Berufstaetiger registerstelle;

        private string registrierungsnummer;

        #endregion

        public Registerstelle()
        {
            // Must run before fillDefaultRegisterstelle, which writes through this record and its
            // address and contact objects.
            this.registerstelle = new Berufstaetiger();
            this.fillDefaultRegisterstelle();
        }

        #region getter und setter

        public void setRegisterStelle(Berufstaetiger value)
        {
            this.registerstelle = value;
        }

        public Berufstaetiger getRegisterStelle()
        {
            return this.registerstelle;
        }

        public void setRegistrierungsnummer(string value)
        {
            this.registrierungsnummer = value;
        }

        public string getRegistrierungsnummer()
        {
            return this.registrierungsnummer;
        }

        #endregion

        #region speziellerMethoden

        /// <summary>
        /// Sets only the name, four address fields, the first phone and the homepage. Every other
        /// field of the record keeps whatever it already holds.
        /// </summary>
        public void fillDefaultRegisterstelle()
        {
            this.registerstelle.setName("Deutscher Industrie- und Handelskammertag");
            this.registerstelle.getAdresse().setStrasse("Breite Straße");
            this.registerstelle.getAdresse().setHausnummer("29");
            this.registerstelle.getAdresse().setPlz("10178");
            this.registerstelle.getAdresse().setOrt("Berlin");
            this.registerstelle.getKontaktdaten().setTelefon1("0180 6 00 58 50 (Festnetzpreis 0,20 €/ Anruf; Mobilfunkpreise maximal 0,60 €/ Anruf)");
            this.registerstelle.getKontaktdaten().setHomepage("www.vermittlerregister.info");
        }

        #endregion

        /// <summary>
        /// The number string is shared between source and copy, which has no effect because strings
        /// are immutable. The record is replaced by Berufstaetiger.Clone's result, so the defaults
        /// from the new constructor do not survive.
        /// </summary>
        public System.Object Clone()
        {
            Registerstelle regst = new Registerstelle();

            regst.setRegistrierungsnummer(this.registrierungsnummer);
            regst.setRegisterStelle((Berufstaetiger)this.getRegisterStelle().Clone());

            return regst;
        }

        #region properties

        public Berufstaetiger RegisterStelle
        {
            get
            {
                return registerstelle;
            }
            set
            {
                registerstelle = value;
            }
        }

        public string Registrierungsnummer
        {
            get
            {
                return registrierungsnummer;
            }
            set
            {
                registrierungsnummer = value;
            }
        }

        #endregion properties
    }
}
