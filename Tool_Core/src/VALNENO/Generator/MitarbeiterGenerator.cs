/*
 * Turns a table of cell values into Mitarbeiter objects: the first row holds column labels and
 * every later row is one employee. The labels are matched against a fixed label map to record
 * which column feeds which field. Then each data row is parsed into a fresh Mitarbeiter, which is
 * held in the shared mitarbeiter field so that every set/get helper writes to it. Bad or
 * out-of-range cells do not stop parsing: the helper stores a default and appends a field name
 * plus ";" to the employee's ErrorFields. Columns are resolved before any row is read, and the
 * Lohnsteuerklasse column must be handled before the Faktor column.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using EvraRia.Logging.Interfaces;
using EvraRia.Logging;
using System;
using System.Collections.Generic;
using Common_Base.Application;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Core.VALNENO.Model.Types;

namespace Tool_Core.VALNENO.Generator
{
    public class MitarbeiterGenerator
    {
        /// <summary>
        /// Gets info-level entries, with the exception, when a date, double or integer conversion
        /// fails; the row still continues with a default value.
        /// </summary>
        protected static readonly ILog LOG = LogManager.getLogger(typeof(MitarbeiterGenerator));

        /// <summary>
        /// Maps each recognised field to its zero-based column position in the header row. It is
        /// filled once per instance and never cleared, so later calls with a differently ordered
        /// header keep the positions recorded first.
        /// </summary>
        private readonly Dictionary<EnumIndexTable, int> indexTable = new Dictionary<EnumIndexTable, int>();
        /// <summary>
        /// Shared, read-only lookup from field key to the exact header text that identifies its
        /// column; initIndexes scans it linearly for every header cell.
        /// </summary>
        private static readonly Dictionary<EnumIndexTable, string> STRINGTABLE = new Dictionary<EnumIndexTable, string>();
        /// <summary>
        /// The employee currently being filled; generateSingleMitarbeiter sets it, and every
        /// private setter and setErrorFields depends on it, so none of them may run before a row
        /// has started.
        /// </summary>
        private Mitarbeiter mitarbeiter;

        /// <summary>
        /// Fallback for rows whose Bundesland text matches none of the known names; it stays Bayern
        /// unless setDefaultBundesland is called.
        /// </summary>
        private Bundesland defaultBundesland = Bundesland.Bayern;

        /// <summary>
        /// Header cells are compared with string.Equals after trimming, so case, umlauts,
        /// punctuation and inner spaces must match these labels exactly or the column is ignored.
        /// </summary>
        static MitarbeiterGenerator()
        {
            STRINGTABLE.Add(EnumIndexTable.LAUFENDENUMMER, "lfd. Nr.");
            STRINGTABLE.Add(EnumIndexTable.PERSONALKUNDENNUMMER, "Personal-Nr.");
            STRINGTABLE.Add(EnumIndexTable.ANREDE, "Anrede");
            STRINGTABLE.Add(EnumIndexTable.VORNAME, "Vorname");
            STRINGTABLE.Add(EnumIndexTable.NAME, "Name");
            STRINGTABLE.Add(EnumIndexTable.GEBURTSTDATUM, "Geburtsdatum");
            STRINGTABLE.Add(EnumIndexTable.STRASSEHAUSNUMMER, "Straße, Hausnr.");
            STRINGTABLE.Add(EnumIndexTable.PLZ, "PLZ");
            STRINGTABLE.Add(EnumIndexTable.ORT, "Ort");
            STRINGTABLE.Add(EnumIndexTable.BUNDESLAND, "Bundesland");
            STRINGTABLE.Add(EnumIndexTable.KIRCHENSTEUERPFLICHT, "Kirchensteuerpflicht");
            STRINGTABLE.Add(EnumIndexTable.KINDERFREIBETRAG, "Kinderfreibetrag");
            STRINGTABLE.Add(EnumIndexTable.LOHNSTEUERKLASSE, "Lohnsteuerklasse");
            STRINGTABLE.Add(EnumIndexTable.FAKTORLOHNSTEUERKLASSEIV, "Faktor Lohnsteuerklasse IV");
            STRINGTABLE.Add(EnumIndexTable.AKTUELLESBRUTTOGEHALT, "Monats-Bruttogehalt");
            STRINGTABLE.Add(EnumIndexTable.AKTUELLERARBEITGEBERBEITRAGVERMOEGENSWIRKSAMELEISTUNG, "VL-Arbeitgeberbeitrag");
            STRINGTABLE.Add(EnumIndexTable.AKTUELLERARBEITNEHMERBEITRAGVERMOEGENSWIRKSAMELEISTUNGEN, "VL-Arbeitnehmerbeitrag");
            STRINGTABLE.Add(EnumIndexTable.FREIBETRAG, "Freibetrag");
            STRINGTABLE.Add(EnumIndexTable.HINZURECHNUNGSBETRAG, "Hinzurechnungsbetrag");
            STRINGTABLE.Add(EnumIndexTable.KRANKENVERSICHERUNGSSTATUS, "KV-Status");
            STRINGTABLE.Add(EnumIndexTable.KRANKENVERSICHERUNGSZUSATZBEITRAG, "KV-Zusatzbeitrag in %");
            STRINGTABLE.Add(EnumIndexTable.STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG, "abzugsfähiger privater KV-/PV-Beitrag");
            STRINGTABLE.Add(EnumIndexTable.GEWUENSCHTESRENTENBEGINNALTER, "Rentenbeginnalter");
            STRINGTABLE.Add(EnumIndexTable.UMWANDLUNGVL, "VL-Umwandlung in bAV");
            STRINGTABLE.Add(EnumIndexTable.ARBEITGEBERZUSCHUSSZURBAV, "Arbeitgeberzuschuss in %");
            STRINGTABLE.Add(EnumIndexTable.FIXERARBEITGEBERZUSCHUSSZURBAV, "Arbeitgeberzuschuss in €");
            STRINGTABLE.Add(EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG1, "Vorgabewert Vorschlag 1");
            STRINGTABLE.Add(EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG2, "Vorgabewert Vorschlag 2");
            STRINGTABLE.Add(EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG3, "Vorgabewert Vorschlag 3");
            STRINGTABLE.Add(EnumIndexTable.GESAMTERSPARBEITRAGANGEBOTSBERECHNUNG, "Angebot Gesamter Sparbeitrag");
            STRINGTABLE.Add(EnumIndexTable.NATIONALITAET, "Nationalität");
            STRINGTABLE.Add(EnumIndexTable.DIENSTBEGINN, "Diensteintritt");
            STRINGTABLE.Add(EnumIndexTable.VERSICHERUNGSBEGINN, "Versicherungsbeginn");
            STRINGTABLE.Add(EnumIndexTable.BERECHNUNGNETTOUMWANDLUNG, "Nettoumwandlung berechnen");
            STRINGTABLE.Add(EnumIndexTable.BEITRAGSDYNAMIK, "Beitragsdynamik");
            STRINGTABLE.Add(EnumIndexTable.PFLEGEZUSCHLAGFUERKINDERLOSE, "Pflegezuschlag für Kinderlose");
            STRINGTABLE.Add(EnumIndexTable.ARBEITGEBERZUSCHUSSAUFVLUMWANDLUNG, "Arbeitgeberzuschuss in % auf VL-Umwandlung");
            STRINGTABLE.Add(EnumIndexTable.VORGABEANGEBOTSBEITRAG, "Vorgabe Angebotsbeitrag");
            STRINGTABLE.Add(EnumIndexTable.BEITRAGPRIVATEKVPV, "Beitrag private KV/PV");
            STRINGTABLE.Add(EnumIndexTable.UMWANDLUNGSFORMEINESVLAGBEITRAGES, "Umwandlungsform eines VL-Arbeitgeberbeitrags");
            STRINGTABLE.Add(EnumIndexTable.SOZIALVERSICHERUNGSERSPARNISDESAGALSZUSCHUSS, "Sozialversicherungersparnis des Arbeitgebers als Zuschuss");
            STRINGTABLE.Add(EnumIndexTable.BEITRAGSVORGABE1, "Vorgabeart Vorschlag 1");
            STRINGTABLE.Add(EnumIndexTable.BEITRAGSVORGABE2, "Vorgabeart Vorschlag 2");
            STRINGTABLE.Add(EnumIndexTable.BEITRAGSVORGABE3, "Vorgabeart Vorschlag 3");
        }

        /// <summary>
        /// setBundesland reads this field per row, so a change only affects rows parsed after the
        /// call.
        /// </summary>
        public void setDefaultBundesland(Bundesland bundesland)
        {
            defaultBundesland = bundesland;
        }

        /// <summary>
        /// Walks every header cell left to right and passes its trimmed text with its position to
        /// initIndexes; the return value is ignored, so unknown labels are simply skipped.
        /// </summary>
        protected void initializeIndexTable(IListJN<object> firstRow)
        {
            for (int i = 0; i < firstRow.size(); i++)
            {
                string value = getStringValue(firstRow.get(i));
                initIndexes(value, i);
            }
        }

        /// <summary>
        /// Returns true when the label is known. Because it is virtual, a subclass can override it
        /// to recognise further labels, but any such column only becomes a key in indexTable if the
        /// override stores it there.
        /// </summary>
        protected virtual bool initIndexes(string value, int index)
        {
            foreach (KeyValuePair<EnumIndexTable, string> kv in STRINGTABLE)
            {
                if (kv.Value.Equals(value))
                {
                    // With a duplicated label the leftmost column wins; the later one still
                    // returns true but is not recorded.
                    if (!indexTable.ContainsKey(kv.Key))
                    {
                        indexTable.Add(kv.Key, index);
                    }
                    return true;
                }
            }
            return false;
        }


        /// <summary>
        /// Row 0 is the header and is never turned into an employee; an empty table or one with
        /// only a header gives an empty list. Each data row yields exactly one Mitarbeiter, even
        /// when many of its cells were invalid.
        /// </summary>
        public IListJN<Mitarbeiter> generateMitarbeiter(IListJN<IListJN<object>> data)
        {
            // Without rows the index table is not touched, so positions from an earlier call on
            // this instance remain in place.
            if (data.size() > 0)
            {
                initializeIndexTable(data.get(0));
            }
            IListJN<Mitarbeiter> mitarbeiter = new ListJN<Mitarbeiter>();
            for (int i = 1; i < data.size(); i++)
            {
                IListJN<object> row = data.get(i);
                // A new object per row keeps ErrorFields and all values from leaking into the next
                // employee through the shared field.
                Mitarbeiter mitarbeiter1 = new Mitarbeiter();
                generateSingleMitarbeiter(row, mitarbeiter1);
                mitarbeiter.add(mitarbeiter1);
            }
            return mitarbeiter;
        }

        /// <summary>
        /// Each field is only set when its column exists in indexTable, so a missing column leaves
        /// that property at whatever Mitarbeiter initialises it to. Monetary cells given per month
        /// are multiplied by 12 to store yearly amounts.
        /// </summary>
        protected void generateSingleMitarbeiter(IListJN<object> row, Mitarbeiter mitarbeiter1)
        {
            // Must come first: every helper below, including setErrorFields, writes through this
            // field.
            this.mitarbeiter = mitarbeiter1;
            if (indexTable.ContainsKey(EnumIndexTable.LAUFENDENUMMER))
            {
                // Unparseable text records "Id" and yields null, stored as 0; an empty cell
                // converts to 0 without an error.
                int? id = getIntegerValue(row.get(indexTable[EnumIndexTable.LAUFENDENUMMER]), "Id");
                mitarbeiter.setId(id == null ? 0 : (int)id);
            }
            if (indexTable.ContainsKey(EnumIndexTable.PERSONALKUNDENNUMMER))
            {
                mitarbeiter.setPersonalnummer(getStringValue(row.get(indexTable[EnumIndexTable.PERSONALKUNDENNUMMER])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.ANREDE))
            {
                setAnrede(getStringValue(row.get(indexTable[EnumIndexTable.ANREDE])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.VORNAME))
            {
                mitarbeiter.setVorname(getStringValue(row.get(indexTable[EnumIndexTable.VORNAME])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.NAME))
            {
                mitarbeiter.setName(getStringValue(row.get(indexTable[EnumIndexTable.NAME])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.GEBURTSTDATUM))
            {
                mitarbeiter.setGeburtsdatum(getGeburtsdatum(row.get(indexTable[EnumIndexTable.GEBURTSTDATUM])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.STRASSEHAUSNUMMER))
            {
                mitarbeiter.getAdresse().setStrasse(getStringValue(row.get(indexTable[EnumIndexTable.STRASSEHAUSNUMMER])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.PLZ))
            {
                mitarbeiter.getAdresse().setPlz(getStringValue(row.get(indexTable[EnumIndexTable.PLZ])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.ORT))
            {
                mitarbeiter.getAdresse().setOrt(getStringValue(row.get(indexTable[EnumIndexTable.ORT])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.BUNDESLAND))
            {
                setBundesland(getStringValue(row.get(indexTable[EnumIndexTable.BUNDESLAND])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.KIRCHENSTEUERPFLICHT))
            {
                mitarbeiter.setKirchensteuerpflichtig(getBoolValue(row.get(indexTable[EnumIndexTable.KIRCHENSTEUERPFLICHT]), "Kirchensteuerpflichtig"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.KINDERFREIBETRAG))
            {
                setKinderfreibetrag(getDecimalValue(row.get(indexTable[EnumIndexTable.KINDERFREIBETRAG]), null, false));
            }
            // Has to run before the Faktor column below, because setFaktorF checks the stored
            // Lohnsteuerklasse.
            if (indexTable.ContainsKey(EnumIndexTable.LOHNSTEUERKLASSE))
            {
                setLohnsteuerklasse(row.get(indexTable[EnumIndexTable.LOHNSTEUERKLASSE]));
            }
            if (indexTable.ContainsKey(EnumIndexTable.FAKTORLOHNSTEUERKLASSEIV))
            {
                setFaktorF(getDecimalValue(row.get(indexTable[EnumIndexTable.FAKTORLOHNSTEUERKLASSEIV]), null, false));
            }
            if (indexTable.ContainsKey(EnumIndexTable.AKTUELLESBRUTTOGEHALT))
            {
                // A monthly value of 2500 becomes 30000 per year; an unparseable cell gives null,
                // which survives the multiplication and is stored as 0.
                decimal? bruttogehalt = getDecimalValue(row.get(indexTable[EnumIndexTable.AKTUELLESBRUTTOGEHALT]), "Bruttogehalt", true) * 12m;
                mitarbeiter.setBruttogehalt(bruttogehalt == null ? 0 : (decimal)bruttogehalt);
            }
            if (indexTable.ContainsKey(EnumIndexTable.AKTUELLERARBEITGEBERBEITRAGVERMOEGENSWIRKSAMELEISTUNG))
            {
                // VL amounts are kept as entered, not multiplied by 12, and must lie between 0 and
                // 1000 or become 0 with an error under the given name.
                mitarbeiter.getLohndaten().setVLBeitragArbeitgeber(getSparleistungVL(getDecimalValue(row.get(indexTable[EnumIndexTable.AKTUELLERARBEITGEBERBEITRAGVERMOEGENSWIRKSAMELEISTUNG]), null, false),
                        "SparleistungVLArbeitgeber"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.AKTUELLERARBEITNEHMERBEITRAGVERMOEGENSWIRKSAMELEISTUNGEN))
            {
                mitarbeiter.getLohndaten().setVLBeitragArbeitnehmer(getSparleistungVL(getDecimalValue(row.get(indexTable[EnumIndexTable.AKTUELLERARBEITNEHMERBEITRAGVERMOEGENSWIRKSAMELEISTUNGEN]), null, false),
                        "SparleistungVLArbeitnehmer"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.FREIBETRAG))
            {
                // Negative input is clamped to 0 before the yearly conversion, so "-100" stores 0
                // and records "Freibetrag".
                decimal? freibetrag = getDecimalValue(row.get(indexTable[EnumIndexTable.FREIBETRAG]), "Freibetrag", true) * 12m;
                mitarbeiter.setFreibetrag(freibetrag == null ? 0 : (decimal)freibetrag);
            }
            if (indexTable.ContainsKey(EnumIndexTable.HINZURECHNUNGSBETRAG))
            {
                decimal? hinzurechnungsbetrag = getDecimalValue(row.get(indexTable[EnumIndexTable.HINZURECHNUNGSBETRAG]), "Hinzurechnungsbetrag", true) * 12m;
                mitarbeiter.setHinzurechnungsbetrag(hinzurechnungsbetrag == null ? 0 : (decimal)hinzurechnungsbetrag);
            }
            if (indexTable.ContainsKey(EnumIndexTable.KRANKENVERSICHERUNGSSTATUS))
            {
                setKrankenversicherung(row.get(indexTable[EnumIndexTable.KRANKENVERSICHERUNGSSTATUS]));

            }
            // An empty cell parses as 0 and is stored as 0; only text that fails to parse falls
            // back to the yearly default.
            if (indexTable.ContainsKey(EnumIndexTable.KRANKENVERSICHERUNGSZUSATZBEITRAG))
            {
                setKrankenversicherungsZusatzbeitrag(row.get(indexTable[EnumIndexTable.KRANKENVERSICHERUNGSZUSATZBEITRAG]));
            }
            if (indexTable.ContainsKey(EnumIndexTable.STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG))
            {
                decimal? abzugsfaehigPKV = getDecimalValue(row.get(indexTable[EnumIndexTable.STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG]), "AbzugsfaehigPKV", true) * 12m;
                mitarbeiter.setAbzugsfaehigPKV(abzugsfaehigPKV == null ? 0 : (decimal)abzugsfaehigPKV);
            }

            if (indexTable.ContainsKey(EnumIndexTable.GEWUENSCHTESRENTENBEGINNALTER))
            {
                // The integer conversion passes no error name, so an invalid cell is reported only
                // once, as "Rentenbeginnalter".
                setRentenbeginnalter(getIntegerValue(row.get(indexTable[EnumIndexTable.GEWUENSCHTESRENTENBEGINNALTER]), null));
            }
            if (indexTable.ContainsKey(EnumIndexTable.UMWANDLUNGVL))
            {
                mitarbeiter.setUmwandlungVL(getBoolValue(row.get(indexTable[EnumIndexTable.UMWANDLUNGVL]), "UmwandlungVL"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.ARBEITGEBERZUSCHUSSZURBAV))
            {
                // Expected as a fraction: 0.5 is accepted, while 50 is outside 0..1 and becomes 0
                // with an error.
                setArbeitgeberzuschussInProzent(getDecimalValue(row.get(indexTable[EnumIndexTable.ARBEITGEBERZUSCHUSSZURBAV]), null, false));
            }
            if (indexTable.ContainsKey(EnumIndexTable.FIXERARBEITGEBERZUSCHUSSZURBAV))
            {
                // Unlike the other amounts, the fixed employer subsidy is stored without the
                // 12-month multiplication.
                decimal? fixerArbeitgeberzuschuss = getDecimalValue(row.get(indexTable[EnumIndexTable.FIXERARBEITGEBERZUSCHUSSZURBAV]), "FixerArbeitgeberzuschuss", true);
                mitarbeiter.setFixerArbeitgeberzuschuss(fixerArbeitgeberzuschuss == null ? 0 : (decimal)fixerArbeitgeberzuschuss);
            }
            if (indexTable.ContainsKey(EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG1))
            {
                decimal? entgeltum1 = getDecimalValue(row.get(indexTable[EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG1]), "EntgeltumwandlungV1", true);
                // The null check comes before the multiplication, so an unparseable cell stores 0;
                // 100 per month stores 1200.
                mitarbeiter.setEntgeltumwandlungV1((entgeltum1 == null ? 0 : (decimal)entgeltum1) * 12);
            }
            if (indexTable.ContainsKey(EnumIndexTable.BEITRAGSVORGABE1))
            {
                string mitarbeiterBeitragsVorgabeV1 = getStringValue(row.get(indexTable[EnumIndexTable.BEITRAGSVORGABE1]));
                // An empty cell gets two entries in ErrorFields: "BeitragsvorgabeV1" here and
                // "Beitragsvorgabe1" from the setter, because an empty string matches none of its
                // texts.
                if (string.IsNullOrEmpty(mitarbeiterBeitragsVorgabeV1))
                {
                    setErrorFields("BeitragsvorgabeV1");
                }
                setBeitragsVorgabeV1(mitarbeiterBeitragsVorgabeV1);
            }

            if (indexTable.ContainsKey(EnumIndexTable.BEITRAGSVORGABE2))
            {
                string mitarbeiterBeitragsVorgabeV2 = getStringValue(row.get(indexTable[EnumIndexTable.BEITRAGSVORGABE2]));
                if (string.IsNullOrEmpty(mitarbeiterBeitragsVorgabeV2))
                {
                    setErrorFields("BeitragsvorgabeV2");
                }
                setBeitragsVorgabeV2(mitarbeiterBeitragsVorgabeV2);
            }

            if (indexTable.ContainsKey(EnumIndexTable.BEITRAGSVORGABE3))
            {
                string mitarbeiterBeitragsVorgabeV3 = getStringValue(row.get(indexTable[EnumIndexTable.BEITRAGSVORGABE3]));
                if (string.IsNullOrEmpty(mitarbeiterBeitragsVorgabeV3))
                {
                    setErrorFields("BeitragsvorgabeV3");
                }
                setBeitragsVorgabeV3(mitarbeiterBeitragsVorgabeV3);
            }

            if (indexTable.ContainsKey(EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG2))
            {
                decimal? entgeltum2 = getDecimalValue(row.get(indexTable[EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG2]), "EntgeltumwandlungV2", true);
                mitarbeiter.setEntgeltumwandlungV2((entgeltum2 == null ? 0 : (decimal)entgeltum2) * 12);
            }
            if (indexTable.ContainsKey(EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG3))
            {
                decimal? entgeltum3 = getDecimalValue(row.get(indexTable[EnumIndexTable.ENTGELTUMWANDLUNGSBETRAGVORSCHLAG3]), "EntgeltumwandlungV3", true);
                mitarbeiter.setEntgeltumwandlungV3((entgeltum3 == null ? 0 : (decimal)entgeltum3) * 12);
            }
            if (indexTable.ContainsKey(EnumIndexTable.DIENSTBEGINN))
            {
                // getDienstbeginn never returns null; missing, invalid or future dates become 1
                // January of the calculation year.
                mitarbeiter.setDienstbeginn(getDienstbeginn(row.get(indexTable[EnumIndexTable.DIENSTBEGINN])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.NATIONALITAET))
            {
                mitarbeiter.setNationalitaet(getStringValue(row.get(indexTable[EnumIndexTable.NATIONALITAET])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.BERECHNUNGNETTOUMWANDLUNG))
            {
                mitarbeiter.setInvestitionErsparnisVL(getBoolValue(row.get(indexTable[EnumIndexTable.BERECHNUNGNETTOUMWANDLUNG]), "BerechnungNettoumwandlung"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.VERSICHERUNGSBEGINN))
            {
                // The value is passed through the virtual setVersicherungsbeginn, so a subclass
                // can change how the date is stored.
                setVersicherungsbeginn(getDateTimeJNValue(row.get(indexTable[EnumIndexTable.VERSICHERUNGSBEGINN]), "Versicherungsbeginn"), mitarbeiter);
            }
            if (indexTable.ContainsKey(EnumIndexTable.BEITRAGSDYNAMIK))
            {
                mitarbeiter.setBeitragsDynamik(getBeitragsdynamik(row.get(indexTable[EnumIndexTable.BEITRAGSDYNAMIK])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.PFLEGEZUSCHLAGFUERKINDERLOSE))
            {
                mitarbeiter.getLohndaten().setPflegezuschlag(getBoolValue(row.get(indexTable[EnumIndexTable.PFLEGEZUSCHLAGFUERKINDERLOSE]), "Pflegezuschlag"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.ARBEITGEBERZUSCHUSSAUFVLUMWANDLUNG))
            {
                setAGZuschussVLUmwandlung(getStringValue(row.get(indexTable[EnumIndexTable.ARBEITGEBERZUSCHUSSAUFVLUMWANDLUNG])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.VORGABEANGEBOTSBEITRAG))
            {
                setVorgabeAngebotsbeitrag(getStringValue(row.get(indexTable[EnumIndexTable.VORGABEANGEBOTSBEITRAG])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.UMWANDLUNGSFORMEINESVLAGBEITRAGES))
            {
                // An empty cell is reported here and, like any other unmatched text, then falls
                // into the Zwangsumwidmung branch of the setter.
                string arbGeberBeitrag = getStringValue(row.get(indexTable[EnumIndexTable.UMWANDLUNGSFORMEINESVLAGBEITRAGES]));
                if (string.IsNullOrEmpty(arbGeberBeitrag))
                {
                    setErrorFields("UmwandlungsformVLAGBeitrag");
                }
                setUmwandlungVLEinesArbeitgeberBeitrags(arbGeberBeitrag);
            }
            if (indexTable.ContainsKey(EnumIndexTable.BEITRAGPRIVATEKVPV))
            {
                // The cell is parsed here as non-negative; the setter converts the result to
                // yearly and stores 0 when parsing failed.
                setBeitragPrivatVersicherungsstatusGKVPV(getDecimalValue(row.get(indexTable[EnumIndexTable.BEITRAGPRIVATEKVPV]), "BeitragKVPV", true));
            }
            if (indexTable.ContainsKey(EnumIndexTable.SOZIALVERSICHERUNGSERSPARNISDESAGALSZUSCHUSS))
            {
                setWeitergabeSozialversicherungsersparnis(getBoolValue(row.get(indexTable[EnumIndexTable.SOZIALVERSICHERUNGSERSPARNISDESAGALSZUSCHUSS]), "WeitergabeDerSozialversicherungsersparnis"));
            }
        }

        /// <summary>
        /// Only the exact text "bAV-Arbeitgeber-Zuschuss" selects ArbeitgeberzuschussOhneUmwidmung;
        /// every other value, including empty text, selects Zwangsumwidmung without an error of its
        /// own.
        /// </summary>
        private void setUmwandlungVLEinesArbeitgeberBeitrags(string value)
        {
            if (value == "bAV-Arbeitgeber-Zuschuss")
            {
                mitarbeiter.setVLUmwidmung(VLUmwidmung.ArbeitgeberzuschussOhneUmwidmung);
            }
            else
            {
                mitarbeiter.setVLUmwidmung(VLUmwidmung.Zwangsumwidmung);
            }
        }

        /// <summary>
        /// Runs the already parsed decimal through getDecimalValue again, which turns null into 0
        /// through the "0" default, then multiplies by 12: 200 per month stores 2400.
        /// </summary>
        private void setBeitragPrivatVersicherungsstatusGKVPV(decimal? value)
        {
            decimal? beitragKVPV = getDecimalValue(value, "BeitragKVPV", true) * 12m;
            mitarbeiter.setBeitragPKV(beitragKVPV == null ? 0 : (decimal)beitragKVPV);
        }

        private void setWeitergabeSozialversicherungsersparnis(bool value)
        {
            mitarbeiter.setAGBeitragSVErsparnis(value);
        }

        /// <summary>
        /// Text that fails to parse yields null and is replaced by the GKV add-on rate from
        /// KernparameterSV for the year of the application's calculation date; negative values are
        /// clamped to 0 with an error.
        /// </summary>
        private void setKrankenversicherungsZusatzbeitrag(object value)
        {
            decimal? zusatzBeitragGKV = getDecimalValue(value, "ZusatzBeitragGKV", true);
            if (zusatzBeitragGKV == null)
            {
                zusatzBeitragGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getZusatzBeitragGKV();
            }
            mitarbeiter.setZusatzBeitragGKV((decimal)zusatzBeitragGKV);
        }

        /// <summary>
        /// Returns the yearly contribution increase as a fraction: 0.02 is accepted, 2 is above 1
        /// and becomes 0 with "BeitragsDynamik" recorded.
        /// </summary>
        protected virtual decimal getBeitragsdynamik(object value)
        {
            // Compared untrimmed and case-sensitive, so only the exact cell text "BBG" maps to the
            // fixed rate of 0.0175.
            if (value != null && value.ToString().Equals("BBG"))
            {
                return 0.0175m;
            }
            decimal? beitragsdynamik = getDecimalValue(value, null, true);
            // Negative values were already clamped to 0 by getDecimalValue, so only unparseable or
            // greater-than-one values land here.
            if (beitragsdynamik == null || beitragsdynamik > 1)
            {
                setErrorFields("BeitragsDynamik");
                beitragsdynamik = 0;
            }
            return (decimal)beitragsdynamik;
        }

        /// <summary>
        /// Accepts a DateTime, a date string parsed by Convert.ToDateTime, or a number converted
        /// with DateTimeJN.fromODate. Every failure yields 1 January of the calculation year, and a
        /// start after the calculation date is rejected the same way.
        /// </summary>
        private DateTimeJN getDienstbeginn(object value)
        {

            DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            DateTimeJN dienstbeginn = null;

            try
            {
                // A null cell throws on GetType and is handled by the catch below like any other
                // conversion failure.
                if (value.GetType() == typeof(DateTime))
                {
                    DateTime dt = Convert.ToDateTime(value);
                    dienstbeginn = new DateTimeJN();
                    dienstbeginn.setDateTime(dt);
                }
                else if (value.GetType() == typeof(String))
                {
                    DateTime dt = Convert.ToDateTime(value);
                    dienstbeginn = new DateTimeJN();
                    dienstbeginn.setDateTime(dt);
                }
                else
                {
                    // A cell that cannot become a number gives 0 from getDoubleValue and is
                    // treated as missing.
                    double doubleValue = getDoubleValue(value);
                    if (doubleValue == 0)
                    {
                        setErrorFields("Dienstbeginn");
                        return new DateTimeJN(berechnungsdatum.getYear(), 1, 1);
                    }
                    dienstbeginn = DateTimeJN.fromODate(doubleValue);
                }
            }
            catch (Exception e)
            {
                // After a caught failure dienstbeginn is still null, so the check below records
                // "Dienstbeginn" a second time and returns the fallback.
                LOG.info("Fehler bei der Convertierung in DateTimeJN", e);
                setErrorFields("Dienstbeginn");
            }
            // Example: with calculation date 2024-06-30, a start of 2024-07-01 is rejected and
            // 2024-01-01 is returned.
            if (dienstbeginn == null || dienstbeginn.compareTo(berechnungsdatum) > 0)
            {
                setErrorFields("Dienstbeginn");
                return new DateTimeJN(berechnungsdatum.getYear(), 1, 1);
            }
            return dienstbeginn;
        }

        /// <summary>
        /// Same conversion rules as getDienstbeginn, but with no range check; a failure records the
        /// given field and returns the current time instead of a fixed date.
        /// </summary>
        private DateTimeJN getDateTimeJNValue(object value, string errorField)
        {
            DateTimeJN versicherungsbeginn = null;

            try
            {
                if (value.GetType() == typeof(DateTime))
                {
                    DateTime dt = Convert.ToDateTime(value);
                    versicherungsbeginn = new DateTimeJN();
                    versicherungsbeginn.setDateTime(dt);
                }
                else if (value.GetType() == typeof(String))
                {
                    DateTime dt = Convert.ToDateTime(value);
                    versicherungsbeginn = new DateTimeJN();
                    versicherungsbeginn.setDateTime(dt);

                }
                else
                {
                    double doubleValue = getDoubleValue(value);
                    // A zero is reported, yet still converted through fromODate rather than
                    // replaced by a default.
                    if (doubleValue == 0)
                    {
                        setErrorFields(errorField);
                    }
                    versicherungsbeginn = DateTimeJN.fromODate(doubleValue);
                }
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in DateTimeJN", e);
                setErrorFields(errorField);
                versicherungsbeginn = DateTimeJN.now();
            }
            return versicherungsbeginn;
        }

        /// <summary>
        /// Virtual so a subclass can adjust the value or the target before storing; a null date
        /// leaves the employee unchanged.
        /// </summary>
        protected virtual void setVersicherungsbeginn(DateTimeJN versicherungsbeginn, Mitarbeiter mitarbeiter1)
        {
            if (versicherungsbeginn != null)
            {
                mitarbeiter1.setVersicherungsbeginn(versicherungsbeginn);
            }
        }

        /// <summary>
        /// The subsidy is a fraction between 0 and 1 inclusive; null or anything outside that range
        /// stores 0 and records "ArbeitgeberzuschussInProzent".
        /// </summary>
        private void setArbeitgeberzuschussInProzent(decimal? value)
        {
            if (value == null || value > 1 || value < 0)
            {
                setErrorFields("ArbeitgeberzuschussInProzent");
                value = 0.0m;
            }
            mitarbeiter.setArbeitgeberzuschussInProzent((decimal)value);
        }

        /// <summary>
        /// Accepted ages run from 62 to 80 inclusive; anything else, including an unparseable cell,
        /// stores 62 with an error.
        /// </summary>
        private void setRentenbeginnalter(int? value)
        {
            if (value == null || value < 62 || value > 80)
            {
                value = 62;
                setErrorFields("Rentenbeginnalter");
            }
            mitarbeiter.setRentenbeginnalter((int)value);
        }

        /// <summary>
        /// Returns the VL amount only when it lies between 0 and 1000 inclusive; otherwise it
        /// records the caller's field name and returns 0.
        /// </summary>
        private decimal getSparleistungVL(decimal? value, string errorField)
        {
            if (value == null || value > 1000 || value < 0)
            {
                setErrorFields(errorField);
                return 0;
            }
            return (decimal)value;
        }

        /// <summary>
        /// The factor must have at most three decimal places, lie between 0 and 1, and may differ
        /// from 1 only in Lohnsteuerklasse IV; any violation stores 1 and records "FaktorF".
        /// </summary>
        private void setFaktorF(decimal? value)
        {
            if (value == null)
            {
                value = 1;
                setErrorFields("FaktorF");
            }
            else
            {
                // Truncating value*1000 to int and comparing detects extra decimals: 0.912 gives
                // 912 and passes, 0.9125 gives 912.5 against 912 and fails.
                int decValue = (int)(value * 1000m);
                if ((value * 1000m != decValue) || value > 1 || value < 0 || (value != 1 && mitarbeiter.getLohnsteuerklasse() != Lohnsteuerklasse.IV))
                {
                    value = 1;
                    setErrorFields("FaktorF");
                }
            }
            mitarbeiter.setFaktorF((decimal)value);
        }

        /// <summary>
        /// Child allowances must lie between 0 and 8 in steps of 0.5; anything else stores 0 and
        /// records "Kinderfreibetrag".
        /// </summary>
        private void setKinderfreibetrag(decimal? value)
        {
            // The remainder test rejects fractions off the half-step grid: 1.5 % 0.5 is 0 and
            // passes, 1.25 % 0.5 is 0.25 and fails.
            if (value == null || value < 0 || value > 8 || value % 0.5m > 0) 
            {
                value = 0;
                setErrorFields("Kinderfreibetrag");
            }
            mitarbeiter.getLohndaten().setKinderfreibetrag((decimal)value);
        }

        /// <summary>
        /// Matches the trimmed cell text exactly against the state names, including the separate
        /// Berlin (West) and Berlin (Ost) texts; spelling variants fall back to defaultBundesland.
        /// </summary>
        private void setBundesland(string value)
        {
            // Starting from the default means the unmatched case only has to record the error; the
            // employee always receives some Bundesland.
            Bundesland bundesland = defaultBundesland;
            if (value.Equals("Baden-Württemberg"))
            {
                bundesland = Bundesland.BadenWürttemberg;
            }
            else if (value.Equals("Bayern"))
            {
                bundesland = Bundesland.Bayern;
            }
            else if (value.Equals("Berlin (West)"))
            {
                bundesland = Bundesland.BerlinWest;
            }
            else if (value.Equals("Brandenburg"))
            {
                bundesland = Bundesland.Brandenburg;
            }
            else if (value.Equals("Bremen"))
            {
                bundesland = Bundesland.Bremen;
            }
            else if (value.Equals("Hamburg"))
            {
                bundesland = Bundesland.Hamburg;
            }
            else if (value.Equals("Hessen"))
            {
                bundesland = Bundesland.Hessen;
            }
            else if (value.Equals("Mecklenburg-Vorpommern"))
            {
                bundesland = Bundesland.MecklenburgVorpommern;
            }
            else if (value.Equals("Niedersachsen"))
            {
                bundesland = Bundesland.Niedersachsen;
            }
            else if (value.Equals("Nordrhein-Westfalen"))
            {
                bundesland = Bundesland.NordrheinWestfalen;
            }
            else if (value.Equals("Rheinland-Pfalz"))
            {
                bundesland = Bundesland.RheinlandPfalz;
            }
            else if (value.Equals("Saarland"))
            {
                bundesland = Bundesland.Saarland;
            }
            else if (value.Equals("Sachsen"))
            {
                bundesland = Bundesland.Sachsen;
            }
            else if (value.Equals("Sachsen-Anhalt"))
            {
                bundesland = Bundesland.SachsenAnhalt;
            }
            else if (value.Equals("Schleswig-Holstein"))
            {
                bundesland = Bundesland.SchleswigHolstein;
            }
            else if (value.Equals("Thüringen"))
            {
                bundesland = Bundesland.Thueringen;
            }
            else if (value.Equals("Berlin (Ost)"))
            {
                bundesland = Bundesland.BerlinOst;
            }
            else
            {
                setErrorFields("Bundesland");
            }
            mitarbeiter.setBundesland(bundesland);
        }
        /// <summary>
        /// "privat" maps to PKV and "gesetzlich" to GKV; any other text, including empty, keeps GKV
        /// and records "Krankenversicherung".
        /// </summary>
        private void setKrankenversicherung(object value)
        {
            string krankenversicherung = getStringValue(value);
            Krankenversicherung kv = Krankenversicherung.GKV;
            if (krankenversicherung.Equals("privat"))
            {
                kv = Krankenversicherung.PKV;
            }
            else if (!krankenversicherung.Equals("gesetzlich"))
            {
                setErrorFields("Krankenversicherung");
            }
            mitarbeiter.setKrankenversicherung(kv);
        }

        private void setLohnsteuerklasse(object value)
        {
            Lohnsteuerklasse lohnsteuerklasse;
            string lohnsteuerklasseString = getStringValue(value);
            // ToUpper lets lowercase Roman numerals match, so "iv" becomes "IV" and selects class
            // IV.
            switch (lohnsteuerklasseString.ToUpper())
            {
                case "I":
                case "1":
                    lohnsteuerklasse = Lohnsteuerklasse.I;
                    break;
                case "II":
                case "2":
                    lohnsteuerklasse = Lohnsteuerklasse.II;
                    break;
                case "III":
                case "3":
                    lohnsteuerklasse = Lohnsteuerklasse.III;
                    break;
                case "IV":
                case "4":
                    lohnsteuerklasse = Lohnsteuerklasse.IV;
                    break;
                case "V":
                case "5":
                    lohnsteuerklasse = Lohnsteuerklasse.V;
                    break;
                case "VI":
                case "6":
                    lohnsteuerklasse = Lohnsteuerklasse.VI;
                    break;
                default:
                    lohnsteuerklasse = Lohnsteuerklasse.I;
                    setErrorFields("Lohnsteuerklasse");
                    break;
            }
            mitarbeiter.setLohnsteuerklasse(lohnsteuerklasse);
        }

        /// <summary>
        /// Unknown text, including an empty cell, leaves the salutation unset and only records
        /// "Anrede".
        /// </summary>
        private void setAnrede(string value)
        {
            if (value.Equals("Herr"))
            {
                mitarbeiter.setAnrede(Anrede.Herr);
            }
            else if (value.Equals("Frau"))
            {
                mitarbeiter.setAnrede(Anrede.Frau);
            }
            else
            {
                setErrorFields("Anrede");
            }
        }
        /// <summary>
        /// Parses a cell with decimal.TryParse in the current culture. A null cell counts as "0"
        /// and returns 0 without an error; unparseable text records errorField and returns null.
        /// With minimumNull set, negative numbers are clamped to 0 with an error.
        /// </summary>
        protected decimal? getDecimalValue(object value, string errorField, bool minimumNull)
        {
            // This default is what turns a null cell into 0 instead of a parse error.
            string stringValue = "0";
            if (value != null)
            {
                stringValue = value.ToString();
            }
            decimal result = 0;
            // Callers use null to choose their own fallback, for example the yearly default in
            // setKrankenversicherungsZusatzbeitrag.
            if (!decimal.TryParse(stringValue, out result))
            {
                result = 0;
                setErrorFields(errorField);
                return null;
            }
            // Example: "-5" with minimumNull true returns 0 and records errorField; with
            // minimumNull false it returns -5.
            if (minimumNull && result < 0)
            {
                setErrorFields(errorField);
                result = 0;
            }
            return result;
        }

        /// <summary>
        /// Returns 0 on any conversion failure, so callers cannot tell a real 0 from a failed
        /// conversion and treat both as missing.
        /// </summary>
        protected double getDoubleValue(object value)
        {
            try
            {
                return Convert.ToDouble(value);
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in Double", e);
                return 0;
            }
        }

        /// <summary>
        /// Only the exact lowercase "ja" gives true; "nein" gives false silently, and any other
        /// text gives false with an error.
        /// </summary>
        protected bool getBoolValue(object value, string errorField)
        {
            string stringValue = getStringValue(value);
            if (stringValue.Equals("ja"))
            {
                return true;
            }
            else if (!stringValue.Equals("nein"))
            {
                setErrorFields(errorField);
            }
            return false;
        }

        /// <summary>
        /// Uses the same DateTime, string and numeric conversions as getDienstbeginn, with 1
        /// January 1980 as fallback for every failure, and then checks the range of the parsed
        /// date.
        /// </summary>
        private DateTimeJN getGeburtsdatum(object value)
        {
            DateTimeJN dateTimeJN = null;
            try
            {
                if (value.GetType() == typeof(DateTime))
                {
                    DateTime dt = Convert.ToDateTime(value);
                    dateTimeJN = new DateTimeJN();
                    dateTimeJN.setDateTime(dt);
                }
                else if (value.GetType() == typeof(String))
                {
                    DateTime dt = Convert.ToDateTime(value);
                    dateTimeJN = new DateTimeJN();
                    dateTimeJN.setDateTime(dt);
                }
                else
                {
                    double doubleValue = getDoubleValue(value);
                    if (doubleValue == 0)
                    {
                        setErrorFields("Geburtsdatum");
                        return new DateTimeJN(1980, 1, 1);
                    }
                    dateTimeJN = DateTimeJN.fromODate(doubleValue);
                }
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in DateTimeJN", e);
                setErrorFields("Geburtsdatum");
                dateTimeJN = new DateTimeJN(1980, 1, 1);
            }
            if (dateTimeJN != null)
            {
                // The lower bound keeps the birth date's own month and day and moves it to the
                // calculation year minus 79, so the check effectively requires birth year ≥
                // calculation year − 79.
                DateTimeJN min = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), dateTimeJN.getMonth(), dateTimeJN.getDay());
                min = min.addYears(-79);
                // Example: calculation year 2024 gives a bound of 10 March 1945 for a birth on 10
                // March 1945, which passes; 31 December 1944 gets a bound of 31 December 1945 and
                // is replaced.
                if (dateTimeJN.compareTo(AppContextProvider.getApplicationContext().getBerechnungsdatum()) > 0 || dateTimeJN.compareDate(min) < 0)
                {
                    setErrorFields("Geburtsdatum");
                    return new DateTimeJN(1980, 1, 1);
                }
            }
            else
            {
                setErrorFields("Geburtsdatum");
                dateTimeJN = new DateTimeJN(1980, 1, 1);
            }
            return dateTimeJN;
        }

        /// <summary>
        /// Convert.ToString turns a null cell into an empty string, so the result is never null and
        /// callers can call Equals on it directly.
        /// </summary>
        protected String getStringValue(object value)
        {
            String result = System.Convert.ToString(value).Trim();

            return result;
        }

        /// <summary>
        /// Convert.ToInt32 returns 0 for null and rounds numeric cells; text that does not parse
        /// throws, which is logged and recorded under errorField before null is returned.
        /// </summary>
        protected int? getIntegerValue(object value, string errorField = null)
        {
            try
            {
                return Convert.ToInt32(value);
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in Integer", e);
                setErrorFields(errorField);
                return null;
            }
        }


        /// <summary>
        /// Appends the name plus ";" so ErrorFields collects one entry per problem, for example
        /// "Anrede;Bundesland;"; null or empty names are skipped, which lets helpers be called
        /// without reporting.
        /// </summary>
        protected void setErrorFields(string errorField)
        {
            if (!string.IsNullOrEmpty(errorField))
            {
                mitarbeiter.ErrorFields += errorField + ";";
            }
        }
        /// <summary>
        /// Only "Vorschlag 1" to "Vorschlag 3" set a value; other text leaves the default offer
        /// unset and records "VorgabeAngebotsbeitrag".
        /// </summary>
        private void setVorgabeAngebotsbeitrag(string value)
        {
            if (value.Equals("Vorschlag 1"))
            {
                mitarbeiter.setVorgabeAngebot(VorgabeAngebote.VORSCHLAG1);
            }
            else if (value.Equals("Vorschlag 2"))
            {
                mitarbeiter.setVorgabeAngebot(VorgabeAngebote.VORSCHLAG2);
            }
            else if (value.Equals("Vorschlag 3"))
            {
                mitarbeiter.setVorgabeAngebot(VorgabeAngebote.VORSCHLAG3);
            }
            else
            {
                setErrorFields("VorgabeAngebotsbeitrag");
            }
        }

        /// <summary>
        /// Maps the four exact per-month texts to a Beitragsvorgabe; unmatched text leaves the
        /// value unset and records "Beitragsvorgabe1". The V2 and V3 setters follow the same
        /// mapping with their own error names.
        /// </summary>
        private void setBeitragsVorgabeV1(string value)
        {
            if (value.Equals("Bruttoumwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV1(Beitragsvorgabe.BRUTTOUMWANDLUNG);
            }
            else if (value.Equals("Nettoumwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV1(Beitragsvorgabe.NETTOUMWANDLUNG);
            }
            else if (value.Equals("förderopt. Umwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV1(Beitragsvorgabe.FOERDEROPTIMIERUNG);
            }
            else if (value.Equals("Gesamtbeitrag p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV1(Beitragsvorgabe.GESAMTBEITRAG);
            }
            else
            {
                setErrorFields("Beitragsvorgabe1");
            }
        }

        private void setBeitragsVorgabeV2(string value)
        {
            if (value.Equals("Bruttoumwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV2(Beitragsvorgabe.BRUTTOUMWANDLUNG);
            }
            else if (value.Equals("Nettoumwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV2(Beitragsvorgabe.NETTOUMWANDLUNG);
            }
            else if (value.Equals("förderopt. Umwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV2(Beitragsvorgabe.FOERDEROPTIMIERUNG);
            }
            else if (value.Equals("Gesamtbeitrag p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV2(Beitragsvorgabe.GESAMTBEITRAG);
            }
            else
            {
                setErrorFields("Beitragsvorgabe2");
            }
        }

        private void setBeitragsVorgabeV3(string value)
        {
            if (value.Equals("Bruttoumwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV3(Beitragsvorgabe.BRUTTOUMWANDLUNG);
            }
            else if (value.Equals("Nettoumwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV3(Beitragsvorgabe.NETTOUMWANDLUNG);
            }
            else if (value.Equals("förderopt. Umwandlung p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV3(Beitragsvorgabe.FOERDEROPTIMIERUNG);
            }
            else if (value.Equals("Gesamtbeitrag p.M."))
            {
                mitarbeiter.setBeitragsvorgabeV3(Beitragsvorgabe.GESAMTBEITRAG);
            }
            else
            {
                setErrorFields("Beitragsvorgabe3");
            }
        }

        /// <summary>
        /// "nein" is a valid choice here and sets NEIN; any other unmatched text leaves the type
        /// unset and records "ProzentAGZuschussArt".
        /// </summary>
        private void setAGZuschussVLUmwandlung(string value)
        {
            if (value.Equals("VL-Gesamtbeitrag"))
            {
                mitarbeiter.setProzentAGZuschussArt(ProzentAGZuschussArt.VLGESAMTBEITRAG);
            }
            else if (value.Equals("VL-Arbeitnehmerbeitrag"))
            {
                mitarbeiter.setProzentAGZuschussArt(ProzentAGZuschussArt.VLARBEITNEHMERBEITRAG);
            }
            else if (value.Equals("nein"))
            {
                mitarbeiter.setProzentAGZuschussArt(ProzentAGZuschussArt.NEIN);
            }
            else
            {
                setErrorFields("ProzentAGZuschussArt");
            }
        }
    }
}
