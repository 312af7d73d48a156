/*
 * Holds one contract and the answers given for it in a dialog: five descriptive strings, a flag
 * for whether the contract is put into effect, eleven ja and seven nein reason flags with one free
 * text per group, ten provider-choice flags with a free text for the tenth, and a selection flag.
 * Every field except selected can be reached through both a set/is/get method pair and a property
 * over the same field, so both paths agree. Three summary methods each OR together one flag group,
 * and Clone hands copying to ObjectUtilsJN.shallowCopy.
 */
using System;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten
{
	/// <summary>
	/// Runtime serialization stores the private fields; the properties further down expose the same
	/// state to code that works with public properties.
	/// </summary>
	[System.Serializable]
    public class Vertrag : ICloneable
    {

        /// <summary> Eindeutige Vertragsnummer </summary>
        private String nummer;

        /// <summary> Bezeichnung des Vertragsgegenstands bzw. zu analysierende Versicherung</summary>
        private String bezeichnung;

        /// <summary> Freie Bemerkung zum Vertrag </summary>
        private String bemerkung;

        /// <summary> Tarif </summary>
        private String tarif;

        /// <summary> Anbieter des Produkts </summary>
        private String anbieter;

        /// <summary>
        /// Stores the value as given, including null or empty; nothing in this class checks that a
        /// number is unique, so whoever fills the contracts must keep that rule.
        /// </summary>
        public void setNummer(String value)
        {
            nummer = value;
        }
        public String getNummer()
        {
            return nummer;
        }

        public void setBezeichnung(String value)
        {
            bezeichnung = value;
        }
        public String getBezeichnung()
        {
            return bezeichnung;
        }

        public void setBemerkung(String value)
        {
            bemerkung = value;
        }
        public String getBemerkung()
        {
            return bemerkung;
        }

        public void setTarif(String value)
        {
            tarif = value;
        }
        public String getTarif()
        {
            return tarif;
        }

        /// <summary>
        /// Like the other string fields, anbieter starts as null, so callers that read it before
        /// any set must handle null.
        /// </summary>
        public void setAnbieter(String value)
        {
            anbieter = value;
        }
        public String getAnbieter()
        {
            return anbieter;
        }

        /// <summary> Umgesetzt. </summary>
        private bool umgesetzt = true;

        /// <summary> Definiert, ob der Vetrag umgesetzt wird oder nicht. </summary>
        public void setUmgesetzt(bool value)
        {
            // umgesetzt is the only flag that starts as true, so a new Vertrag counts as put into
            // effect until this is called with false.
            umgesetzt = value;
        }
        public bool isUmgesetzt()
        {
            return umgesetzt;
        }

        // Attribute für die Auswertungsliste im SZ Dialog
        // Antwortmöglichkeiten ja
        private bool ja_Frage1; //Antwortmöglichkeiten ja
        /// <summary>
        /// The ja flags are independent booleans. Setting one never clears another or changes
        /// umgesetzt, so any mix can be stored, including ja and nein flags together.
        /// </summary>
        public void setJaFrage1(bool value)
        {
            ja_Frage1 = value;
        }
        public bool isJaFrage1()
        {
            return ja_Frage1;
        }

        /// <summary> Definiert, ob Begründung im Feld zusammengefaßt die Bestandsverträge heraushebt </summary>
        // Text für Beibehaltung
        private bool ja_Frage2; 
        public void setJaFrage2(bool value)
        {
            ja_Frage2 = value;
        }
        public bool isJaFrage2()
        {
            return ja_Frage2;
        }

        /// <summary> Definiert, ob Begründung im Feld zusammengefaßt die Anpassungs- und Verbesserungsvorschlägen mit Laufzeitverlängerung hervorhebt </summary>
        // Text für Anpassungs- und Verbesserungsvorschlag Laufzeitverlängerung
        private bool ja_Frage3; 
        public void setJaFrage3(bool value)
        {
            ja_Frage3 = value;
        }
        public bool isJaFrage3()
        {
            return ja_Frage3;
        }

        // Text für Anpassungs-/Verbesserungsvorschlag Indexerhöhung
        private bool ja_Frage4; 
        public void setJaFrage4(bool value)
        {
            ja_Frage4 = value;
        }
        public bool isJaFrage4()
        {
            return ja_Frage4;
        }

        /// <summary> Definiert, ob Begründung im Feld zusammengefaßt die Anpassungs- und Verbesserungsvorschlägen mit BU-Zusatztarif hervorhebt </summary>
        // Text für Anpassungs-/Verbesserungsvorschlag mit BU-Zusatztarif
        private bool ja_Frage5; 
        public void setJaFrage5(bool value)
        {
            ja_Frage5 = value;
        }
        public bool isJaFrage5()
        {
            return ja_Frage5;
        }

        // Text für weitere Sonderregelungen
        private bool ja_Frage6; 
        public void setJaFrage6(bool value)
        {
            ja_Frage6 = value;
        }
        public bool isJaFrage6()
        {
            return ja_Frage6;
        }

        // Text für Pflegeanwartschaftsversicherung und/oder Pflegezusatzversicherung
        private bool ja_Frage7; 
        public void setJaFrage7(bool value)
        {
            ja_Frage7 = value;
        }
        public bool isJaFrage7()
        {
            return ja_Frage7;
        }


        // Text für einen Berufsunfähigkeitszusatztarif
        private bool ja_Frage8; 
        /// <summary>
        /// ja_Frage8 and neinFrage2 carry the same comment text but are separate fields, each
        /// counted only in its own group's summary method; ja_Frage9 and neinFrage3 likewise.
        /// </summary>
        public void setJaFrage8(bool value)
        {
            ja_Frage8 = value;
        }
        public bool isJaFrage8()
        {
            return ja_Frage8;
        }

        // Text für einen Risiko-/Restschuld-/Sterbegeld- und Elternschutzzusatztarif
        private bool ja_Frage9; 
        public void setJaFrage9(bool value)
        {
            ja_Frage9 = value;
        }
        public bool isJaFrage9()
        {
            return ja_Frage9;
        }

        // Text für eine ergänzende Rente
        private bool ja_Frage10; 
        public void setJaFrage10(bool value)
        {
            ja_Frage10 = value;
        }
        public bool isJaFrage10()
        {
            return ja_Frage10;
        }

        // Text weitere Gründe
        private bool ja_Frage11;
        /// <summary>
        /// ja_Frage11 is the last flag read by isUmsetzungJaVorhanden; the free text
        /// textWeitererGrundJaFrage is stored separately, and no method ties it to this flag.
        /// </summary>
        public void setJaFrage11(bool value)
        {
            ja_Frage11 = value;
        }
        public bool isJaFrage11()
        {
            return ja_Frage11;
        }

        /// <summary> Definiert, ob Begründung im Feld zusammengefaßt die Ergänzungsvorschläge mit Beitragsbefreiung hervorhebt </summary>
        // Text für die Ergänzung um eine Beitragsbefreiung
        private bool neinFrage1; //Antwortmöglichkeiten nein
        /// <summary>
        /// The nein group runs from here to neinFrage7; like the ja flags, these default to false
        /// and are set one by one.
        /// </summary>
        public void setNeinFrage1(bool value)
        {
            neinFrage1 = value;
        }
        public bool isNeinFrage1()
        {
            return neinFrage1;
        }

        /// <summary> Definiert, ob Begründung im Feld zusammengefaßt die Ergänzungsvorschläge mit Berufsunfähigkeitszusatztarif hervorhebt </summary>
        // Text für einen Berufsunfähigkeitszusatztarif
        private bool neinFrage2; 
        public void setNeinFrage2(bool value)
        {
            neinFrage2 = value;
        }
        public bool isNeinFrage2()
        {
            return neinFrage2;
        }

        // Text für einen Risiko-/Restschuld-/Sterbegeld- und Elternschutzzusatztarif
        private bool neinFrage3; 
        public void setNeinFrage3(bool value)
        {
            neinFrage3 = value;
        }
        public bool isNeinFrage3()
        {
            return neinFrage3;
        }

        // Text für einen Todesfallzusatztarif
        private bool neinFrage4; 
        public void setNeinFrage4(bool value)
        {
            neinFrage4 = value;
        }
        public bool isNeinFrage4()
        {
            return neinFrage4;
        }

        // Text für eine Über-/Unterversicherung
        private bool neinFrage5; 
        public void setNeinFrage5(bool value)
        {
            neinFrage5 = value;
        }
        public bool isNeinFrage5()
        {
            return neinFrage5;
        }

        // Text für einen Rentenzusatztarif
        private bool neinFrage6; 
        public void setNeinFrage6(bool value)
        {
            neinFrage6 = value;
        }
        public bool isNeinFrage6()
        {
            return neinFrage6;
        }

        /// <summary> Definiert, ob Textfeld weitere Begründung enthält zu den Altvertragsmaßnehmen</summary>
        // Text für weitere Gründe
        private bool neinFrage7; 
        /// <summary>
        /// neinFrage7 and textWeitererGrundNeinFrage are set separately; setting the flag to false
        /// leaves the text in place.
        /// </summary>
        public void setNeinFrage7(bool value)
        {
            neinFrage7 = value;
        }
        public bool isNeinFrage7()
        {
            return neinFrage7;
        }

        /// <summary> Enthält weiteren Grund zur Bestandsmaßnahme</summary>
        // Text für weitere Gründe für Beibehaltung
        private String textWeitererGrundJaFrage;
        /// <summary>
        /// Holds null until set; an empty or whitespace text is stored as is and affects no summary
        /// method.
        /// </summary>
        public void setTextWeitererGrundJaFrage(String value)
        {
            textWeitererGrundJaFrage = value;
        }
        public String getTextWeitererGrundJaFrage()
        {
            return textWeitererGrundJaFrage;
        }

        /// <summary>Enthält weiteren Grund zur Umstellungsmaßnahme</summary>
        // Text für weitere Gründe für Umstellung
        private String textWeitererGrundNeinFrage;
        public void setTextWeitererGrundNeinFrage(String value)
        {
            textWeitererGrundNeinFrage = value;
        }
        public String getTextWeitererGrundNeinFrage()
        {
            return textWeitererGrundNeinFrage;
        }

        // Attribute für die Anbieterauswahlliste im SZ Dialog
        // Textfeld Anbieterwechsel
        private bool anbieterauswahl1;
        /// <summary>
        /// Provider-choice flags 1 to 10 are independent, so several may be true at once; only
        /// isAnbieterVorhanden reads them together.
        /// </summary>
        public void setAnbieterauswahl1(bool value)
        {
            anbieterauswahl1 = value;
        }
        public bool isAnbieterauswahl1()
        {
            return anbieterauswahl1;
        }

        /// <summary> "Tarifliche Ergänzung" </summary>
        private bool anbieterauswahl2;
        public void setAnbieterauswahl2(bool value)
        {
            anbieterauswahl2 = value;
        }
        public bool isAnbieterauswahl2()
        {
            return anbieterauswahl2;
        }

        /// <summary> "Tarifliche Umstellung" </summary>
        private bool anbieterauswahl3;   
        public void setAnbieterauswahl3(bool value)
        {
            anbieterauswahl3 = value;
        }
        public bool isAnbieterauswahl3()
        {
            return anbieterauswahl3;
        }

        /// <summary>
        /// anbieterauswahl4 has no description here; it behaves like the other provider flags and
        /// counts in isAnbieterVorhanden.
        /// </summary>
        private bool anbieterauswahl4;
        public void setAnbieterauswahl4(bool value)
        {
            anbieterauswahl4 = value;
        }
        public bool isAnbieterauswahl4()
        {
            return anbieterauswahl4;
        }

        /// <summary>
        /// Same as the other provider flags: independent, false by default, counted in
        /// isAnbieterVorhanden.
        /// </summary>
        private bool anbieterauswahl5;
        public void setAnbieterauswahl5(bool value)
        {
            anbieterauswahl5 = value;
        }
        public bool isAnbieterauswahl5()
        {
            return anbieterauswahl5;
        }

        /// <summary> "Schadenfreiheitsrabatt" </summary>
        private bool anbieterauswahl6;
        public void setAnbieterauswahl6(bool value)
        {
            anbieterauswahl6 = value;
        }
        public bool isAnbieterauswahl6()
        {
            return anbieterauswahl6;
        }

        /// <summary> "Dynamische Anpassung" </summary>
        private bool anbieterauswahl7;
        public void setAnbieterauswahl7(bool value)
        {
            anbieterauswahl7 = value;
        }
        public bool isAnbieterauswahl7()
        {
            return anbieterauswahl7;
        }

        /// <summary>
        /// Same as the other provider flags: independent, false by default, counted in
        /// isAnbieterVorhanden.
        /// </summary>
        private bool anbieterauswahl8;
        public void setAnbieterauswahl8(bool value)
        {
            anbieterauswahl8 = value;
        }
        public bool isAnbieterauswahl8()
        {
            return anbieterauswahl8;
        }

        /// <summary>
        /// Same as the other provider flags: independent, false by default, counted in
        /// isAnbieterVorhanden.
        /// </summary>
        private bool anbieterauswahl9;
        public void setAnbieterauswahl9(bool value)
        {
            anbieterauswahl9 = value;
        }
        public bool isAnbieterauswahl9()
        {
            return anbieterauswahl9;
        }

        /// <summary> "Weiterer umfassender Service" </summary>
        private bool anbieterauswahl10;
        public void setAnbieterauswahl10(bool value)
        {
            anbieterauswahl10 = value;
        }
        public bool isAnbieterauswahl10()
        {
            return anbieterauswahl10;
        }

        /// <summary> Enthält weiteren umfassender Service </summary>
        // Textfeld Anbieterwechsel Weiteren umfassenden Service
        private String textAnbieterauswahl10;
        /// <summary>
        /// The text is kept even while anbieterauswahl10 is false; neither setter changes the other
        /// field.
        /// </summary>
        public void setTextAnbieterauswahl10(String value)
        {
            textAnbieterauswahl10 = value;
        }
        public String getTextAnbieterauswahl10()
        {
            return textAnbieterauswahl10;
        }

        /// <summary> Definiert, ob für den Fall Umsetzung Mehrfachauswahl vorhanden ist </summary>
        public bool isUmsetzungJaVorhanden()
        {
            // Plain OR over all eleven ja flags, so one true flag is enough. With only ja_Frage7
            // set the result is true, and on a fresh object it is false. Neither umgesetzt nor
            // textWeitererGrundJaFrage plays any part. A ja flag added to the class must also be
            // added here, or this check ignores it.
            return ja_Frage1 || ja_Frage2 || ja_Frage3 || ja_Frage4 || ja_Frage5 || ja_Frage6 || ja_Frage7 ||
                    ja_Frage8 || ja_Frage9 || ja_Frage10 || ja_Frage11;
        }
        /// <summary> Definiert, ob für den Fall Nicht-Umsetzung Mehrfachauswahl vorhanden ist </summary>
        public bool isUmsetzungNeinVorhanden()
        {
            // Same OR pattern over the seven nein flags; for example, only neinFrage5 true gives
            // true. It does not read umgesetzt, so it can be true while umgesetzt is true and
            // while the ja check is also true.
            return neinFrage1 || neinFrage2 || neinFrage3 || neinFrage4 || neinFrage5 || neinFrage6 || neinFrage7;
        }
        /// <summary> Definiert, ob eine Anbieterauswahl vorhanden ist </summary>
        public bool isAnbieterVorhanden()
        {
            // True when at least one of the ten provider flags is set. textAnbieterauswahl10 alone
            // does not count: a filled text with anbieterauswahl10 false still yields false.
            return anbieterauswahl1 || anbieterauswahl2 || anbieterauswahl3 || anbieterauswahl4 || anbieterauswahl5
                    || anbieterauswahl6 || anbieterauswahl7 || anbieterauswahl8 || anbieterauswahl9
                    || anbieterauswahl10;
        }

        /// <summary>
        /// selected is outside all three summary checks and, unlike every other field, has no
        /// property; it is reached only through isSelected and setSelected.
        /// </summary>
        private bool selected;
        public bool isSelected()
        {
            return selected;
        }
        public void setSelected(bool selected1)
        {
            selected = selected1;
        }

        /// <summary>
        /// Copying is left entirely to ObjectUtilsJN.shallowCopy, with no field handling of the
        /// class's own. The result is typed Object, so callers cast it back to Vertrag.
        /// </summary>
        public Object Clone()
        {
            return ObjectUtilsJN.shallowCopy(this);
        }

        // get/set-Methoden
        public String Nummer
        {
            // Each property below wraps the same field as its method pair. A value written through
            // setNummer is read by Nummer and the other way round, and a change to a field's type
            // must be made in both places.
            get { return nummer; }
            set { nummer = value; }
        }

        public String Bezeichnung
        {
            get { return bezeichnung; }
            set { bezeichnung = value; }
        }

        public String Bemerkung
        {
            get { return bemerkung; }
            set { bemerkung = value; }
        }

        public String Tarif
        {
            get { return tarif; }
            set { tarif = value; }
        }

        public String Anbieter
        {
            get { return anbieter; }
            set { anbieter = value; }
        }

        public bool Umgesetzt
        {
            // Reads the same field that starts as true, so Umgesetzt also reports true on a new
            // object.
            get { return umgesetzt; }
            set { umgesetzt = value; }
        }

        /// <summary>
        /// The JaFrage properties drop the underscore of the ja_Frage field names but map one to
        /// one onto them, JaFrage1 to ja_Frage1 and so on up to 11.
        /// </summary>
        public bool JaFrage1
        {
            get { return ja_Frage1; }
            set { ja_Frage1 = value; }
        }

        public bool JaFrage2
        {
            get { return ja_Frage2; }
            set { ja_Frage2 = value; }
        }

        public bool JaFrage3
        {
            get { return ja_Frage3; }
            set { ja_Frage3 = value; }
        }

        public bool JaFrage4
        {
            get { return ja_Frage4; }
            set { ja_Frage4 = value; }
        }

        public bool JaFrage5
        {
            get { return ja_Frage5; }
            set { ja_Frage5 = value; }
        }

        public bool JaFrage6
        {
            get { return ja_Frage6; }
            set { ja_Frage6 = value; }
        }

        public bool JaFrage7
        {
            get { return ja_Frage7; }
            set { ja_Frage7 = value; }
        }
        public bool JaFrage8
        {
            get { return ja_Frage8; }
            set { ja_Frage8 = value; }
        }

        public bool JaFrage9
        {
            get { return ja_Frage9; }
            set { ja_Frage9 = value; }
        }

        public bool JaFrage10
        {
            get { return ja_Frage10; }
            set { ja_Frage10 = value; }
        }

        public bool JaFrage11
        {
            get { return ja_Frage11; }
            set { ja_Frage11 = value; }
        }

        /// <summary>
        /// NeinFrage1 to NeinFrage7 map directly onto neinFrage1 to neinFrage7; setting one through
        /// a property affects isUmsetzungNeinVorhanden exactly as the matching set method does.
        /// </summary>
        public bool NeinFrage1
        {
            get { return neinFrage1; }
            set { neinFrage1 = value; }
        }

        public bool NeinFrage2
        {
            get { return neinFrage2; }
            set { neinFrage2 = value; }
        }

        public bool NeinFrage3
        {
            get { return neinFrage3; }
            set { neinFrage3 = value; }
        }

        public bool NeinFrage4
        {
            get { return neinFrage4; }
            set { neinFrage4 = value; }
        }

        public bool NeinFrage5
        {
            get { return neinFrage5; }
            set { neinFrage5 = value; }
        }

        public bool NeinFrage6
        {
            get { return neinFrage6; }
            set { neinFrage6 = value; }
        }

        public bool NeinFrage7
        {
            get { return neinFrage7; }
            set { neinFrage7 = value; }
        }

        /// <summary>
        /// Both reason-text properties return null until a value is set through either the property
        /// or the method.
        /// </summary>
        public String TextWeitererGrundJaFrage
        {
            get { return textWeitererGrundJaFrage; }
            set { textWeitererGrundJaFrage = value; }
        }

        public String TextWeitererGrundNeinFrage
        {
            get { return textWeitererGrundNeinFrage; }
            set { textWeitererGrundNeinFrage = value; }
        }

        /// <summary>
        /// The Anbieterauswahl properties map one to one onto the ten provider flags, and each
        /// feeds isAnbieterVorhanden in the same way as its set method.
        /// </summary>
        public bool Anbieterauswahl1
        {
            get { return anbieterauswahl1; }
            set { anbieterauswahl1 = value; }
        }

        public bool Anbieterauswahl2
        {
            get { return anbieterauswahl2; }
            set { anbieterauswahl2 = value; }
        }

        public bool Anbieterauswahl3
        {
            get { return anbieterauswahl3; }
            set { anbieterauswahl3 = value; }
        }

        public bool Anbieterauswahl4
        {
            get { return anbieterauswahl4; }
            set { anbieterauswahl4 = value; }
        }

        public bool Anbieterauswahl5
        {
            get { return anbieterauswahl5; }
            set { anbieterauswahl5 = value; }
        }

        public bool Anbieterauswahl6
        {
            get { return anbieterauswahl6; }
            set { anbieterauswahl6 = value; }
        }

        public bool Anbieterauswahl7
        {
            get { return anbieterauswahl7; }
            set { anbieterauswahl7 = value; }
        }

        public bool Anbieterauswahl8
        {
            get { return anbieterauswahl8; }
            set { anbieterauswahl8 = value; }
        }

        public bool Anbieterauswahl9
        {
            get { return anbieterauswahl9; }
            set { anbieterauswahl9 = value; }
        }

        public bool Anbieterauswahl10
        {
            get { return anbieterauswahl10; }
            set { anbieterauswahl10 = value; }
        }

        /// <summary>
        /// Setting this text through the property leaves Anbieterauswahl10 unchanged, and the other
        /// way round.
        /// </summary>
        public String TextAnbieterauswahl10
        {
            get { return textAnbieterauswahl10; }
            set { textAnbieterauswahl10 = value; }
        }

    }
}
