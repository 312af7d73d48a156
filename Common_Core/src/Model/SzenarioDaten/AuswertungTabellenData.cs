/*
 * Holds the two evaluation tables of a scenario: analyses of the provision situation in old age,
 * and recommended provision products. Each table is a list of AuswertungDataObjekt whose entries
 * are keyed by the string constants declared below. The constructor creates both lists and fills
 * them with a fixed default set, so a new instance never starts empty. Callers either read a whole
 * list through its getter, which sorts that list in place before returning the live reference, or
 * fetch one entry by key through a lookup method. A lookup returns null when no entry matches.
 */
using System;

using Common_Core.Basisklassen;

using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable()]
    public class AuswertungTabellenData : AbstractBaseObject
    {
        #region MemberVariables
        /// <summary>
        /// Keys of the entries. A lookup must pass exactly one of these values, because matching
        /// compares the key with each entry's name using Equals.
        /// </summary>
        public const string SCHICHT_EINS = "SCHICHT_EINS";
        public const string SCHICHT_ZWEI = "SCHICHT_ZWEI";
        public const string SCHICHT_DREI = "SCHICHT_DREI";
        public const string VERSORGUNGSSITUATION = "VERSORGUNGSSITUATION";

        public const string NETTOVERSORGUNG_ALTER = "NETTOVERSORGUNG_ALTER";
        public const string VERSORGUNGSLUECKE_ALTER = "VERSORGUNGSLUECKE_ALTER";
        public const string KRANKENPFLEGEVERSICHERUNG = "KRANKENPFLEGEVERSICHERUNG";
        public const string ZU_VERSTEUERNDES_EINKOMMEN = "ZU_VERSTEUERNDES_EINKOMMEN";
        public const string STEUERLAST_ALTER = "STEUERLAST_ALTER";

        public const string BASISRENTE_ANSPARPHASE = "BASISRENTE_ANSPARPHASE";
        public const string BASISRENTE_LEISTUNGSPHASE = "BASISRENTE_LEISTUNGSPHASE";

        /// <summary>
        /// The value differs from the constant name by a trailing " I". For example,
        /// getAnalyseEmpfohleneVorsorgeProdukte("BAV_ANSPARPHASE") returns null, while passing the
        /// constant BAV_ANSPARPHASE finds default entry 3.
        /// </summary>
        public const string BAV_ANSPARPHASE = "BAV_ANSPARPHASE I";
        public const string BAV_LEISTUNGSPHASE = "BAV_LEISTUNGSPHASE I";

        /// <summary>
        /// This second bAV pair is told apart from the first only by the " II" suffix in the value,
        /// not by anything in the constant name itself.
        /// </summary>
        public const string BAV_ANSPARPHASE_UKDZ = "BAV_ANSPARPHASE II";
        public const string BAV_LEISTUNGSPHASE_UKDZ = "BAV_LEISTUNGSPHASE II";

        public const string RIESTER_ANSPARPHASE = "RIESTER_ANSPARPHASE";
        public const string RIESTER_LEISTUNGSPHASE = "RIESTER_LEISTUNGSPHASE";

        public const string PRIVATE_RENTE_ANSPARPHASE = "PRIVATE_RENTE_ANSPARPHASE";
        public const string PRIVATE_RENTE_LEISTUNGSPHASE = "PRIVATE_RENTE_LEISTUNGSPHASE";

        public const string KAPITAL_ANSPARPHASE = "KAPITAL_ANSPARPHASE";
        public const string KAPITAL_LEISTUNGSPHASE = "KAPITAL_LEISTUNGSPHASE";

        public const string STEUERERSPARNIS = "STEUERERSPARNIS";
        public const string VERSORGUNGSLUECKE_NACHUMSETZUNG = "VERSORGUNGSLUECKE_NACHUMSETZUNG";

        /// <summary>
        /// Old-age situation table. It gets nine default entries in the constructor and can be
        /// replaced wholesale through its setter.
        /// </summary>
        private IListJN<AuswertungDataObjekt> analysenVersorgungsituationAlter;
        /// <summary>
        /// Recommended-products table. It gets thirteen default entries in the constructor.
        /// </summary>
        private IListJN<AuswertungDataObjekt> analysenEmpfohleneVorsorgeprodukte;
        #endregion MemberVariables

        #region constructor
        /// <summary>
        /// Both lists must exist before fillDefaults runs, because it clears them and adds to them.
        /// </summary>
        public AuswertungTabellenData()
            : base()
        {
            this.analysenVersorgungsituationAlter = new ListJN<AuswertungDataObjekt>();
            this.analysenEmpfohleneVorsorgeprodukte = new ListJN<AuswertungDataObjekt>();
            this.fillDefaults();
        }
        #endregion constructor

        #region getter und setter

        /// <summary>
        /// Stores the given list reference as is, so this instance loses its defaults. If the value
        /// is null, the next call to the getter fails when it calls sort.
        /// </summary>
        public void setAnalysenVersorgungsituationAlter(IListJN<AuswertungDataObjekt> value)
        {
            this.analysenVersorgungsituationAlter = value;
        }

        /// <summary>
        /// Sorts the stored list in place on every call and returns that same list. Any change the
        /// caller makes to it lands in this object, and later lookups scan the sorted order.
        /// </summary>
        public IListJN<AuswertungDataObjekt> getAnalysenVersorgungsituationAlter()
        {
            this.analysenVersorgungsituationAlter.sort();
            return this.analysenVersorgungsituationAlter;
        }

        public void setAnalysenEmpfohleneVorsorgeprodukte(IListJN<AuswertungDataObjekt> value)
        {
            this.analysenEmpfohleneVorsorgeprodukte = value;
        }

        public IListJN<AuswertungDataObjekt> getAnalysenEmpfohleneVorsorgeprodukte()
        {
            this.analysenEmpfohleneVorsorgeprodukte.sort();
            return this.analysenEmpfohleneVorsorgeprodukte;
        }
        #endregion getter und setter

        #region other getter
        /// <summary>
        /// Scans the list in its current order without sorting it first. Returns the first entry
        /// whose name equals the key, or null if none does, so callers must handle null.
        /// </summary>
        public AuswertungDataObjekt getAnalyseVersorgungssituationAlter(String analyse)
        {
            foreach (AuswertungDataObjekt adb in this.analysenVersorgungsituationAlter)
            {
                if (adb.getName().Equals(analyse))
                {
                    return adb;
                }
            }
            return null;
        }

        /// <summary>
        /// Same search over the product table. For example, passing STEUERERSPARNIS returns the
        /// default entry numbered 11.
        /// </summary>
        public AuswertungDataObjekt getAnalyseEmpfohleneVorsorgeProdukte(String analyse)
        {
            foreach (AuswertungDataObjekt adb in this.analysenEmpfohleneVorsorgeprodukte)
            {
                if (adb.getName().Equals(analyse))
                {
                    return adb;
                }
            }
            return null;
        }
        #endregion other getter

        #region protected concreteImplementation

        /// <summary>
        /// Nothing derived is stored here, so the inherited cleanup hook is overridden with an
        /// empty body.
        /// </summary>
        protected override void cleanUp()
        {
        }
        #endregion protected concreteImplementation

        #region private stuff
        /// <summary>
        /// Each list is cleared before its entries are added, so calling this again resets the
        /// tables instead of appending duplicates. The first constructor argument numbers the
        /// entries 1 to 9 and 1 to 13 in the order they are added. The argument after the key is
        /// the descriptive text.
        /// </summary>
        private void fillDefaults()
        {
            this.analysenVersorgungsituationAlter.clear();
            AuswertungDataObjekt auswertung = new AuswertungDataObjekt(1, SCHICHT_EINS, "1. Schicht (Basisversorgung)", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(2, SCHICHT_ZWEI, "2. Schicht (Zusatzversorgung)", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(3, SCHICHT_DREI, "3. Schicht (Private Versorgung)", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(4, NETTOVERSORGUNG_ALTER, "Nettoversorgung im Alter", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(5, VERSORGUNGSLUECKE_ALTER, "Versorgungslücke im Alter", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(6, KRANKENPFLEGEVERSICHERUNG, "Kranken-/ Pflegeversicherung", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(7, ZU_VERSTEUERNDES_EINKOMMEN, "Ermittlung des zu versteuernden Einkommen", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(8, STEUERLAST_ALTER, "Steuerlast im Alter (ESt, KiSt, SolZ)", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);

            auswertung = new AuswertungDataObjekt(9, VERSORGUNGSLUECKE_NACHUMSETZUNG, "Versorgungslücke nach Umsetzung", false, true, true);
            this.analysenVersorgungsituationAlter.add(auswertung);


            this.analysenEmpfohleneVorsorgeprodukte.clear();
            auswertung = new AuswertungDataObjekt(1, BASISRENTE_ANSPARPHASE, "Basisrente - Ansparphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(2, BASISRENTE_LEISTUNGSPHASE, "Basisrente - Leistungsphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(3, BAV_ANSPARPHASE, "bAV - Ansparphase I", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(4, BAV_LEISTUNGSPHASE, "bAV - Leistungsphase I", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(5, BAV_ANSPARPHASE_UKDZ, "bAV - Ansparphase II", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(6, BAV_LEISTUNGSPHASE_UKDZ, "bAV - Leistungsphase II", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(7, RIESTER_ANSPARPHASE, "Riester-Rente - Ansparphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(8, RIESTER_LEISTUNGSPHASE, "Riester-Rente - Leistungsphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(9, PRIVATE_RENTE_ANSPARPHASE, "private Rente - Ansparphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(10, PRIVATE_RENTE_LEISTUNGSPHASE, "private Rente - Leistungsphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            // STEUERERSPARNIS gets number 11, placing it between the private Rente entries and the
            // Kapital entries rather than in the order its constant is declared.
            auswertung = new AuswertungDataObjekt(11, STEUERERSPARNIS, "Steuer-Ersparnis-Effekt durch AltEinkG", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(12, KAPITAL_ANSPARPHASE, "Kapitalprodukte Ansparphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);

            auswertung = new AuswertungDataObjekt(13, KAPITAL_LEISTUNGSPHASE, "Kapitalprodukte Leistungsphase", false, true, true);
            this.analysenEmpfohleneVorsorgeprodukte.add(auswertung);
        }
        #endregion private stuff

    }
}
