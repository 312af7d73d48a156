/*
 * Holds the customer-specific model objects of one BIO scenario: the point distribution, the
 * products SKV, GFV, RLS and BUS, the risk areas (accident, daily sickness benefit, incapacity,
 * care case) with their Umsetzung records, and the chosen occupation names. The lifecycle runs in
 * a fixed order: initSzenario creates every object, initKunde hands the customer to them and
 * applies defaults, addEvents forwards each object's change event to doDataChangedEvent, and
 * removeEvents and deinitSzenario undo this. setBeruf derives the GFV/SKV occupation from the BU
 * occupation through a shared OccupationList. setLaufzeitAngepasst derives product terms and end
 * ages from the age at start and the retirement age. The getSumme methods total limits over the
 * products flagged for implementation.
 */
using System;
using System.Linq;
using EvnoTo.BIO.Model.Szenariodaten;
using EvnoTo.BIO.Model.SzenarioDaten.Biometriebepunktung;
using EvnoTo.BIO.Types.Enum;
using Common_Core.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using System.Xml.XPath;
using System.Xml.Xsl;
using System.Xml.Serialization;
using System.Xml.Schema;
using Common_Base_Calc.Types.Enums;
using Common_Base;
using EvnoTo.Model.Einstellungen;
using EvnoTo.Provider;
using SyraNor.Quotes.QuariNia.Contacts;
using ContactEnums = SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;

namespace EvnoTo.BIO.Model.SzenarioDaten
{
    /// <summary>
    /// initKunde, addEvents and removeEvents dereference the model fields without null checks, so
    /// initSzenario must have run first and deinitSzenario must not have run since.
    /// </summary>
    public class BIOSzenario : Szenario
    {
        /// <summary>
        /// Created once per instance and never reset, not even by deinitSzenario; setBeruf uses it
        /// to map a BU occupation to its GFV/SKV counterpart and to check that the counterpart
        /// exists.
        /// </summary>
        private readonly OccupationList occupcationList = new OccupationList();
               #region variables

        private PunkteVerteilung punkteverteilung;
	
        /// <summary>
        /// Starts as an empty string rather than null because isRentnerKindSchueler and
        /// isRentnerKindSchuelerStudent call Equals on it directly; it must not be null when those
        /// run.
        /// </summary>
        private string berufGFVSKV = String.Empty;
		/// <summary>
		/// The BU Worksheet (BUSheetHelper) reads the self-chosen activity name through the 
		/// Model; the modifications to accommodate the self-chosen activity do not land in the Model 
		/// because they are made directly in VALBEREL.BUSBeruf. Furthermore, placing GFV and SKV completely 
		/// in the model brings about more problems than it solves, and makes refactoring in the few 
		/// cases in which we need to revert to the original activity more difficult. Therefore, we 
		/// store the BU activity name here.
		/// </summary>
		private String berufBU = String.Empty;
        private SKV skv;
        private GFV gfv;
        private RLS rls;
        private BUS bus;
        private VersorgungslueckePflegefall versorgungslueckePflegefall;
        private Pflegefall_I pflegefall_I;
        private Unfall unfall;
        private Krankentagegeld krankentagegeld;
        private Erwerbsunfaehigkeit erwerbsunfaehigkeit;
        private Arbeitskraftabsicherung arbeitskraftabsicherung;
        private Umsetzung umsetzungUnfall;
        private Umsetzung umsetzungEU;
        private Umsetzung umsetzungKrankentagegeld;
        private UmsetzungPflegefall umsetzungPflegefallI;
        private AbwuenscheLuecke abwuenscheLuecke;
        private ArbeitskraftabsicherungEinstellungen arbeitskraftabsicherungEinstellungen;

        /// <summary>
        /// Plain stored index with no change notification; nothing else in this class reads it.
        /// </summary>
        private int selectedIndexBeruf = 0;
        private EnumPflegestufe selectedPflegestufe;
        /// <summary>
        /// Set only through setBerufeAngepasst or the BerufeAngepasst property, neither of which
        /// raises a change event.
        /// </summary>
        bool berufeAngepasst = false;

		#endregion variables
        
        /// <summary>
        /// Raises the change event only when the stored value really changes: "" to "Student"
        /// fires, "Student" to "Student" does not, null to "" does not, and "" to null does fire
        /// because the old value is compared with Equals.
        /// </summary>
        public void setBerufGFVSKV(String value)
        {
            String tmp = berufGFVSKV;
            berufGFVSKV = value;
            if ((tmp != null && !tmp.Equals(berufGFVSKV)) || (tmp == null && !String.IsNullOrEmpty(berufGFVSKV)))
            {
                doDataChangedEvent();
            }
        }

        public String getBerufGFVSKV()
        {
            return berufGFVSKV;
        }

