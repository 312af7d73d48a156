/*
 * Holds one employee's scenario data for the BKV calculation: birth date, federal state, tax
 * attributes, monthly gross salary, kind of health insurance, PKV amounts and the GKV additional
 * contribution rate. Each value except Pflichtversorgung can be reached two ways, through
 * Java-style get/set methods and through C# properties. Both ways read and write the same private
 * fields, so a value set one way is seen the other way. BKVService reads these values through
 * IMitarbeiter and passes them into its social-insurance and wage-tax inputs. Creating an instance
 * needs an application context, because the constructor looks up the calculation year there.
 */
using System;
using Tool_Core.BKV.Model.Interfaces;
using EvraRia.Util;
using Common_Base_Calc.Types.Enums;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;

namespace Tool_Core.BKV.Model.Szenariodaten
{
    public class Mitarbeiter : IMitarbeiter
    {
        /// <summary>
        /// Gets a fresh value in the constructor, but setGuid and the Guid property can overwrite
        /// it, so two instances can end up with the same value.
        /// </summary>
        private String guid;
        private int id;
        /// <summary>
        /// The default birth date is 1 January 1980. BKVService and InputLohnsteuerBKV take age as
        /// the calculation year minus the birth year, so an unset employee is treated as that year
        /// minus 1980.
        /// </summary>
        private DateTimeJN geburtsdatum = new DateTimeJN(1980, 1, 1);
        /// <summary>
        /// Nullable and preset to NW. When InputLohnsteuerBKV is given this employee, it uses this
        /// value instead of the Bundesland passed to its constructor, and its getKRV result depends
        /// on it.
        /// </summary>
        private Bundesland? bundesland = Common_Base_Calc.Types.Enums.Bundesland.NW;
        private bool kirchensteuerpflichtig;
        private bool kinder;
        /// <summary>
        /// new decimal() is zero, so every unset amount in this class starts at 0.
        /// </summary>
        private decimal kinderfreibetrag = new decimal();
        private Lohnsteuerklasse lohnsteuerklasse;
        private decimal faktorF = new decimal();
        /// <summary>
        /// BKVService treats this as a monthly amount and multiplies it by 12 for its yearly
        /// totals.
        /// </summary>
        private decimal bruttogehalt = new decimal();
        /// <summary>
        /// Only employees set to GKV enter BKVService's totals. For any other value, berechneNetto
        /// subtracts beitragPKV instead of the GKV and PV employee shares.
        /// </summary>
        private Krankenversicherung krankenversicherung;
        private Pflichtversorgung? pflichtversorgung;
        private decimal beitragPKV = new decimal();
        private decimal abzugsfaehigPKV = new decimal();
        /// <summary>
        /// This field has no access modifier, so it is private like the others. The zero given here
        /// is replaced in the constructor.
        /// </summary>
        decimal zusatzBeitragGKV = new decimal();
        private decimal freibetrag = new decimal();
        private decimal hinzurechnungsbetrag = new decimal();
        private String errorFields;

        /// <summary>
        /// The constructor assigns a new GUID and loads the GKV additional contribution rate for
        /// the current calculation year.
        /// </summary>
        public Mitarbeiter()
        {
            guid = GuidUtilJN.getNewGuid();
            // Reads the year of the application context's calculation date, so AppContextProvider
            // must already hold a context when an employee is created. The rate can be changed
            // later with setZusatzBeitragGKV.
            zusatzBeitragGKV = KernparameterSV.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getZusatzBeitragGKV();
        }

        public void setId(int value)
        {
            this.id = value;
        }

        public int getId()
        {
            return id;
        }

        public void setGeburtsdatum(DateTimeJN value)
        {
            this.geburtsdatum = value;
        }

        public DateTimeJN getGeburtsdatum()
        {
            return geburtsdatum;
        }

        public void setBundesland(Bundesland? value)
        {
            this.bundesland = value;
        }

        public Bundesland? getBundesland()
        {
            return bundesland;
        }

        public void setKirchensteuerpflichtig(bool value)
        {
            this.kirchensteuerpflichtig = value;
        }

        public bool isKirchensteuerpflichtig()
        {
            return kirchensteuerpflichtig;
        }

        public void setKinder(bool value)
        {
            this.kinder = value;
        }

        public bool isKinder()
        {
            return kinder;
        }

        public void setKinderfreibetrag(decimal value)
        {
            this.kinderfreibetrag = value;
        }

        public decimal getKinderfreibetrag()
        {
            return kinderfreibetrag;
        }

        public void setLohnsteuerklasse(Lohnsteuerklasse value)
        {
            this.lohnsteuerklasse = value;
        }

