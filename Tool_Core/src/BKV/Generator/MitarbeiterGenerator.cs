/*
 * Turns a table of spreadsheet-like rows into IMitarbeiter objects. generateMitarbeiter reads row
 * 0 as a header and maps each recognised caption to its column index through initIndexes. It then
 * fills one new Mitarbeiter per following row via generateSingleMitarbeiter. That method stores
 * the current employee in the mitarbeiter field, and every parsing helper and setErrorFields
 * writes into that field, so one instance handles one row at a time. A cell that cannot be read or
 * fails a check gets a fallback value, and its field name is appended to the employee's error
 * string.
 */
using System;
using System.Collections.Generic;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using EvraRia.Util;
using Tool_Core.BKV.Model.Interfaces;
using Tool_Core.BKV.Model.Szenariodaten;
using Common_Base.Application;

namespace Tool_Core.BKV.Generator
{
    public class MitarbeiterGenerator
    {
        protected static readonly ILog LOG = LogManager.getLogger(typeof(MitarbeiterGenerator));

        /// <summary>
        /// Maps each recognised column to its index in the header row. initIndexes fills it and it
        /// is not cleared between calls, so a later generateMitarbeiter keeps earlier mappings and
        /// only adds columns not yet present.
        /// </summary>
        private readonly IDictionary<EnumIndexTable, int> indexTable = new Dictionary<EnumIndexTable, int>();

        /// <summary>
        /// Exact header captions, compared after trimming, that identify each column. They are
        /// shared by all instances and filled once by the static constructor.
        /// </summary>
        private static readonly IDictionary<EnumIndexTable, String> STRINGTABLE = new Dictionary<EnumIndexTable, String>();

        /// <summary>
        /// Employee currently being filled. It is assigned at the start of
        /// generateSingleMitarbeiter and read by every set helper and by setErrorFields.
        /// </summary>
        private IMitarbeiter mitarbeiter;

        /// <summary>
        /// State used when the cell text matches no known name. It can be changed through
        /// setDefaultBundesland before generating.
        /// </summary>
        private Bundesland defaultBundesland = Bundesland.Bayern;

        static MitarbeiterGenerator()
        {
            STRINGTABLE.Add(EnumIndexTable.LAUFENDENUMMER, "lfd. Nr.");
            STRINGTABLE.Add(EnumIndexTable.GEBURTSTDATUM, "Geburtsdatum");
            STRINGTABLE.Add(EnumIndexTable.BUNDESLAND, "Bundesland");
            STRINGTABLE.Add(EnumIndexTable.KIRCHENSTEUERPFLICHT, "Kirchensteuerpflicht");
            STRINGTABLE.Add(EnumIndexTable.KINDER, "Kinder");
            STRINGTABLE.Add(EnumIndexTable.KINDERFREIBETRAG, "Kinderfreibetrag");
            STRINGTABLE.Add(EnumIndexTable.LOHNSTEUERKLASSE, "Lohnsteuerklasse");
            STRINGTABLE.Add(EnumIndexTable.FAKTORLOHNSTEUERKLASSEIV, "Faktor Lohnsteuerklasse IV");
            STRINGTABLE.Add(EnumIndexTable.AKTUELLESBRUTTOGEHALT, "Monats-Bruttogehalt");
            STRINGTABLE.Add(EnumIndexTable.FREIBETRAG, "Freibetrag");
            STRINGTABLE.Add(EnumIndexTable.HINZURECHNUNGSBETRAG, "Hinzurechnungsbetrag");
            STRINGTABLE.Add(EnumIndexTable.KRANKENVERSICHERUNGSSTATUS, "KV-Status");
            STRINGTABLE.Add(EnumIndexTable.BEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG, "Privater KV-/PV-Beitrag");
            STRINGTABLE.Add(EnumIndexTable.STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG, "abzugsfähiger privater KV-/PV-Beitrag");
        }

        public void setDefaultBundesland(Bundesland bundesland)
        {
            this.defaultBundesland = bundesland;            
        }