        /// <summary>
        /// Same change check as setBerufGFVSKV, applied to the BU occupation name that setBeruf
        /// writes first.
        /// </summary>
        public void setBerufBU(String value)
        {
            String tmp = berufBU;
            berufBU = value;
            if ((tmp != null && !tmp.Equals(berufBU)) || (tmp == null && !String.IsNullOrEmpty(berufBU)))
            {
                doDataChangedEvent();
            }
        }

        public String getBerufBU()
        {
            return berufBU;
        }

        /// <summary>
        /// This and the other object setters only swap the reference and raise no event. Handlers
        /// registered in addEvents stay on the old object, so a replacement gets no forwarding
        /// until addEvents runs again for it.
        /// </summary>
        public void setPunkteverteilung(PunkteVerteilung value)
        {
            punkteverteilung = value;
        }

        public PunkteVerteilung getPunkteverteilung()
        {
            return punkteverteilung;
        }

        public void setSKV(SKV value)
        {
            skv = value;
        }

        public SKV getSKV()
        {
            return skv;
        }

        public void setGFV(GFV value)
        {
            gfv = value;
        }

        public GFV getGFV()
        {
            return gfv;
        }

        public void setRLS(RLS value)
        {
            rls = value;
        }

        public RLS getRLS()
        {
            return rls;
        }

        public void setBUS(BUS value)
        {
            bus = value;
        }

        public BUS getBUS()
        {
            return bus;
        }

        public void setVersorgungslueckePflegefall(VersorgungslueckePflegefall value)
        {
            versorgungslueckePflegefall = value;
        }

        public VersorgungslueckePflegefall getVersorgungslueckePflegefall()
        {
            return versorgungslueckePflegefall;
        }

        public void setPflegefall_I(Pflegefall_I value)
        {
            pflegefall_I = value;
        }

        public Pflegefall_I getPflegefall_I()
        {
            return pflegefall_I;
        }

        public void setUnfall(Unfall value)
        {
            unfall = value;
        }

        public Unfall getUnfall()
        {
            return unfall;
        }

        public void setKrankentagegeld(Krankentagegeld value)
        {
            krankentagegeld = value;
        }

        public Krankentagegeld getKrankentagegeld()
        {
            return krankentagegeld;
        }

        public void setErwerbsunfaehigkeit(Erwerbsunfaehigkeit value)
        {
            erwerbsunfaehigkeit = value;
        }

        public Erwerbsunfaehigkeit getErwerbsunfaehigkeit()
        {
            return erwerbsunfaehigkeit;
        }

        public void setArbeitskraftabsicherung(Arbeitskraftabsicherung value)
        {
            arbeitskraftabsicherung = value;
        }

        public Arbeitskraftabsicherung getArbeitskraftabsicherung()
        {
            return arbeitskraftabsicherung;
        }

        public void setUmsetzungUnfall(Umsetzung value)
        {
            umsetzungUnfall = value;
        }

        public Umsetzung getUmsetzungUnfall()
        {
            return umsetzungUnfall;
        }

        public void setUmsetzungKrankentagegeld(Umsetzung value)
        {
            umsetzungKrankentagegeld = value;
        }

        public Umsetzung getUmsetzungKrankentagegeld()
        {
            return umsetzungKrankentagegeld;
        }

        public void setUmsetzungEu(Umsetzung value)
        {
            umsetzungEU = value;
        }

        public Umsetzung getUmsetzungEu()
        {
            return umsetzungEU;
        }

        public void setUmsetzungPflegefallI(UmsetzungPflegefall value)
        {
            umsetzungPflegefallI = value;
        }

        public UmsetzungPflegefall getUmsetzungPflegefallI()
        {
            return umsetzungPflegefallI;
        }

        public void setSelectedIndexBeruf(int value)
        {
            selectedIndexBeruf = value;
        }

        public int getSelectedIndexBeruf()
        {
            return selectedIndexBeruf;
        }

        public void setAbwuenscheLuecke(AbwuenscheLuecke value)
        {
            abwuenscheLuecke = value;
        }

        public AbwuenscheLuecke getAbwuenscheLuecke()
        {
            return abwuenscheLuecke;
        }

        /// <summary>
        /// Unlike the occupation setters, this fires doDataChangedEvent on every call, even when
        /// the same care level is set again.
        /// </summary>
        public void setSelectedPflegestufe(EnumPflegestufe value)
        {
            selectedPflegestufe = value;
            doDataChangedEvent();
        }

        public EnumPflegestufe getSelectedPflegestufe()
        {
            return selectedPflegestufe;
        }

        public void setBerufeAngepasst(bool value)
        {
            berufeAngepasst = value;
        }

        public bool isBerufeAngepasst()
        {
            return berufeAngepasst;
        }