        public Lohnsteuerklasse getLohnsteuerklasse()
        {
            return lohnsteuerklasse;
        }

        public void setFaktorF(decimal value)
        {
            this.faktorF = value;
        }

        public decimal getFaktorF()
        {
            return faktorF;
        }

        public void setBruttogehalt(decimal value)
        {
            this.bruttogehalt = value;
        }

        public decimal getBruttogehalt()
        {
            return bruttogehalt;
        }

        public void setKrankenversicherung(Krankenversicherung value)
        {
            this.krankenversicherung = value;
        }

        public Krankenversicherung getKrankenversicherung()
        {
            return krankenversicherung;
        }

        /// <summary>
        /// Pflichtversorgung is the only value set and read only through these methods; there is no
        /// matching property.
        /// </summary>
        public void setPflichtversorgung(Pflichtversorgung? value)
        {
            this.pflichtversorgung = value;
        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            return pflichtversorgung;
        }

        public void setBeitragPKV(decimal value)
        {
            this.beitragPKV = value;
        }

        public decimal getBeitragPKV()
        {
            return beitragPKV;
        }

        public void setAbzugsfaehigPKV(decimal value)
        {
            this.abzugsfaehigPKV = value;
        }

        public decimal getAbzugsfaehigPKV()
        {
            return abzugsfaehigPKV;
        }

        public void setFreibetrag(decimal value)
        {
            this.freibetrag = value;
        }

        public decimal getFreibetrag()
        {
            return freibetrag;
        }

        public void setHinzurechnungsbetrag(decimal value)
        {
            this.hinzurechnungsbetrag = value;
        }

        public decimal getHinzurechnungsbetrag()
        {
            return hinzurechnungsbetrag;
        }

        public void setErrorFields(String value)
        {
            this.errorFields = value;
        }

        public String getErrorFields()
        {
            return errorFields;
        }

        public string getGuid()
        {
            return guid;
        }

        public void setGuid(string value)
        {
            guid = value;
        }

        public void setZusatzBeitragGKV(decimal value)
        {
            zusatzBeitragGKV = value;
        }

        public decimal getZusatzBeitragGKV()
        {
            return zusatzBeitragGKV;
        }

        /// <summary>
        /// These properties wrap the same fields as the methods above. From Freibetrag onward, some
        /// properties call the get/set methods instead of using the field directly. The result is
        /// the same, because those methods only assign or return the field.
        /// </summary>
        public int Id
        {
            get { return id; }
            set { this.id = value; }
        }

        public DateTimeJN Geburtsdatum
        {
            get { return geburtsdatum; }
            set { this.geburtsdatum = value; }
        }

        public Bundesland? Bundesland
        {
            get { return bundesland; }
            set { this.bundesland = value; }
        }
        public bool Kirchensteuerpflichtig
        {
            get { return kirchensteuerpflichtig; }
            set { this.kirchensteuerpflichtig = value; }
        }
        public bool Kinder
        {
            get { return kinder; }
            set { this.kinder = value; }
        }

        public decimal Kinderfreibetrag
        {
            get { return kinderfreibetrag; }
            set { this.kinderfreibetrag = value; }
        }
        public Lohnsteuerklasse Lohnsteuerklasse
        {
            get { return lohnsteuerklasse; }
            set { this.lohnsteuerklasse = value; }
        }
        public decimal FaktorF
        {
            get { return faktorF; }
            set { this.faktorF = value; }
        }
        public decimal Bruttogehalt
        {
            get { return bruttogehalt; }
            set { this.bruttogehalt = value; }
        }
        public Krankenversicherung Krankenversicherung
        {
            get { return krankenversicherung; }
            set { this.krankenversicherung = value; }
        }

        public decimal BeitragPKV
        {
            get { return beitragPKV; }
            set { this.beitragPKV = value; }
        }

        public decimal AbzugsfaehigPKV
        {
            get { return abzugsfaehigPKV; }
            set { this.abzugsfaehigPKV = value; }
        }

        public decimal Freibetrag
        {
            get { return getFreibetrag(); }
            set { setFreibetrag(value); }
        }

        public decimal Hinzurechnungsbetrag
        {
            get { return getHinzurechnungsbetrag(); }
            set { setHinzurechnungsbetrag(value); }
        }

        public String ErrorFields
        {
            get { return getErrorFields(); }
            set { setErrorFields(value); }
        }

        public String Guid
        {
            get { return getGuid(); }
            set { setGuid(value); }
        }

        public decimal ZusatzBeitragGKV
        {
            get { return zusatzBeitragGKV; }
            set { this.zusatzBeitragGKV = value; }
        }
    }
}
