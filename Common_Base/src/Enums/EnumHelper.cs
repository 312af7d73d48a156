/*
 * Builds fixed option lists and label texts for the enums used in forms: a contribution label
 * chosen by Pflichtversorgung, the income types, wage tax classes that depend on marital status,
 * insurance types for a selection, several VersorgungswegType groupings, and a mapping between
 * ProduktVariante and a zero-based index. The three getLabelTextPflichtversorgung overloads chain
 * into each other: the one-argument form calls the bool form, and the bool form calls the string
 * form, which builds the final text. The key/value list methods pair each enum value with the
 * display text fetched from EnumTextPairProvider. Every method that returns an array or list
 * builds a new one on each call, so a caller can change the result without affecting other
 * callers. getProduktVarianteByIdx and indexOfProduktVariante are inverse to each other for the
 * six listed variants.
 */
using System;
using System.Xml.Serialization;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace Common_Base.Enums
{
	/// <summary>
	/// In dieser Klasserungen Hilfsmethoden  zu verschiedenen Enums implementiert.
    /// Diese Methoden stellen enumTextPairs auf und geben beispielsweise
    /// Kolektionen der jeweiligen enumTextPairs zurück.
	/// </summary>
    public class EnumHelper
    {
        /// <summary>
        /// Gibt den Labeltext fuer den Jahresbeitrag in Abhaengigkeit der Pflichtversorgung zurueck.
        /// </summary>
        /// <param name="pflichtversorgung">
        /// Welche Pflichtversorgung wurde ausgewählt? Es sind folgende vom Anwender auswaehlbaren Optionen moeglich:
        /// DRV, Versorgungswerk und Alterskasse. ACHTUNG: Legt der Schnittstellenkunde keine Pflichtversorgung
        /// an wird hier null uebergeben.
        /// </param>
        /// <returns>
        /// Die im Prinzip aus Literalen zusammengesetzten Labeltexte.
        /// </returns>
        public static string getLabelTextPflichtversorgung(Pflichtversorgung? pflichtversorgung)
        {
            // Passes false, so the prefix is always "Jahresbeitrag"; for example, null yields
            // "Jahresbeitrag Rentenversicherung" and Versorgungswerk yields "Jahresbeitrag
            // Versorgungswerk".
            return getLabelTextPflichtversorgung(pflichtversorgung, false);
        }

        /// <summary>
        /// Gibt Jahresbetrag oder Monatsbetrag in Abhaengigkeit der Pflichtversorgung und einem zusaetzlichen
        /// Parameter zurueck.
        /// </summary>
        /// <param name="pflichtversorgung">
        /// Welche Pflichtversorgung wurde ausgewählt? Es sind folgende vom Anwender auswaehlbaren Optionen moeglich:
        /// DRV, Versorgungswerk und Alterskasse. ACHTUNG: Legt der Schnittstellenkunde keine Pflichtversorgung
        /// an wird hier null uebergeben.
        /// </param>
        /// <param name="isMonatsBeitrag"> 
        /// Monatsbeitrag bzw. Jahresbeitrag Anzeige? Wird hier true übergeben erscheint
        /// der Text für die Monatsanzeige (Monatsbeitrag ...), false -> analog Jahr.
        /// </param>
        /// <returns>
        /// Die im Prinzip aus Literalen zusammengesetzten Labeltexte.
        /// </returns>
        public static string getLabelTextPflichtversorgung(Pflichtversorgung? pflichtversorgung, bool isMonatsBeitrag)
        {
            // Yearly prefix is the default; only isMonatsBeitrag == true replaces it, so the text
            // contains exactly one of the two words.
            string labelText = "Jahresbeitrag";

            if (isMonatsBeitrag)
            {
                labelText = "Monatsbeitrag";
            }

            // The chosen prefix goes to the string overload, which appends a space and the name of
            // the provision, so the prefix itself must not end in a space.
            return getLabelTextPflichtversorgung(pflichtversorgung, labelText);
        }

        /// <summary>
        /// Gibt Jahresbetrag oder Monatsbetrag in Abhaengigkeit der Pflichtversorgung und einem zusaetzlichen
        /// Parameter zurueck. Legt Labeltext statt Monats-/Jahresbeitrag als Zeichenkette fest.
        /// </summary>
        /// <param name="pflichtversorgung">
        /// Welche Pflichtversorgung wurde ausgewählt? Es sind folgende vom Anwender auswaehlbaren Optionen moeglich:
        /// DRV, Versorgungswerk und Alterskasse. ACHTUNG: Legt der Schnittstellenkunde keine Pflichtversorgung
        /// an wird hier null uebergeben.
        /// </param>
        /// <param name="labelMonatJahrBeitrag">
        /// Text, der der Bezeichnung der Pflichtversorgung vorangestellt wird
        /// (z.B. Monatsbeitrag oder Jahresbeitrag).
        /// </param>
        /// <returns>
        /// Die im Prinzip aus Literalen zusammengesetzten Labeltexte.
        /// </returns>
        public static string getLabelTextPflichtversorgung(Pflichtversorgung? pflichtversorgung, string labelMonatJahrBeitrag)
        {
            // The prefix is used without a check; if it is null, C# string concatenation treats it
            // as empty, and the result starts with a space, e.g. " Alterskasse".
            string labelText = labelMonatJahrBeitrag;

            // The nullable enum is compared with lifted ==, which is false when the value is null,
            // so null never matches here or in the next test and always ends in the else branch.
            if (pflichtversorgung == Pflichtversorgung.Versorgungswerk)
            {
                return labelText + " Versorgungswerk";
            }
            else if (pflichtversorgung == Pflichtversorgung.Alterskasse)
            {
                return labelText + " Alterskasse";
            }
            else
            {
                // Catch-all branch: DRV, null and any value other than Versorgungswerk or
                // Alterskasse all give "Rentenversicherung", e.g. "Monatsbeitrag" plus DRV gives
                // "Monatsbeitrag Rentenversicherung".
                return labelText + " Rentenversicherung";
            }
        }

        /// <summary>
        /// Gibt die vom Anwender auswählbaren Einkommensarten zurueck.
        /// </summary>
        /// <returns>
        /// Ein Enum-Array auf dessen nicht null Testung geachtet werden muss.
        /// Soll im Prinzip die Einkommensarten eines gesetzlich Versicherten,
        /// Beamten und Freiberuflers zurückgeben.
        /// </returns>
        public static Einkommensart[] getValuesGeschlosseneBeteiligungen()
        {
            // The array has exactly three slots, and the order of assignment is the order the
            // caller receives: GesetzlichVersichert, Freiberufler, Beamter.
            Einkommensart[] einkommensarten = new Einkommensart[3];
            einkommensarten[0] = Einkommensart.GesetzlichVersichert;
            einkommensarten[1] = Einkommensart.Freiberufler;
            einkommensarten[2] = Einkommensart.Beamter;

            return einkommensarten;
        }

        public static IListJN<KeyValuePairJN<Enum, string>> getValideLSTKlasse(bool verheiratet, bool isLSTPflichtigVI, bool isLSTPflichtigPA)
        {
            // Every branch below assigns a new list, so this null is always overwritten and the
            // method never returns null.
            IListJN<KeyValuePairJN<Enum, string>> result = null;

            if (verheiratet)
            {
                // Only the combination of isLSTPflichtigVI and isLSTPflichtigPA both true opens
                // all three married classes; a single true flag leads to the same result as none.
                if (isLSTPflichtigVI && isLSTPflichtigPA)
                {
                    result = new ListJN<KeyValuePairJN<Enum, string>>(3);
                    // Each entry stores the enum value boxed as Enum together with the text of its
                    // EnumTextPair. getText is called directly on the provider's result, so the
                    // provider must have a pair for every tax class used here.
                    result.add(new KeyValuePairJN<Enum, string>(Lohnsteuerklasse.III, EnumTextPairProvider.getEnumTextPair(Lohnsteuerklasse.III).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(Lohnsteuerklasse.IV, EnumTextPairProvider.getEnumTextPair(Lohnsteuerklasse.IV).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(Lohnsteuerklasse.V, EnumTextPairProvider.getEnumTextPair(Lohnsteuerklasse.V).getText()));
                }
                else
                {
                    // Married, but not both flags set: the list holds only class III.
                    result = new ListJN<KeyValuePairJN<Enum, string>>(1);
                    result.add(new KeyValuePairJN<Enum, string>(Lohnsteuerklasse.III, EnumTextPairProvider.getEnumTextPair(Lohnsteuerklasse.III).getText()));
                }
            }
            else
            {
                result = new ListJN<KeyValuePairJN<Enum, string>>(2);
                result.add(new KeyValuePairJN<Enum, string>(Lohnsteuerklasse.I, EnumTextPairProvider.getEnumTextPair(Lohnsteuerklasse.I).getText()));
                result.add(new KeyValuePairJN<Enum, string>(Lohnsteuerklasse.II, EnumTextPairProvider.getEnumTextPair(Lohnsteuerklasse.II).getText()));
            }

            return result;
        }

        /// <summary>
        /// Gibt abhaengig von auswahl die Werte der Kategorien PersonenSachVersAggregat und
        /// PerserSachVersSonstige zurueck.
        /// </summary>
        /// <param name="auswahl"></param>
        /// <returns>
        /// Labelwert und Wert der Enumeration (meistens wird nur der Labelwert verwendet).
        /// </returns>
        public static IListJN<KeyValuePairJN<Enum, string>> getPersonenSachVersTypeValues(AuswahlPersonenSachVers auswahl)
        {
            // Like the tax class method, every switch branch including default assigns a new list,
            // so the result is never null.
            IListJN<KeyValuePairJN<Enum, string>> result = null;

            // Only the two named selections produce entries; the enum values added in each branch
            // belong to PersonenSachVersType, not to the selection type.
            switch (auswahl)
            {
                case AuswahlPersonenSachVers.PersonenSachVersAggregat:
                    // Aggregate selection: eight entries, matching the capacity, added in the
                    // order below; the callers receive the same order.
                    result = new ListJN<KeyValuePairJN<Enum, string>>(8);
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PerserSachVersAggregatElementarschaden, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PerserSachVersAggregatElementarschaden).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PerserSachVersAggregatFeuer, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PerserSachVersAggregatFeuer).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PerserSachVersAggregatLeitungswasser, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PerserSachVersAggregatLeitungswasser).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PerserSachVersAggregatSturm, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PerserSachVersAggregatSturm).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersAggregatEinbruchdiebstahl, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersAggregatEinbruchdiebstahl).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersAggregatGlasbruch, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersAggregatGlasbruch).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersAggregatSonstige, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersAggregatSonstige).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersAggregatVerbund, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersAggregatVerbund).getText()));
                    break;

                case AuswahlPersonenSachVers.PerserSachVersSonstigeVers:
                    // Other-insurances selection: six entries, matching the capacity; Unfall and
                    // Unfallverbund are both included as separate entries.
                    result = new ListJN<KeyValuePairJN<Enum, string>>(6);
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PerserSachVersTypeBerufshaftpflicht, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PerserSachVersTypeBerufshaftpflicht).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersTypeParty, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersTypeParty).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersTypePrivathaftpflicht, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersTypePrivathaftpflicht).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersTypeSonstige, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersTypeSonstige).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersUnfall, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersUnfall).getText()));
                    result.add(new KeyValuePairJN<Enum, string>(PersonenSachVersType.PersonenSachVersTypeUnfallverbund, EnumTextPairProvider.getEnumTextPair(PersonenSachVersType.PersonenSachVersTypeUnfallverbund).getText()));
                    break;

                default:
                    // Any other selection value gets a list to which nothing is added, so callers
                    // receive no entries instead of null and can loop over the result without a
                    // check.
                    result = new ListJN<KeyValuePairJN<Enum, string>>(1);
                    break;
            }

            return result;
        }

        /// <summary>
        /// Layer 1 has five ways of provision, in this order; getValuesSchicht also falls back to
        /// this list for unknown layer numbers.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesSchicht1()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.RiesterrenteFamilie);
            result.add(VersorgungswegType.RiesterrenteSingle);
            result.add(VersorgungswegType.DRV);
            result.add(VersorgungswegType.BayoebV);
            result.add(VersorgungswegType.Versorgungsausgleich);
            return result;
        }

        /// <summary>
        /// Layer 2 contains the seven values of getValuesBAVGR in the same order, plus
        /// BerufsunfaehigkeitsVersicherung at the end, eight in total.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesSchicht2()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.BerufsstandsVersorgung);
            result.add(VersorgungswegType.GmbHGFBayoebV);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            result.add(VersorgungswegType.BerufsunfaehigkeitsVersicherung);
            return result;
        }

        /// <summary>
        /// Layer 3 has 17 values; its last 14, from SachVersVerbund to Unknown, match the first 14
        /// of getValuesKapitalprodukte in the same order.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesSchicht3()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.PersonenAbsicherung);
            result.add(VersorgungswegType.PersonenUnfall);
            result.add(VersorgungswegType.PersonenSachVersGrundeigentum);
            result.add(VersorgungswegType.SachVersVerbund);
            result.add(VersorgungswegType.SachVersGlasBruch);
            result.add(VersorgungswegType.SachVersStandardprodukte);
            result.add(VersorgungswegType.SachVersTechnischeVersicherungen);
            result.add(VersorgungswegType.SachVersAggregatSonstigeFeuer);
            result.add(VersorgungswegType.SachVersAggregatSonstigeElementar);
            result.add(VersorgungswegType.SachVersAggregatSonstigeEinbruch);
            result.add(VersorgungswegType.SachVersAggregatSonstigeLeitungswasser);
            result.add(VersorgungswegType.SachVersAggregatSonstigeSturm);
            result.add(VersorgungswegType.SachVersHaftpflicht);
            result.add(VersorgungswegType.Sonstiges);
            result.add(VersorgungswegType.VermoegenAbsicherung);
            result.add(VersorgungswegType.SonstigesFrei);
            result.add(VersorgungswegType.Unknown);
            return result;
        }

        /// <summary>
        /// Equals the first seven entries of getValuesSchicht2, so it lacks only
        /// BerufsunfaehigkeitsVersicherung.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesBAVGR()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.BerufsstandsVersorgung);
            result.add(VersorgungswegType.GmbHGFBayoebV);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            return result;
        }

        /// <summary>
        /// getValuesBAVGR without BerufsstandsVersorgung and GmbHGFBayoebV, leaving five values in
        /// the same relative order.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesBAVGR2()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            return result;
        }

        /// <summary>
        /// getValuesBAVGR2 with Basisrente inserted in second place, six values; Basisrente appears
        /// in no other list of this class.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesBAVGR3()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.Basisrente);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            return result;
        }

        /// <summary>
        /// The eight values of getValuesSchicht2 in the same order, followed by RiesterrenteSingle,
        /// nine in total.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesBAVCHECK()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.BerufsstandsVersorgung);
            result.add(VersorgungswegType.GmbHGFBayoebV);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            result.add(VersorgungswegType.BerufsunfaehigkeitsVersicherung);
            result.add(VersorgungswegType.RiesterrenteSingle);
            return result;
        }

        /// <summary>
        /// Only 1, 2 and 3 select their own layer; any other number, including 0 or a negative one,
        /// returns layer 1. So the result is never null, but from the list alone an invalid layer
        /// cannot be told apart from layer 1.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesSchicht(int schicht)
        {
            switch (schicht)
            {
                case 1: return getValuesSchicht1();
                case 2: return getValuesSchicht2();
                case 3: return getValuesSchicht3();
                default: return getValuesSchicht1();
            }
        }

        /// <summary>
        /// Nine values, two Riester types first, then the pension-related types;
        /// PersonenAbsicherung is the only layer 3 value included.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesRentenprodukte()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.RiesterrenteFamilie);
            result.add(VersorgungswegType.RiesterrenteSingle);
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.BerufsstandsVersorgung);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            result.add(VersorgungswegType.PersonenAbsicherung);
            return result;
        }

        /// <summary>
        /// Starts with the same nine values as getValuesRentenprodukte in the same order, then adds
        /// six more (BerufsunfaehigkeitsVersicherung, BayoebV, DRV, Versorgungsausgleich,
        /// PersonenUnfall, PersonenSachVersGrundeigentum), 15 in total.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesRentenprodukteReport()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
            result.add(VersorgungswegType.RiesterrenteFamilie);
            result.add(VersorgungswegType.RiesterrenteSingle);
            result.add(VersorgungswegType.PrivateRentenversicherung);
            result.add(VersorgungswegType.BerufsstandsVersorgung);
            result.add(VersorgungswegType.Hinterbliebenenabsicherung);
            result.add(VersorgungswegType.Arbeitkraftabsicherung);
            result.add(VersorgungswegType.Kapitallebensversicherung);
            result.add(VersorgungswegType.Steuerstundung);
            result.add(VersorgungswegType.PersonenAbsicherung);
            result.add(VersorgungswegType.BerufsunfaehigkeitsVersicherung);
            result.add(VersorgungswegType.BayoebV);
            result.add(VersorgungswegType.DRV);
            result.add(VersorgungswegType.Versorgungsausgleich);
            result.add(VersorgungswegType.PersonenUnfall);
            result.add(VersorgungswegType.PersonenSachVersGrundeigentum);
            return result;
        }

        /// <summary>
        /// Fifteen values: the last 14 of getValuesSchicht3 in the same order, followed by
        /// GmbHGFBayoebV, which otherwise appears only in the layer 2 and bAV lists.
        /// </summary>
        public static IListJN<VersorgungswegType> getValuesKapitalprodukte()
        {
            IListJN<VersorgungswegType> result = new ListJN<VersorgungswegType>();
	        result.add(VersorgungswegType.SachVersVerbund);
	        result.add(VersorgungswegType.SachVersGlasBruch);
	        result.add(VersorgungswegType.SachVersStandardprodukte);
	        result.add(VersorgungswegType.SachVersTechnischeVersicherungen);
	        result.add(VersorgungswegType.SachVersAggregatSonstigeFeuer);
	        result.add(VersorgungswegType.SachVersAggregatSonstigeElementar);
	        result.add(VersorgungswegType.SachVersAggregatSonstigeEinbruch);
	        result.add(VersorgungswegType.SachVersAggregatSonstigeLeitungswasser);
	        result.add(VersorgungswegType.SachVersAggregatSonstigeSturm);
	        result.add(VersorgungswegType.SachVersHaftpflicht);
	        result.add(VersorgungswegType.Sonstiges);
	        result.add(VersorgungswegType.VermoegenAbsicherung);
	        result.add(VersorgungswegType.SonstigesFrei);
	        result.add(VersorgungswegType.Unknown);
	        result.add(VersorgungswegType.GmbHGFBayoebV);
            return result;
        }

        /// <summary>
        /// Maps the indices 0 to 5 onto the six variants; any other index, e.g. 6 or -1, returns
        /// Security and so cannot be told apart from index 0. Together with indexOfProduktVariante,
        /// a round trip keeps each listed variant, e.g. Hamburg gives 3, and 3 gives Hamburg again.
        /// </summary>
        public static ProduktVariante getProduktVarianteByIdx(int idx)
        {
            switch (idx)
            {
                case 0:
                    return ProduktVariante.Security;
                case 1:
                    return ProduktVariante.Chance;
                case 2:
                    return ProduktVariante.Prestige;
                case 3:
                    return ProduktVariante.Hamburg;
                case 4:
                    return ProduktVariante.Berlin;
                case 5:
                    return ProduktVariante.Slovenija;
                default:
                    return ProduktVariante.Security;
            }
        }

        /// <summary>
        /// Reverse mapping of getProduktVarianteByIdx; a ProduktVariante outside the six cases gets
        /// index 0, so the round trip turns it into Security.
        /// </summary>
        public static int indexOfProduktVariante(ProduktVariante produktvariante)
        {
            // Every case, including default, assigns idx before break, which satisfies definite
            // assignment for the return below.
            int idx;
            switch (produktvariante)
            {
                case ProduktVariante.Security:
                    idx = 0; break;
                case ProduktVariante.Chance:
                    idx = 1; break;
                case ProduktVariante.Prestige:
                    idx = 2; break;
                case ProduktVariante.Hamburg:
                    idx = 3; break;
                case ProduktVariante.Berlin:
                    idx = 4; break;
                case ProduktVariante.Slovenija:
                    idx = 5; break;
                default:
                    idx = 0; break;
            }
            return idx;
        }
    }
}