        /// <summary>
        /// Extends isRentnerKindSchueler by an exact, case-sensitive comparison of the GFV/SKV
        /// occupation with "Student".
        /// </summary>
        public bool isRentnerKindSchuelerStudent()
        {
            return (isRentnerKindSchueler() ||
                   getBerufGFVSKV().Equals("Student"));
        }

        /// <summary>
        /// True for pensioners and young children (see isRentnerKind) or when the GFV/SKV
        /// occupation is exactly "Schüler".
        /// </summary>
        public bool isRentnerKindSchueler()
        {
            return(isRentnerKind()  || 
                    getBerufGFVSKV().Equals("Schüler"));
        }

        /// <summary>
        /// Looser than the GFV/SKV checks: the BU name only has to start with "Schüler" or contain
        /// "Student" anywhere, or the BUS education level must be Student. getBerufBU must not
        /// return null and BUS must be set. StartsWith with a single string argument compares using
        /// the current culture, while Contains compares ordinally.
        /// </summary>
        public bool isBusSchuelerOderStudent()
        {
            Boolean result = false;
            string buBeruf = getBerufBU();
            if (buBeruf.StartsWith("Schüler")
                    || buBeruf.Contains("Student")
                    || (getBUS().getEducation() == ContactEnums.EducationLevels.Student))
            {
                result = true;
            }
            return result;
        }

        /// <summary>
        /// True when the customer's occupational group is Rentner or the age is 5 or less; for
        /// example, age 5 gives true and age 6 gives false unless the group is Rentner.
        /// </summary>
        public bool isRentnerKind(){
            return (getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Rentner)
                        || (getKunde().getInteressent().getAlter() <= 5);

        }

        /// <summary>
        /// Passes the customer to each model object before the defaults are applied, since the
        /// default step reads the customer's occupational group. The Umsetzung objects are not
        /// handed the customer here.
        /// </summary>
        public override void initKunde()
        {
            punkteverteilung.setKunde(getKunde());
            unfall.setKunde(getKunde());
            krankentagegeld.setKunde(getKunde());
            skv.setKunde(getKunde());
            gfv.setKunde(getKunde());
            rls.setKunde(getKunde());
            bus.setKunde(getKunde());
            erwerbsunfaehigkeit.setKunde(getKunde());
            arbeitskraftabsicherung.setKunde(getKunde());
            abwuenscheLuecke.setKunde(getKunde());
            versorgungslueckePflegefall.setKunde(getKunde());
            pflegefall_I.setKunde(getKunde());
            // With both flags false only the Rentner step runs, which may set the GFV/SKV
            // occupation to "Rentner" and so raise a change event.
            setDefaultAbsicherungZurueck(false, false);
            arbeitskraftabsicherungEinstellungen.setKunde(getKunde());
            base.initKunde();
        }
        /// <summary>
        /// Runs the base initialisation first, then replaces every model object with a fresh
        /// instance, which discards any earlier state. The settings come from the provider rather
        /// than a constructor.
        /// </summary>
        protected override void initSzenario()
        {
            base.initSzenario();
            punkteverteilung = new PunkteVerteilung();
            skv = new SKV();
            gfv = new GFV();
            rls = new RLS();
            bus = new BUS();
            versorgungslueckePflegefall = new VersorgungslueckePflegefall();
            pflegefall_I = new Pflegefall_I();
            unfall = new Unfall();
            krankentagegeld = new Krankentagegeld();
            erwerbsunfaehigkeit = new Erwerbsunfaehigkeit();
            arbeitskraftabsicherung = new Arbeitskraftabsicherung();
            umsetzungUnfall = new Umsetzung();
            // Goes through the setter, which only assigns, so this has the same effect as the
            // direct assignments around it.
            setUmsetzungEu(new Umsetzung());
            umsetzungKrankentagegeld = new Umsetzung();
            umsetzungPflegefallI = new UmsetzungPflegefall();
            abwuenscheLuecke = new AbwuenscheLuecke();
            arbeitskraftabsicherungEinstellungen = ArbeitskraftabsicherungEinstellungenProvider.GetEinstellungenArbeitskraftabsicherung();
        }

