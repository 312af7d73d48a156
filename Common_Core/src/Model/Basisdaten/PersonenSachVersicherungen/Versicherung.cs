/*
 * Holds the data of one Versicherung entry: a selection, a type, a contract end date, a
 * contribution amount, several free-text fields and an optional VIPA value. Each field has a
 * get/set method pair and a property, and both access the field directly with no checks, so the
 * two styles can be mixed freely. The only logic is in the constructors, which take the default
 * vertragsende from the application context when one is available.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using EvraRia.Util;

namespace Common_Core.Model.Basisdaten.PersonenSachVersicherungen {
    [Serializable]
    public class Versicherung {
        private AuswahlPersonenSachVers auswahlPersonenSachVers;
        private PersonenSachVersType versicherungsArt;
        /// <summary>
        /// Starts as a new DateTimeJN, which the parameterless constructor replaces with
        /// getBerechnungsdatum() of the application context when a context exists.
        /// </summary>
        private DateTimeJN vertragsende = new DateTimeJN();
        /// <summary>
        /// Starts at 0. The string fields and vipa start as null, so callers of those getters must
        /// handle null.
        /// </summary>
        private decimal beitragGemZahlungsweise = 0;
        private string gesellschaft;
        private string versicherungsleistungen;
        private string zahlungsweise;
        private string bemerkungen;
        private VIPA? vipa;

        public Versicherung() {
            // Without an application context, the field keeps the fresh DateTimeJN from its
            // initializer.
            if (AppContextProvider.getApplicationContext() != null) {
                vertragsende = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }
        }

        /// <summary>
        /// Chains to the parameterless constructor first, so the default vertragsende is in place
        /// before the selection is stored.
        /// </summary>
        public Versicherung(AuswahlPersonenSachVers auswahl): this() {
            auswahlPersonenSachVers = auswahl;
        }

        public void setAuswahlPersonenSachVers(AuswahlPersonenSachVers value) {
            auswahlPersonenSachVers = value;
        }

        public AuswahlPersonenSachVers getAuswahlPersonenSachVers() {
            return auswahlPersonenSachVers;
        }

        public void setVersicherungsArt(PersonenSachVersType value) {
            versicherungsArt = value;
        }

        public PersonenSachVersType getVersicherungsArt() {
            return versicherungsArt;
        }

        /// <summary>
        /// Stores the given reference as is. Passing null replaces the default, and later reads of
        /// Vertragsende then return null.
        /// </summary>
        public void setVertragsende(DateTimeJN value) {
            vertragsende = value;
        }

        public DateTimeJN getVertragsende() {
            return vertragsende;
        }

        public void setBeitragGemZahlungsweise(decimal value) {
            beitragGemZahlungsweise = value;
        }

        public decimal getBeitragGemZahlungsweise() {
            return beitragGemZahlungsweise;
        }

        public void setGesellschaft(string value) {
            gesellschaft = value;
        }

        public string getGesellschaft() {
            return gesellschaft;
        }

        public void setVersicherungsleistungen(string value) {
            versicherungsleistungen = value;
        }

        public string getVersicherungsleistungen() {
            return versicherungsleistungen;
        }

        public void setZahlungsweise(string value) {
            zahlungsweise = value;
        }

        public string getZahlungsweise() {
            return zahlungsweise;
        }

        public void setBemerkungen(string value) {
            bemerkungen = value;
        }

        public string getBemerkungen() {
            return bemerkungen;
        }

        /// <summary>
        /// Null is allowed here because the field is a nullable VIPA.
        /// </summary>
        public void setVipa(VIPA? value) {
            vipa = value;
        }

        public VIPA? getVipa() {
            return vipa;
        }

        /// <summary>
        /// The properties below access the same fields as the methods above, so a value set one way
        /// is read back the other way.
        /// </summary>
        public AuswahlPersonenSachVers AuswahlPersonenSachVers {
            get {
                return auswahlPersonenSachVers;
            }
            set {
                auswahlPersonenSachVers = value;
            }
        }
        public PersonenSachVersType VersicherungsArt {
            get {
                return versicherungsArt;
            }
            set {
                versicherungsArt = value;
            }
        }
        public DateTimeJN Vertragsende {
            get {
                return vertragsende;
            }
            set {
                vertragsende = value;
            }
        }
        public decimal BeitragGemZahlungsweise {
            get {
                return beitragGemZahlungsweise;
            }
            set {
                beitragGemZahlungsweise = value;
            }
        }
        public string Gesellschaft {
            get {
                return gesellschaft;
            }
            set {
                gesellschaft = value;
            }
        }
        public string Versicherungsleistungen {
            get {
                return versicherungsleistungen;
            }
            set {
                versicherungsleistungen = value;
            }
        }
        public string Zahlungsweise {
            get {
                return zahlungsweise;
            }
            set {
                zahlungsweise = value;
            }
        }
        public string Bemerkungen {
            get {
                return bemerkungen;
            }
            set {
                bemerkungen = value;
            }
        }
        public VIPA? Vipa {
            get {
                return vipa;
            }
            set {
                vipa = value;
            }
        }
    }
}