        /// <summary>
        /// Every header cell gets a chance to match; cells that match nothing are ignored.
        /// </summary>
        protected void initializeIndexTable(IListJN<Object> firstRow)
        {
            for (int i = 0; i < firstRow.size(); i++)
            {
                String value = getStringValue(firstRow.get(i));
                this.initIndexes(value, i);
            }
        }

        /// <summary>
        /// Compares the trimmed caption case-sensitively with each STRINGTABLE entry. If two
        /// columns carry the same caption, the first keeps the mapping, because the key is only
        /// added once. Returns whether the caption was recognised, and is virtual so a subclass can
        /// recognise further captions.
        /// </summary>
        protected virtual bool initIndexes(String value, int index)
        {
            foreach (KeyValuePair<EnumIndexTable, String> pair in STRINGTABLE)
            {
                if (pair.Value.Equals(value))
                {
                    if (!indexTable.ContainsKey(pair.Key))
                    {
                        indexTable.Add(pair.Key, index);
                    }
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Expects row 0 to be the header and every later row to be one employee. With no rows, or
        /// with only a header, the result is empty. A column missing from the header leaves that
        /// property unset on every employee.
        /// </summary>
        public IListJN<IMitarbeiter> generateMitarbeiter(IListJN<IListJN<Object>> data)
        {
            if (data.size() > 0)
            {
                this.initializeIndexTable(data.get(0));
            }

            IListJN<IMitarbeiter> mitarbeiterList = new ListJN<IMitarbeiter>();

            // Starts at 1 to skip the header row.
            for (int i = 1; i < data.size(); i++)
            {
                IListJN<Object> row = data.get(i);
                IMitarbeiter mitarbeiter = new Mitarbeiter();
                this.generateSingleMitarbeiter(row, mitarbeiter);
                mitarbeiterList.add(mitarbeiter);
            }

            return mitarbeiterList;
        }

        /// <summary>
        /// Each property is set only if its column was found in the header. Where a converter
        /// returns null for an unreadable cell, 0 is stored instead. For example, an unreadable
        /// Bruttogehalt becomes 0 and adds "Bruttogehalt;" to the error string.
        /// </summary>
        protected void generateSingleMitarbeiter(IListJN<Object> row, IMitarbeiter mitarbeiter1)
        {
            mitarbeiter = mitarbeiter1;
            if (indexTable.ContainsKey(EnumIndexTable.LAUFENDENUMMER))
            {
                // A cell that does not convert to an integer marks "Id" and stores 0.
                int? id = getIntegerValue(row.get(indexTable[EnumIndexTable.LAUFENDENUMMER]), "Id");
                mitarbeiter.setId(id == null ? 0 : id.Value);
            }
            if (indexTable.ContainsKey(EnumIndexTable.GEBURTSTDATUM))
            {
                mitarbeiter.setGeburtsdatum(getGeburtsdatum(row.get(indexTable[EnumIndexTable.GEBURTSTDATUM])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.BUNDESLAND))
            {
                this.setBundesland(getStringValue(row.get(indexTable[EnumIndexTable.BUNDESLAND])));
            }
            if (indexTable.ContainsKey(EnumIndexTable.KIRCHENSTEUERPFLICHT))
            {
                mitarbeiter.setKirchensteuerpflichtig(getBoolValue(row.get(indexTable[EnumIndexTable.KIRCHENSTEUERPFLICHT]), "Kirchensteuerpflichtig"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.KINDER))
            {
                mitarbeiter.setKinder(getBoolValue(row.get(indexTable[EnumIndexTable.KINDER]), "Kinder"));
            }
            if (indexTable.ContainsKey(EnumIndexTable.KINDERFREIBETRAG))
            {
                // The null error name means getDecimalValue marks nothing itself, so
                // setKinderfreibetrag records the error once under its own name.
                this.setKinderfreibetrag(getDecimalValue(row.get(indexTable[EnumIndexTable.KINDERFREIBETRAG]), null, false));
            }
            if (indexTable.ContainsKey(EnumIndexTable.LOHNSTEUERKLASSE))
            {
                this.setLohnsteuerklasse(row.get(indexTable[EnumIndexTable.LOHNSTEUERKLASSE]));
            }
            if (indexTable.ContainsKey(EnumIndexTable.FAKTORLOHNSTEUERKLASSEIV))
            {
                this.setFaktorF(getDecimalValue(row.get(indexTable[EnumIndexTable.FAKTORLOHNSTEUERKLASSEIV]), null, false));
            }
            if (indexTable.ContainsKey(EnumIndexTable.AKTUELLESBRUTTOGEHALT))
            {
                decimal? brutto = getDecimalValue(row.get(indexTable[EnumIndexTable.AKTUELLESBRUTTOGEHALT]), "Bruttogehalt", true);
                mitarbeiter.setBruttogehalt(brutto == null ? 0 : brutto.Value);
            }
            if (indexTable.ContainsKey(EnumIndexTable.FREIBETRAG))
            {
                decimal? freibetrag = getDecimalValue(row.get(indexTable[EnumIndexTable.FREIBETRAG]), "Freibetrag", true);
                mitarbeiter.setFreibetrag(freibetrag == null ? 0 : freibetrag.Value);
            }
            if (indexTable.ContainsKey(EnumIndexTable.HINZURECHNUNGSBETRAG))
            {
                decimal? hinzurechnungsbetrag = getDecimalValue(row.get(indexTable[EnumIndexTable.HINZURECHNUNGSBETRAG]), "Hinzurechnungsbetrag", true);
                mitarbeiter.setHinzurechnungsbetrag(hinzurechnungsbetrag == null ? 0 : hinzurechnungsbetrag.Value);
            }
            if (indexTable.ContainsKey(EnumIndexTable.KRANKENVERSICHERUNGSSTATUS))
            {
                this.setKrankenversicherung(row.get(indexTable[EnumIndexTable.KRANKENVERSICHERUNGSSTATUS]));
            }
            if (indexTable.ContainsKey(EnumIndexTable.BEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG))
            {
                decimal? beitragPKV = getDecimalValue(row.get(indexTable[EnumIndexTable.BEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG]), "BeitragPKV", true);
                mitarbeiter.setBeitragPKV(beitragPKV == null ? 0 : beitragPKV.Value);
            }
            if (indexTable.ContainsKey(EnumIndexTable.STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG))
            {
                decimal? abzugsfaehigPKV = getDecimalValue(row.get(indexTable[EnumIndexTable.STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG]), "AbzugsfaehigPKV", true);
                mitarbeiter.setAbzugsfaehigPKV(abzugsfaehigPKV == null ? 0 : abzugsfaehigPKV.Value);
            }
        }

        /// <summary>
        /// Accepts 0 to 1 with at most three decimal places. 0.875 scales to 875 and passes, while
        /// 0.8755 scales to 875.5, differs from its integer part and is replaced by 0. A missing or
        /// unreadable value is replaced by 1. Both cases mark "FaktorF".
        /// </summary>
        private void setFaktorF(decimal? value)
        {
            if (value == null)
            {
                value = 1;
                this.setErrorFields("FaktorF");
            }
            else if ((int)((value * 1000)) != (value * 1000) || value > 1 || value < 0)
            {
                value = 0;
                this.setErrorFields("FaktorF");
            }

            mitarbeiter.setFaktorF(value.Value);
        }

        /// <summary>
        /// Allows 0 to 8 in steps of 0.5. 1.5 % 0.5 is 0 and passes, while 1.3 % 0.5 is 0.3 and is
        /// replaced by 0, as is null.
        /// </summary>
        private void setKinderfreibetrag(decimal? value)
        {
            if (value == null || value < 0 || value > 8 || (value % 0.5M) > 0)
            {
                value = 0;
                this.setErrorFields("Kinderfreibetrag");
            }

            mitarbeiter.setKinderfreibetrag(value.Value);
        }

        /// <summary>
        /// Compares the trimmed text case-sensitively with each state name. Any other text,
        /// including an empty cell, keeps defaultBundesland and marks "Bundesland".
        /// </summary>
        private void setBundesland(String value)
        {
            Bundesland aBundesland = defaultBundesland;
            if (value.Equals("Baden-Württemberg"))
                aBundesland = Bundesland.BadenWuerttemberg;
            else if (value.Equals("Bayern"))
                aBundesland = Bundesland.Bayern;
            else if (value.Equals("Berlin (West)"))
                aBundesland = Bundesland.BerlinWest;
            else if (value.Equals("Brandenburg"))
                aBundesland = Bundesland.Brandenburg;
            else if (value.Equals("Bremen"))
                aBundesland = Bundesland.Bremen;
            else if (value.Equals("Hamburg"))
                aBundesland = Bundesland.Hamburg;
            else if (value.Equals("Hessen"))
                aBundesland = Bundesland.Hessen;
            else if (value.Equals("Mecklenburg-Vorpommern"))
                aBundesland = Bundesland.MecklenburgVorpommern;
            else if (value.Equals("Niedersachsen"))
                aBundesland = Bundesland.Niedersachsen;
            else if (value.Equals("Nordrhein-Westfalen"))
                aBundesland = Bundesland.NordrheinWestfalen;
            else if (value.Equals("Rheinland-Pfalz"))
                aBundesland = Bundesland.RheinlandPfalz;
            else if (value.Equals("Saarland"))
                aBundesland = Bundesland.Saarland;
            else if (value.Equals("Sachsen"))
                aBundesland = Bundesland.Sachsen;
            else if (value.Equals("Sachsen-Anhalt"))
                aBundesland = Bundesland.SachsenAnhalt;
            else if (value.Equals("Schleswig-Holstein"))
                aBundesland = Bundesland.SchleswigHolstein;
            else if (value.Equals("Thüringen"))
                aBundesland = Bundesland.Thueringen;
            else if (value.Equals("Berlin (Ost)"))
                aBundesland = Bundesland.BerlinOst;
            else
                this.setErrorFields("Bundesland");

            mitarbeiter.setBundesland(aBundesland);
        }

        /// <summary>
        /// Only "privat" and "gesetzlich" are accepted, case-sensitively. Anything else falls back
        /// to Gesetzlich and marks an error.
        /// </summary>
        private void setKrankenversicherung(Object value)
        {
            String stringValue = getStringValue(value);
            Krankenversicherung krankenversicherung = Krankenversicherung.Gesetzlich;
            if (stringValue.Equals("privat"))
                krankenversicherung = Krankenversicherung.Privat;
            else if (!stringValue.Equals("gesetzlich"))
                this.setErrorFields("Krankenversicherung");
            mitarbeiter.setKrankenversicherung(krankenversicherung);
        }

        private void setLohnsteuerklasse(Object value)
        {
            Lohnsteuerklasse aLohnsteuerklasse;
            String stringValue = getStringValue(value);
            switch (stringValue.ToUpper())
            {
                case "I":
                case "1":
                    aLohnsteuerklasse = Lohnsteuerklasse.I;
                    break;
                case "II":
                case "2":
                    aLohnsteuerklasse = Lohnsteuerklasse.II;
                    break;
                case "III":
                case "3":
                    aLohnsteuerklasse = Lohnsteuerklasse.III;
                    break;
                case "IV":
                case "4":
                    aLohnsteuerklasse = Lohnsteuerklasse.IV;
                    break;
                case "V":
                case "5":
                    aLohnsteuerklasse = Lohnsteuerklasse.V;
                    break;
                case "VI":
                case "6":
                    aLohnsteuerklasse = Lohnsteuerklasse.VI;
                    break;
                default:
                    aLohnsteuerklasse = Lohnsteuerklasse.I;
                    this.setErrorFields("Lohnsteuerklasse");
                    break;
            }
            mitarbeiter.setLohnsteuerklasse(aLohnsteuerklasse);
        }

        /// <summary>
        /// Converts with Convert.ToDecimal, so null gives 0 and strings are parsed in the current
        /// culture. On failure it logs, marks errorField and returns null. With minimumNull, a
        /// negative result is marked and clamped to 0, so -50 becomes 0.
        /// </summary>
        private decimal? getDecimalValue(Object value, String errorField, bool minimumNull)
        {
            decimal decimalValue;
            try
            {
                decimalValue = Convert.ToDecimal(value);
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in Decimal", e);
                this.setErrorFields(errorField);
                return null;
            }

            if (minimumNull && decimalValue < 0)
            {
                this.setErrorFields(errorField);
                decimalValue = 0;
            }

            return decimalValue;
        }

        /// <summary>
        /// Returns 0 on failure without marking an error; getGeburtsdatum treats that 0 as an
        /// invalid date.
        /// </summary>
        private double getDoubleValue(Object value)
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
        /// "ja" gives true and "nein" gives false. Any other text, compared case-sensitively, gives
        /// false and marks errorField.
        /// </summary>
        private bool getBoolValue(Object value, String errorField)
        {
            String stringValue = getStringValue(value);
            if (stringValue.Equals("ja"))
                return true;
            if (!stringValue.Equals("nein"))
                this.setErrorFields(errorField);
            return false;
        }

        /// <summary>
        /// DateTime cells and strings go through Convert.ToDateTime. Any other value is read as a
        /// number, with 0 counting as missing, and turned into a date by DateTimeJN.fromODate.
        /// Every failure marks "Geburtsdatum" and returns the fixed fallback date.
        /// </summary>
        private DateTimeJN getGeburtsdatum(Object value)
        {
            DateTimeJN datetimeValue;
            try
            {
                if (value.GetType() == typeof(DateTime))
                {
                    DateTime dateTime = Convert.ToDateTime(value);
                    datetimeValue = new DateTimeJN();
                    datetimeValue.setDateTime(dateTime);                    
                }
                else if (value.GetType() == typeof(String))
                {
                    DateTime dateTime = Convert.ToDateTime(value);
                    datetimeValue = new DateTimeJN();
                    datetimeValue.setDateTime(dateTime);                    
                }
                else
                {
                    double doubleValue = this.getDoubleValue(value);
                    if (doubleValue == 0)
                    {
                        this.setErrorFields("Geburtsdatum");
                        return new DateTimeJN(1980, 1, 1);
                    }
                    else
                    {
                        datetimeValue = DateTimeJN.fromODate(doubleValue);
                    }
                }
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in DateTimeJN", e);
                this.setErrorFields("Geburtsdatum");
                datetimeValue = new DateTimeJN(1980, 1, 1);
            }
            // Accepts only birth dates no later than the calculation date and not earlier than the
            // same month and day 79 years before the calculation year. With calculation year Y, a
            // birthday on that day in Y − 79 passes, while one in Y − 80 is rejected.
            if (datetimeValue != null)
            {
                DateTimeJN dateTime = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), datetimeValue.getMonth(), datetimeValue.getDay());
                dateTime = dateTime.addYears(-79);
                if (datetimeValue.compareTo(AppContextProvider.getApplicationContext().getBerechnungsdatum()) > 0 ||
                    datetimeValue.compareDate(dateTime) < 0)
                {
                    this.setErrorFields("Geburtsdatum");
                    return new DateTimeJN(1980, 1, 1);
                }
            }
            else
            {
                this.setErrorFields("Geburtsdatum");
                datetimeValue = new DateTimeJN(1980, 1, 1);
            }
            return datetimeValue;
        }

        /// <summary>
        /// Convert.ToString turns null into an empty string, so callers always compare against
        /// trimmed, non-null text.
        /// </summary>
        private String getStringValue(Object value)
        {
            return Convert.ToString(value).Trim();
        }

        /// <summary>
        /// Convert.ToInt32 rounds fractional numbers, so a spreadsheet value of 7.0 gives 7. A
        /// failure logs, marks errorField and returns null.
        /// </summary>
        private int? getIntegerValue(Object value, String errorField)
        {
            try
            {
                return Convert.ToInt32(value);
            }
            catch (Exception e)
            {
                LOG.info("Fehler bei der Convertierung in Integer", e);
                this.setErrorFields(errorField);
                return null;
            }
        }

        /// <summary>
        /// Appends the field name and a semicolon to the employee's error string, giving for
        /// example "Kinder;Bundesland;". A null or empty name adds nothing, which lets callers skip
        /// marking.
        /// </summary>
        private void setErrorFields(String errorField)
        {
            if (!String.IsNullOrEmpty(errorField))
            {
                mitarbeiter.setErrorFields(mitarbeiter.getErrorFields() + errorField + ";");
            }
        }
    }
}