        /// <summary>
        /// setzt alle Daten auf Default zurueck, wird beim Setzen des Kundendatens aufgerufen
        /// </summary>
        /// <param name="changeEducationLevel"></param>
        /// <param name="changeUmsetzung"></param>
        public void setDefaultAbsicherungZurueck(Boolean changeEducationLevel, Boolean changeUmsetzung)
        {
            // Resets the implementation state to defaults: it clears the implement flags and the
            // "default changed" markers on the four Umsetzung records and the four products, and
            // it restores the SKV and RLS parameters.
            if (changeUmsetzung)
            {
                umsetzungUnfall.setUmsetzen(false);
                umsetzungKrankentagegeld.setUmsetzen(false);
                umsetzungPflegefallI.setUmsetzen(false);
                umsetzungEU.setUmsetzen(false);
                umsetzungUnfall.setDefaultUmgesetzteAbsicherungGeandert(false);
                umsetzungUnfall.setDefaultUmsetzungSetzenGeandert(false);
                umsetzungKrankentagegeld.setDefaultUmgesetzteAbsicherungGeandert(false);
                umsetzungKrankentagegeld.setDefaultUmsetzungSetzenGeandert(false);
                umsetzungPflegefallI.setDefaultUmgesetzteAbsicherungGeandert(false);
                umsetzungPflegefallI.setDefaultUmsetzungSetzenGeandert(false);
                umsetzungEU.setDefaultUmgesetzteAbsicherungGeandert(false);
                umsetzungEU.setDefaultUmsetzungSetzenGeandert(false);
                unfall.setGeaendertVersicherungssummeCl(false);

                // SKV default values: no existing coverage, minimum contribution 30, increase 3,
                // and the target term taken from the product's own default term.
                skv.setBestehendeAbsicherung(0);
                skv.setMinBeitrag(30);
                skv.setErhoehung(3);
                skv.setZiellaufzeit(skv.getDefaultLaufzeit());

                // RLS gets its own default target term and a minimum contribution of 7.5, written
                // as a decimal literal.
                rls.setZiellaufzeit((rls.getDefaultZielllaufzeit()));
                rls.setMinBeitrag(7.5m);

                skv.setUmsetzen(false);
                gfv.setUmsetzen(false);
                rls.setUmsetzen(false);
                bus.setUmsetzen(false);

                gfv.setDefaultGeandert(false);
                skv.setDefaultGeandert(false);
                bus.setDefaultGeandert(false);
                rls.setDefaultGeandert(false);
                // Must come after the markers are cleared above: all three guards in
                // setDefaultGewuenschteAbsicherung then pass, so every desired sum is recomputed
                // from the current gaps.
                setDefaultGewuenschteAbsicherung();
            }

            // Landwirt customers get the Farmer education level for BUS; every other occupational
            // group gets Minimum.
            if (changeEducationLevel)
            {
                if (getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Landwirt)
                {
                    getBUS().setEducationLevel(ContactEnums.EducationLevels.Farmer);
                }
                else
                {
                    getBUS().setEducationLevel(ContactEnums.EducationLevels.Minimum);
                }
            }
            // Runs whatever the flags are. A pensioner always gets "Rentner" as the GFV/SKV
            // occupation, but a non-pensioner keeps whatever name is already stored.
            if (getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.Rentner)
            {
                setBerufGFVSKV("Rentner");
            }
        }

        /// <summary>
        /// Only the exact strings "SKV", "GFV", "RLS" and "BUS" have an effect; any other value
        /// changes nothing. Each matching branch marks its product dirty after writing the new term
        /// or end age.
        /// </summary>
        public void setLaufzeitAngepasst(String produkt)
        {
            int hoechsterRentenbeginn = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(default(VIPA));
            if (produkt == "SKV")
            {
                int alterBeiBeginn = getKunde().getInteressent().getAlterExakt(getSKV().getVersicherungsbeginn());

                // Despite the variable name, this cap lets the term run until age 99 at most.
                int bisAchtzigJahre = 99 - alterBeiBeginn;
                
                // The term is the years to retirement, capped at the years to 99, and never below
                // 12. For example, age 30 with retirement at 67 gives min(37, 69) = 37. Age 60
                // with retirement at 67 gives 7, which is raised to 12.
                getSKV().setZiellaufzeit(Math.Max(12, Math.Min((hoechsterRentenbeginn - alterBeiBeginn), bisAchtzigJahre)));
                getSKV().setDirty(true);

            }
            else if (produkt == "GFV")
            {
                int alterBeiBeginn = getKunde().getInteressent().getAlterExakt(getGFV().getVersicherungsbeginn());
                // The end age is picked by age band at the start and by retirement age, with the
                // thresholds 57→55, 60→60, 63→62, 65→65 and 67 above that. Younger bands cap the
                // highest option, and older bands drop the lowest ones. For example, age 40 with
                // retirement at 62 gives 62, and age 52 with retirement at 57 gives 60.
                if (alterBeiBeginn <= 9)
                {
                    // Up to age 9, including any negative age, the end age is always 55, whatever
                    // the retirement age.
                    getGFV().setEndAlter(EnumCessationAge.CessationAge_55);
                }
                else if (alterBeiBeginn > 9 && alterBeiBeginn <= 11)
                {
                    // Ages 10 and 11 can reach only 55 or 60.
                    if (hoechsterRentenbeginn <= 57)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_55);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_60);
                    }
                }
                else if (alterBeiBeginn > 11 && alterBeiBeginn <= 14)
                {
                    // Ages 12 to 14 are capped at 62, so any retirement age above 60 maps to 62.
                    if (hoechsterRentenbeginn <= 57)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_55);
                    }
                    else if (hoechsterRentenbeginn > 57 && hoechsterRentenbeginn <= 60)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_60);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_62);
                    }
                }
                else if (alterBeiBeginn > 14 && alterBeiBeginn <= 16)
                {
                    if (hoechsterRentenbeginn <= 57)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_55);
                    }
                    else if (hoechsterRentenbeginn > 57 && hoechsterRentenbeginn <= 60)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_60);
                    }
                    else if (hoechsterRentenbeginn > 60 && hoechsterRentenbeginn <= 63)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_62);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_65);
                    }
                }
                else if (alterBeiBeginn > 16 && alterBeiBeginn <= 49)
                {
                    // Ages 17 to 49 use the full range: for example, retirement at 64 or 65 gives
                    // 65, and 66 or more gives 67.
                    if (hoechsterRentenbeginn <= 57)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_55);
                    }
                    else if (hoechsterRentenbeginn > 57 && hoechsterRentenbeginn <= 60)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_60);
                    }
                    else if (hoechsterRentenbeginn > 60 && hoechsterRentenbeginn <= 63)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_62);
                    }
                    else if (hoechsterRentenbeginn > 63 && hoechsterRentenbeginn <= 65)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_65);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_67);
                    }
                }
                else if (alterBeiBeginn > 49 && alterBeiBeginn <= 54)
                {
                    // Ages 50 to 54 cannot get 55, so retirement at 60 or earlier maps to 60.
                    if (hoechsterRentenbeginn <= 60)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_60);
                    }
                    else if (hoechsterRentenbeginn > 60 && hoechsterRentenbeginn <= 63)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_62);
                    }
                    else if (hoechsterRentenbeginn > 63 && hoechsterRentenbeginn <= 65)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_65);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_67);
                    }
                }
                else if (alterBeiBeginn > 54 && alterBeiBeginn <= 56)
                {
                    // Ages 55 and 56 start at 62 as the lowest option.
                    if (hoechsterRentenbeginn <= 63)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_62);
                    }
                    else if (hoechsterRentenbeginn > 63 && hoechsterRentenbeginn <= 65)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_65);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_67);
                    }
                }
                else if (alterBeiBeginn > 56 && alterBeiBeginn <= 59)
                {
                    // Ages 57 to 59 get 65 when retirement is at 65 or earlier, otherwise 67.
                    if (hoechsterRentenbeginn <= 65)
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_65);
                    }
                    else
                    {
                        getGFV().setEndAlter(EnumCessationAge.CessationAge_67);
                    }
                }
                else
                {
                    // From age 60 on, the end age is always 67.
                    getGFV().setEndAlter(EnumCessationAge.CessationAge_67);
                }

                getGFV().setDirty(true);
            }
            else if (produkt == "RLS")
            {
                int alterBeiBeginn = getKunde().getInteressent().getAlterExakt(getRLS().getVersicherungsbeginn());
                // The cap is the years to age 80 but never more than 40. For example, age 25 gives
                // min(55, 40) = 40.
                int bisAchtzigJahre = Math.Min(80 - alterBeiBeginn, 40);
                // The term is the years to retirement within that cap and at least 10. Age 25 with
                // retirement at 67 gives min(42, 40) = 40. Age 75 with retirement at 67 gives -8,
                // which is raised to 10.
                getRLS().setZiellaufzeit(Math.Max(10, Math.Min(hoechsterRentenbeginn - alterBeiBeginn, bisAchtzigJahre)));
                
                getRLS().setDirty(true);

            }
            else if (produkt == "BUS")
            {
                int alterBeiBeginn = getKunde().getInteressent().getAlterExakt(getBUS().getVersicherungsbeginn());
                // The end age is the retirement age capped at 67 but at least six years past the
                // age at start. Age 30 with retirement at 65 gives 65. Age 63 with retirement at
                // 67 gives max(69, 67) = 69, so the end age can exceed 67.
                getBUS().setEndalter(Math.Max(alterBeiBeginn + 6, Math.Min(67, hoechsterRentenbeginn)));

                getBUS().setDirty(true);
            }
        }

        /// <summary>
        /// Adds the minimum contributions of only those of SKV, BUS, GFV and RLS flagged for
        /// implementation, and returns 0 when none is flagged. The other risk areas' Umsetzung
        /// records are not included. The three sums below follow the same pattern.
        /// </summary>
        public decimal getSummeMindestBeitrag()
        {
            decimal result = 0;
            if (getSKV().isUmsetzen())
            {
                result += getSKV().getMinBeitrag();
            }
            if (getBUS().isUmsetzen())
            {
                result += getBUS().getMinBeitrag();
            }
            if (getGFV().isUmsetzen())
            {
                result += getGFV().getMinBeitrag();
            }
            if (getRLS().isUmsetzen())
            {
                result += getRLS().getMinBeitrag();
            }
            return result;
        }

        /// <summary>
        /// Same filter as getSummeMindestBeitrag, adding the maximum contributions.
        /// </summary>
        public decimal getSummeMaximalBeitrag()
        {
            decimal result = 0;
            if (getSKV().isUmsetzen())
            {
                result += getSKV().getMaxBeitrag();
            }
            if (getBUS().isUmsetzen())
            {
                result += getBUS().getMaxBeitrag();
            }
            if (getGFV().isUmsetzen())
            {
                result += getGFV().getMaxBeitrag();
            }
            if (getRLS().isUmsetzen())
            {
                result += getRLS().getMaxBeitrag();
            }
            return result;
        }

        /// <summary>
        /// Same filter, adding the maximum benefits of the flagged products.
        /// </summary>
        public decimal getSummeMaximalLeistung()
        {
            decimal result = 0;
            if (getSKV().isUmsetzen())
            {
                result += getSKV().getMaxLeistung();
            }
            if (getBUS().isUmsetzen())
            {
                result += getBUS().getMaxLeistung();
            }
            if (getGFV().isUmsetzen())
            {
                result += getGFV().getMaxLeistung();
            }
            if (getRLS().isUmsetzen())
            {
                result += getRLS().getMaxLeistung();
            }
            return result;
        }

        /// <summary>
        /// Same filter, adding the minimum benefits of the flagged products.
        /// </summary>
        public decimal getSummeMinimalLeistung()
        {
            decimal result = 0;
            if (getSKV().isUmsetzen())
            {
                result += getSKV().getMinLeistung();
            }
            if (getBUS().isUmsetzen())
            {
                result += getBUS().getMinLeistung();
            }
            if (getGFV().isUmsetzen())
            {
                result += getGFV().getMinLeistung();
            }
            if (getRLS().isUmsetzen())
            {
                result += getRLS().getMinLeistung();
            }
            return result;
        }

        /// <summary>
        /// Copies each current open gap into its Umsetzung record as the sum to implement, skipping
        /// any record whose default the user has already changed. The Umsetzung record for
        /// incapacity (umsetzungEU) is not touched here.
        /// </summary>
        public void setDefaultGewuenschteAbsicherung()
        {
            if (!umsetzungUnfall.isDefaultUmgesetzteAbsicherungGeandert())
            {
                umsetzungUnfall.setUmgesetzteVersicherungssumme(unfall.getOffeneAbsicherungCL());
            }
            if (!umsetzungKrankentagegeld.isDefaultUmgesetzteAbsicherungGeandert())
            {
                umsetzungKrankentagegeld.setUmgesetzteVersicherungssumme(krankentagegeld.getOffeneAbsicherung());
            }
            if (!umsetzungPflegefallI.isDefaultUmgesetzteAbsicherungGeandert())
            {
                // For the care case, the monthly care gap including existing cover is used rather
                // than an open coverage figure.
                umsetzungPflegefallI.setUmgesetzteVersicherungssumme(getPflegefall_I().getPflegelueckeMonatlichMitBestand()); 
            }
   }

        public OccupationList getOccupcationList()
        {
            return occupcationList;
        }

        /// <summary>
        /// Stores the BU occupation first (with a change event if it differs). Unless BUS education
        /// is Student, the mapped GFV/SKV occupation is then looked up. A student keeps the
        /// previous GFV/SKV occupation unchanged.
        /// </summary>
        public void setBeruf(String beruf)
        {
            setBerufBU(beruf);
            if (getBUS().getEducation() != SyraNor.Quotes.QuariNia.Contacts.Contact_Enums.EducationLevels.Student)
            {

                // Reads the target name from the BU entry that the occupation list returns for the
                // stored BU name.
                String berufGSVKV = getOccupcationList().getOccupationBU(getBerufBU()).ZielberufGFVSKV;

                if (getOccupcationList().isBerufsVorhandenGFVSKV(berufGSVKV))
                {
                    setBerufGFVSKV(berufGSVKV);
                }
                else
                {
                    // A target that is missing from the GFV/SKV list clears the occupation to an
                    // empty string rather than null, so the Equals-based checks above keep
                    // working.
                    setBerufGFVSKV(String.Empty);
                }
            }
        }
        public void setArbeitskraftabsicherungEinstellungen(ArbeitskraftabsicherungEinstellungen ae)
        {
            arbeitskraftabsicherungEinstellungen = ae;
        }

        /// <summary>
        /// Loads the settings from the provider on demand when the field is null, for example after
        /// deinitSzenario. The property ArbeitskraftabsicherungEinstellungen goes through this path
        /// too.
        /// </summary>
        public ArbeitskraftabsicherungEinstellungen getArbeitskraftabsicherungEinstellungen()
        {
            if (arbeitskraftabsicherungEinstellungen == null)
            {
                arbeitskraftabsicherungEinstellungen = ArbeitskraftabsicherungEinstellungenProvider.GetEinstellungenArbeitskraftabsicherung();
            }
            return arbeitskraftabsicherungEinstellungen;
        }

        /// <summary>
        /// Calls the base first and then drops the model objects. The four Umsetzung records, the
        /// occupation list and the occupation names stay in place. removeEvents must run before
        /// this, because it dereferences the fields set to null here.
        /// </summary>
        public override void deinitSzenario()
        {
            base.deinitSzenario();
            if (punkteverteilung != null)
            {
                punkteverteilung = null;
            }
            if (abwuenscheLuecke != null)
            {
                abwuenscheLuecke = null;
            }
            if (skv != null)
            {
                skv = null;
            }
            if (gfv != null)
            {
                gfv = null;
            }
            if (rls != null)
            {
                rls = null;
            }
            if (bus != null)
            {
                bus = null;
            }
            if (unfall != null)
            {
                unfall = null;
            }
            if (erwerbsunfaehigkeit != null)
            {
                erwerbsunfaehigkeit = null;
            }
            if (arbeitskraftabsicherung != null)
            {
                arbeitskraftabsicherung = null;
            }
            if (krankentagegeld != null)
            {
                krankentagegeld = null;
            }
            if (pflegefall_I != null)
            {
                pflegefall_I = null;
            }
            if (versorgungslueckePflegefall != null)
            {
                versorgungslueckePflegefall = null;
            }
            if (arbeitskraftabsicherungEinstellungen != null)
            {
                arbeitskraftabsicherungEinstellungen = null;
            }
        }

        /// <summary>
        /// Forwards the change event of every model object, the settings and the four Umsetzung
        /// records to this scenario's doDataChangedEvent, so an edit anywhere in the tree reaches
        /// the scenario's listeners.
        /// </summary>
        public override void addEvents()
        {
        	base.addEvents();
            punkteverteilung.registerDataChangedEvent(doDataChangedEvent);
            // Also subscribes to the risk questions reached through the point distribution;
            // removeEvents must reach that same object to deregister.
            punkteverteilung.getRisikofragen().registerDataChangedEvent(doDataChangedEvent);
            skv.registerDataChangedEvent(doDataChangedEvent);
            gfv.registerDataChangedEvent(doDataChangedEvent);
            rls.registerDataChangedEvent(doDataChangedEvent);
            bus.registerDataChangedEvent(doDataChangedEvent);
            unfall.registerDataChangedEvent(doDataChangedEvent);
            abwuenscheLuecke.registerDataChangedEvent(doDataChangedEvent);
            erwerbsunfaehigkeit.registerDataChangedEvent(doDataChangedEvent);
            arbeitskraftabsicherung.registerDataChangedEvent(doDataChangedEvent);
            pflegefall_I.registerDataChangedEvent(doDataChangedEvent);
            versorgungslueckePflegefall.registerDataChangedEvent(doDataChangedEvent);
            krankentagegeld.registerDataChangedEvent(doDataChangedEvent);
            umsetzungEU.registerDataChangedEvent(doDataChangedEvent);
            umsetzungKrankentagegeld.registerDataChangedEvent(doDataChangedEvent);
            umsetzungPflegefallI.registerDataChangedEvent(doDataChangedEvent);
            umsetzungUnfall.registerDataChangedEvent(doDataChangedEvent);
            arbeitskraftabsicherungEinstellungen.registerDataChangedEvent(doDataChangedEvent);
        }
        /// <summary>
        /// Mirrors addEvents object for object. It must run on the same instances that were
        /// registered and while every field is still non-null.
        /// </summary>
        public override void removeEvents()
        {
            base.removeEvents();
            punkteverteilung.deregisterDataChangedEvent(doDataChangedEvent);
            punkteverteilung.getRisikofragen().deregisterDataChangedEvent(doDataChangedEvent);
            skv.deregisterDataChangedEvent(doDataChangedEvent);
            gfv.deregisterDataChangedEvent(doDataChangedEvent);
            rls.deregisterDataChangedEvent(doDataChangedEvent);
            bus.deregisterDataChangedEvent(doDataChangedEvent);
            unfall.deregisterDataChangedEvent(doDataChangedEvent);
            abwuenscheLuecke.deregisterDataChangedEvent(doDataChangedEvent);
            erwerbsunfaehigkeit.deregisterDataChangedEvent(doDataChangedEvent);
            arbeitskraftabsicherung.deregisterDataChangedEvent(doDataChangedEvent);
            versorgungslueckePflegefall.deregisterDataChangedEvent(doDataChangedEvent);
            pflegefall_I.deregisterDataChangedEvent(doDataChangedEvent);
            krankentagegeld.deregisterDataChangedEvent(doDataChangedEvent);
            umsetzungEU.deregisterDataChangedEvent(doDataChangedEvent);
            umsetzungKrankentagegeld.deregisterDataChangedEvent(doDataChangedEvent);
            umsetzungPflegefallI.deregisterDataChangedEvent(doDataChangedEvent);
            umsetzungUnfall.deregisterDataChangedEvent(doDataChangedEvent);
            arbeitskraftabsicherungEinstellungen.deregisterDataChangedEvent(doDataChangedEvent);
        }

        #region getter
        /// <summary>
        /// The getter goes through getArbeitskraftabsicherungEinstellungen, so reading this
        /// property can trigger a provider load.
        /// </summary>
        public ArbeitskraftabsicherungEinstellungen ArbeitskraftabsicherungEinstellungen
        {
            get { return getArbeitskraftabsicherungEinstellungen(); }
            set { setArbeitskraftabsicherungEinstellungen(value); }
        }

        /// <summary>
        /// This and the following properties delegate to the get/set methods, so setting them swaps
        /// references without raising events, except SelectedPflegestufe.
        /// </summary>
        public PunkteVerteilung Punkteverteilung
        {
            get { return getPunkteverteilung(); }
            set { setPunkteverteilung(value); }
        }
        public SKV SKV
        {
            get { return getSKV(); }
            set { setSKV(value); }
        }

        public GFV GFV
        {
            get { return getGFV(); }
            set { setGFV(value); }
        }

        public RLS RLS
        {
            get { return getRLS(); }
            set { setRLS(value); }
        }

        public BUS BUS
        {
            get { return getBUS(); }
            set { setBUS(value); }
        }

        public VersorgungslueckePflegefall VersorgungslueckePflegefall
        {
            get { return getVersorgungslueckePflegefall(); }
            set { setVersorgungslueckePflegefall(value); }
        }

        public Pflegefall_I Pflegefall_I
        {
            get { return getPflegefall_I(); }
            set { setPflegefall_I(value); }
        }

        public Unfall Unfall
        {
            get { return getUnfall(); }
            set { setUnfall(value); }
        }

        public Krankentagegeld Krankentagegeld
        {
            get { return getKrankentagegeld(); }
            set { setKrankentagegeld(value); }
        }

        public Erwerbsunfaehigkeit Erwerbsunfaehigkeit
        {
            get { return getErwerbsunfaehigkeit(); }
            set { setErwerbsunfaehigkeit(value); }
        }
            
        public Arbeitskraftabsicherung Arbeitskraftabsicherung
        {
            get { return getArbeitskraftabsicherung(); }
            set { setArbeitskraftabsicherung(value); }
        }

        public Umsetzung UmsetzungUnfall
        {
            get { return getUmsetzungUnfall(); }
            set { setUmsetzungUnfall(value); }
        }

        public Umsetzung UmsetzungKrankentagegeld
        {
            get { return getUmsetzungKrankentagegeld(); }
            set { setUmsetzungKrankentagegeld(value); }
        }

        public Umsetzung UmsetzungEu
        {
            get { return getUmsetzungEu(); }
            set { setUmsetzungEu(value); }
        }

        public UmsetzungPflegefall UmsetzungPflegefallI
        {
            get { return getUmsetzungPflegefallI(); }
            set { setUmsetzungPflegefallI(value); }
        }

        public AbwuenscheLuecke AbwuenscheLuecke
        {
            get { return getAbwuenscheLuecke(); }
            set { setAbwuenscheLuecke(value); }
        }

        /// <summary>
        /// Setting this property always raises doDataChangedEvent, through setSelectedPflegestufe.
        /// </summary>
        public EnumPflegestufe SelectedPflegestufe
        {
            get { return getSelectedPflegestufe(); }
            set { setSelectedPflegestufe(value); }
        }

        /// <summary>
        /// Writes the field directly and so bypasses setBerufGFVSKV: no change event is raised, and
        /// null is accepted.
        /// </summary>
        public String BerufGFVSKV
        {
            get { return berufGFVSKV; }
            set { berufGFVSKV = value; }
        }

        /// <summary>
        /// Like BerufGFVSKV, this skips setBerufBU's change check and event.
        /// </summary>
        public String BerufBU
        {
            get { return berufBU; }
            set { berufBU = value; }
        }

        public bool BerufeAngepasst
        {
            get { return berufeAngepasst; }
            set { berufeAngepasst = value; }
        }
        
        #endregion getter
    }
}
