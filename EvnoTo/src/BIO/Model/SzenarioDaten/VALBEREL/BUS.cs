using System;

using SyraNor.Quotes.QuariNia.Products.BUS;
using SyraNor.Quotes.QuariNia.Enums;
using static SyraNor.Quotes.QuariNia.Contacts.Contact_Enums;
using Common_Base_Calc.Types.Enums;

using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Calc_Mapper;
using EvnoTo.Model.Einstellungen;

namespace EvnoTo.BIO.Model.Szenariodaten.VALBEREL
{
    /// <summary>
    /// melbeRex Daten für Berufsunfähigkeitsschutz
    /// 
    /// </summary>
    public class BUS:VALBEREL, ILebensversicherungVALBEREL
    {

        #region private Members
        /// <summary>
        /// Disability income cover (BUS): keeps the chosen options and gets premium and benefit
        /// from the quote mapper, which is created once per instance and reused for every quote
        /// below.
        /// </summary>
        Calc_BUS_Mapper mapper = new Calc_BUS_Mapper();
        static readonly decimal MAX_VERSICHERUNGS_SUMME = 10000M;
        static readonly decimal MIN_VERSICHERUNGS_SUMME = 500M;

        private const string KEY = "BUS";
        private const string TEXTSHORT = "Berufsunfähigkeits-\r\nschutz";
        private decimal bestehendeAbsicherung = 0;
        private EducationLevels education = EducationLevels.Graduate;
        private DeskworkAllocation deskWorkAllocation = DeskworkAllocation.NoPhysical;
        private int endalter = 67;
        private decimal leistung = 500M;
        private PreClaimIndexation preClaimIndexation = PreClaimIndexation.Yes;
        private PostClaimEscalation postClaimEscalation;
        private DeferredPeriod deferredPeriod;
        private BUS_Quote output;
        private bool updating;
        #endregion

        #region standard implementations
        /// <summary>
        /// Getter+Setter wegen stärkerem benötigten Interface. Achtung: alle Parameter sind immutable.
        /// Version 20.0: statt Interessent BU1_Berufsunfaehigkeit
        /// </summary>
        /// <returns></returns>
        public decimal getOffeneAbsicherungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            // Without a client there is no scenario to read, so the gap is reported as 0.
            if (getKunde() == null)
            {
                // vorläufige Quick&Dirty Lösung
                return 0M;
            }

            // Open gap is the desired cover minus all existing cover, floored at zero. Example:
            // desired 2000, existing 2300 gives 0, not -300.
            return Math.Max(((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung() - getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU), 0);
        }

        /// <summary>
        /// Getter wegen stärkerem benötigten Interface
        /// </summary>
        /// <returns></returns>
        public decimal getUmgesetzteVersicherungssummeGesamt()
        {
            // Without a client only this product's own sum is returned; the second product's sum
            // is added only when the Bu_GFV setting is on.
            if (getKunde() == null)
            {
                // vorläufige Quick&Dirty Lösung
                return getUmgesetzteVersicherungssumme();
            }
            decimal versicherung = getUmgesetzteVersicherungssumme();
            if (((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherungEinstellungen().Bu_GFV)
            {
                // With Bu_GFV on, the implemented sum of the GFV product counts towards the total,
                // so the gap after implementation shrinks by both products.
                versicherung += ((BIOSzenario)getKunde().getSzenario()).getGFV().getUmgesetzteVersicherungssumme();
            }
            return versicherung;
        }

        /// <summary>
        /// Getter wegen Mindest Berechnung
        /// </summary>
        /// <returns></returns>
        public decimal getMinLeistung()
        {
            // The minimum benefit is 500 only while a calculation is allowed by age; outside that
            // range it is 0, so clamps further down collapse to 0 too.
            if (isBerechnung())
            {
                return 500M;
            }
            return 0M;
        }

        /// <summary>
        ///Setzt die Leistung des Produktes 
        /// </summary>
        public void setLeistung(decimal value)
        {
            leistung = value;
            doDataChangedEvent();
        }

        /// <summary>
        ///Setzt die beitrag des Produktes 
        /// </summary>
        public decimal getLeistung()
        {
            // The stored benefit stays untouched when the age check fails; only the value read out
            // becomes 0, so it reappears once the age is valid again.
            if (!isBerechnung())
            {
                return 0;
            }
            return leistung;
        }

        /// <summary>
        ///Getter der maximal möglichen Leistung 
        /// </summary>
        public decimal getMaxLeistung()
        {
            // Same value as MAX_VERSICHERUNGS_SUMME; getMaxBeitrag quotes with this figure.
            return 10000M;
        }

        /// <summary>
        /// Getter der Beitrag auf den gerechnet wird
        /// </summary>
        /// <returns>Beitrag</returns>
        public decimal getBeitrag()
        {

            if (!isBerechnung())
            {
                return 0;
            }
            // getOutput never returns null, but a quote without Output yields a premium of 0.
            if (getOutput() != null && getOutput().Output != null)
            {
                return getOutput().Output.Premium;
            }
            return 0;
        }

        /// <summary>
        /// Getter der minimal möglichen Beitrag 
        /// </summary>
        /// <returns>Minimaler Beitrag</returns>
        public decimal getMinBeitrag()
        {
            // Quotes a fresh premium for a benefit of 500 without offer or proposal parameters; it
            // does not touch the cached output or the dirty flag.
            BUS_Quote bus = mapper.berechne(getVersicherungsbeginn(), null, null, getDeskWorkAllocation(), getEducation(), 500, getEndalter(), getDeferredPeriod(), getPostClaimEscalation(), getPreClaimIndexation(), getVersicherungsalter(), false);
            if (bus != null && bus.Output != null)
            {
                return bus.Output.Premium;
            }
            return 0M;
        }

        /// <summary>
        /// Getter der maximal möglichen Beitrag 
        /// </summary>
        /// <returns>Maximaler Beitrag</returns>
        public decimal getMaxBeitrag()
        {
            BUS_Quote bus = mapper.berechne(getVersicherungsbeginn(), null, null, getDeskWorkAllocation(), getEducation(), getMaxLeistung(), getEndalter(), getDeferredPeriod(), getPostClaimEscalation(), getPreClaimIndexation(), getVersicherungsalter(),false);
            if (bus != null && bus.Output != null)
            {
                return bus.Output.Premium;
            }
            return 0M;
        }

        /// <summary>
        /// setzt den Einschluss bzw. den Ausschluss des jeweiligen Produktes für den Abschluß
        /// </summary>
        /// <param name="umsetzung">einschließen bzw. ausschließen des Produktes</param>
        /// <param name="mitDefaultRentenginn">setz den Rentenbeginn auf Default</param>
        /// <param name="setzteMinimum">setzt die gewünschte Biometrie auf Minimum</param>
        public void setzeUmsetzung(bool umsetzung, bool mitDefaultRentenginn, bool setzteMinimum, decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {

            // The gap must be worked out before setUmsetzen changes the state, because the
            // implemented sum counts only while the product is included.
            decimal offeneAbsicherung;
            // When the product is already included the gap is taken as 0, so a change of state
            // from here sets the benefit to the minimum clamp.
            if (!isUmsetzen())
            {
                if (umsetzung)
                {
                    if (mitDefaultRentenginn)
                    {
                        // neuen Default für alle Versicherungen setzen
                        ((BIOSzenario)getKunde().getSzenario()).setLaufzeitAngepasst(getKey());
                        // Marks the quote stale so the next read recalculates with the adjusted
                        // term.
                        setDirty(true);
                    }
                }
                offeneAbsicherung = getAbsicherungslueckeNachUmsetzungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            }
            else
            {
                offeneAbsicherung = 0M;
            }
            // Records the earlier inclusion state; the benefit is reset only when the state
            // actually flips, so repeated calls with the same value keep a user-edited benefit.
            bool vor_versicherungsbeginn = isUmsetzen();
            setUmsetzen(umsetzung);
            if (vor_versicherungsbeginn != umsetzung)
            {
                if (setzteMinimum)
                {
                    setLeistung(getMinLeistung());
                }
                else
                {
                    // Clamps the open gap into [min, max]. Example: gap 12000 gives 10000; gap 300
                    // gives 500; outside the age range min is 0.
                    setLeistung(setMinMAX(offeneAbsicherung, getMinLeistung(), getMaxLeistung()));
                }
            }
        }

        #endregion

        #region from ILebensversicherungVALBEREL

        /// <summary>
        /// Getter des Keys  
        /// </summary>
        /// <returns>key</returns>
        public string getKey()
        {
            return KEY;
        }

        /// <summary>
        /// Getter der Kurzbezeichnung(Textkey)
        /// </summary>
        /// <returns>TextKey</returns>
        public string getTextShort()
        {
            return TEXTSHORT;
        }

        /// <summary>
        /// Getter der GewuenschteVersicherungssumme.
        /// 
        /// Begründung/Semantik siehe Kapitel "Umgang mit der Gewünschten/Umgesetzten Versicherungssumme" im AVAR-Entwicklerhandbuch bzw. bei "RisikoLebenVALBEREL.getGewuenschteVersicherungssumme()"
        /// </summary>
        /// <returns>Gewuenschte Versicherungssumme</returns>
        public decimal getGewuenschteVersicherungssumme()
        {
            // Reads the scenario without a null check on the client, unlike
            // getOffeneAbsicherungCL.
            return ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherung().getGewuenschteArbeitskraftabsicherung();
        }

        /// <summary>
        /// Gibt an ob das Produkt eine mtl. Leistung hat
        /// </summary>
        /// <returns>True, wenn eine mtl. Leistung vorhanden ist, ansonsten false</returns>
        public bool isProduktMitMonatlicherLeistung()
        {
            return true;
        }
        #endregion

        #region erzeuger_methoden
        // Version 20.0
        /// <summary>
        /// ermittelt den Berufklassnummer BU
        /// </summary>
        public int getBerufClassBU(string berufKeyBU)
        {
            OccupationList.OccupationBU berufBU = ((BIOSzenario)getKunde().getSzenario()).getOccupcationList().getOccupationBU(berufKeyBU);
            EducationLevels education = getEducation();
            DeskworkAllocation deskWorkAllocation = getDeskWorkAllocation();
            return OccupationList.getBerufClassBU(berufBU, education, deskWorkAllocation);
        }

        /// <summary>
        /// Bestehende Absicherung
        /// </summary>
        /// <param name="value"></param>
        public void setBestehendeAbsicherung(decimal value)
        {
            var old = bestehendeAbsicherung;
            bestehendeAbsicherung = value;
            doDataChangedEvent(old, bestehendeAbsicherung);
        }
        /// <summary>
        /// Bestehende Absicherung
        /// </summary>
        /// <returns></returns>
        public decimal getBestehendeAbsicherung()
        {
            return bestehendeAbsicherung;
        }

        /// <summary>
        /// Bestehende Absicherung der Gewerbe fortversicherung
        /// </summary>
        /// <returns></returns>
        public decimal getBestehendeAbsicherungGFV()
        {
            ArbeitskraftabsicherungEinstellungen arbeitskraftabsicherungEinstellungen = ((BIOSzenario)getKunde().getSzenario()).getArbeitskraftabsicherungEinstellungen();
            if (!arbeitskraftabsicherungEinstellungen.Bu_GFV)
            {
                return 0;
            }
            return ((BIOSzenario)getKunde().getSzenario()).getGFV().getBestehendeAbsicherung();
        }

        /// <summary>
        /// Bestehende Absicherung inkl. der Rentenleistung aus der GF
        /// </summary>
        /// <returns></returns>
        public decimal getBestehendeAbsicherungGesamt(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            decimal bestehendeAbsicherung = this.bestehendeAbsicherung + getBestehendeAbsicherungGFV();
            // A share of the statutory partial pension counts as existing cover only if the client
            // has a statutory old-age pension. The two other pension arguments are not used here.
            if (!getKunde().getVersorgungssituation().hatGesetzlicheAltersrente(VIPA.ViPa01))
            {
                return bestehendeAbsicherung;
            }
            // The yearly partial-disability pension is turned into a monthly figure. Example: 6000
            // a year adds 500 a month.
            return bestehendeAbsicherung + rentenhoeheteilweiseBU / 12;
        }

        /// <summary>
        /// Getter der Offenen Absicherung
        /// </summary>
        /// <returns></returns>
        public decimal getAbsicherungslueckeNachUmsetzungCL(decimal volleErwerbsminderungsrente, decimal teilweiseErwerbsminderungsrente, decimal rentenhoeheteilweiseBU)
        {
            // Gap after implementation = open gap minus the implemented total (this product plus
            // GFV when enabled), floored at 0. Example: 1800 - 1000 = 800.
            decimal absicherungsluecke = getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            decimal umgesetzteVersicherungssumme = getUmgesetzteVersicherungssummeGesamt();
            return Math.Max(absicherungsluecke - umgesetzteVersicherungssumme, 0);
        }

        /// <summary>
        /// Setzt die PreClaimIndexation
        /// </summary>
        /// <param name="value"></param>
        public void setPreClaimIndexation(PreClaimIndexation value)
        {
            // Unlike endalter or education, these three option setters raise no change event and
            // do not mark the quote dirty; setValue raises the event after setting all three.
            preClaimIndexation = value;
        }
        /// <summary>
        /// Getter der PreClaimIndexation
        /// </summary>
        /// <returns></returns>
        public PreClaimIndexation getPreClaimIndexation()
        {
            return preClaimIndexation;
        }

        /// <summary>
        /// Setzt die PostClaimEscalation
        /// </summary>
        /// <param name="value"></param>
        public void setPostClaimEscalation(PostClaimEscalation value)
        {
            postClaimEscalation = value;
        }
        /// <summary>
        /// Getter der PostClaimEscalation
        /// </summary>
        /// <returns></returns>
        public PostClaimEscalation getPostClaimEscalation()
        {
            return postClaimEscalation;
        }

        /// <summary>
        /// Setzt die DeferredPeriod
        /// </summary>
        /// <param name="value"></param>
        public void setDeferredPeriod(DeferredPeriod value)
        {
            deferredPeriod = value;
        }
        /// <summary>
        /// Getter der DeferredPeriod
        /// </summary>
        /// <returns></returns>
        public DeferredPeriod getDeferredPeriod()
        {
            return deferredPeriod;
        }

        /// <summary>
        /// setzt das Endalter  
        /// </summary>
        /// <param name="value"></param>
        public void setEndalter(int value)
        {
            var old = endalter;
            endalter = value;
            doDataChangedEvent(old, endalter);
        }

        /// <summary>
        /// Getter des Endalters
        /// </summary>
        /// <returns></returns>
        public int getEndalter()
        {
            return endalter;
        }

        /// <summary>
        /// setzt die DeskWorkAllocation
        /// </summary>
        /// <param name="value"></param>
        public void setDeskWorkAllocation(DeskworkAllocation value)
        {
            var old = deskWorkAllocation;
            deskWorkAllocation = value;
            doDataChangedEvent(old, deskWorkAllocation);
        }
        /// <summary>
        /// Getter der DeskWorkAllocation
        /// </summary>
        /// <returns></returns>
        public DeskworkAllocation getDeskWorkAllocation()
        {
            return deskWorkAllocation;
        }

        /// <summary>
        /// Setzt der EducationLevels
        /// </summary>
        /// <param name="value"></param>
        public void setEducation(EducationLevels value)
        {
            var old = education;
            education = value;
            doDataChangedEvent(old, education);
        }
        /// <summary>
        /// Getter der EducationLevels
        /// </summary>
        /// <returns></returns>
        public EducationLevels getEducation()
        {
            return education;
        }

        /// <summary>
        /// Gibt an ob überhaupt eine Berechnung durchgeführt werden darf
        /// </summary>
        /// <returns></returns>
        public bool isBerechnung()
        {
            if (getKunde() != null)
            {
                // Calculation is allowed only for exact ages 15 to 61 at insurance start; without
                // a client it is always allowed.
                if (getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) > 61 || getKunde().getInteressent().getAlterExakt(getVersicherungsbeginn()) < 15)
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Getter des output Quote
        /// </summary>
        /// <returns></returns>
        public BUS_Quote getOutput()
        {
            // Refreshes the cached quote first if it is dirty; when no quote exists an empty
            // BUS_Quote is returned instead of null.
            cleanUp();
            if (output != null)
            {
                return output;
            }
            return new BUS_Quote();
        }

        /// <summary>
        /// Lässt sich über Ereigniss aufrufen, wenn sich die Ausbildungsstufe ändert
        /// </summary>
        /// <param name="educationLevels"></param>
        public void setEducationLevel(EducationLevels educationLevels)
        {
            EducationLevels altEducation = getEducation();
            setEducation(educationLevels);
            // Only the change into Student sets the occupation text; staying Student or leaving it
            // leaves that text alone.
            if(educationLevels == EducationLevels.Student && altEducation != EducationLevels.Student)
            {
                // Berufsangabe GFV/SKV "Student in Ausbildung" setzten ohne das es Dirty gesetzt wird
                ((BIOSzenario)getKunde().getSzenario()).setBerufGFVSKV("Student");
            }
        }


        /// <summary>
        /// Version 20.0 Getter des Versicherungsalters
        /// "Wenn Berufsgruppe HM oder MM: Endalter = min (Endalter vom Kunden, 62)
        /// Wenn Berufsgruppen HU, MU, LU, LM: Endalter = min (Endalter vom Kunden, 60)"
        /// </summary>
        /// <returns></returns>
        public int getVersicherungsalter()
        {
            BIOSzenario szenario = (BIOSzenario)getKunde().getSzenario();
            OccupationList.OccupationBU berufBU = szenario.getOccupcationList().getOccupationBU(szenario.getBerufBU());
            int endalter = getEndalter();
            // The end age sent to the calculator is the client's end age capped by the
            // occupation's age limit. Example: end age 67, limit 62 gives 62.
            return Math.Min(endalter, berufBU.Altersgrenze);
        }

        /// <summary>
        /// Setzt den Wert für das Produkt
        /// </summary>
        /// <param name="deferredPeriod">Wartezeit</param>
        /// <param name="postClaimEscalation">Nachleistungsdynamik</param>
        /// <param name="preClaimIndexation">Anpassungshäufigkeit</param>
        public void setValue(DeferredPeriod deferredPeriod, PostClaimEscalation postClaimEscalation, PreClaimIndexation preClaimIndexation)
        {
            setDeferredPeriod(deferredPeriod);
            setPostClaimEscalation(postClaimEscalation);
            setPreClaimIndexation(preClaimIndexation);
            // Marks the defaults as changed by the user before raising the change event.
            setDefaultGeandert(true);
            doDataChangedEvent();
        }

        /// <summary>
        /// Berechnet den Beitrag 
        /// </summary>
        /// <param name="leistung">Leistung</param>
        /// <returns>Beitrag</returns>
        public decimal berechneBeitrag(decimal leistung)
        {
            BUS_Quote bus = mapper.berechne(getVersicherungsbeginn(), null, null, getDeskWorkAllocation(), getEducation(), leistung, getEndalter(), getDeferredPeriod(), getPostClaimEscalation(), getPreClaimIndexation(), getVersicherungsalter(), false);
            if (bus != null && bus.Output != null)
            {
                return bus.Output.Premium;
            }
            return 0M;
        }

        /// <summary>
        /// Berechnet die Leistung
        /// </summary>
        /// <param name="beitrag">Beitrag</param>
        /// <returns>Leistung</returns>
        public decimal berechneLeistung(decimal beitrag)
        {
            // Last argument true makes the mapper treat the amount as a premium and return the
            // monthly benefit; berechneBeitrag passes false to go the other way.
            BUS_Quote bus = mapper.berechne(getVersicherungsbeginn(), null, null, getDeskWorkAllocation(), getEducation(), beitrag, getEndalter(), getDeferredPeriod(), getPostClaimEscalation(), getPreClaimIndexation(), getVersicherungsalter(), true);
            if (bus != null && bus.Output != null)
            {
                return bus.Output.MonthlyBenefit;
            }
            return 0M;
        }
        #endregion

        #region aspectweaving
        /// <summary>
        /// was beim "Protect" passieren soll,wenn isDirty gesetzt ist
        ///  (muss z. T. überschrieben bzw. implementiert werden)
        /// </summary>
        protected override void cleanUp()
        {
            // The updating flag stops re-entry: getLeistung and the other getters called while
            // building the quote could trigger cleanUp again.
            if (isDirty() && !updating)
            {
                updating = true;
                try
                {
                    output = mapper.berechne(getVersicherungsbeginn(), getOfferParameter(), getProposalParameter(), getDeskWorkAllocation(), getEducation(), getLeistung(), getEndalter(), getDeferredPeriod(), getPostClaimEscalation(), getPreClaimIndexation(), getVersicherungsalter(),false);
                }
                finally
                {
                    updating = false;
                }
                // Dirty is cleared only after the quote is stored; if berechne throws, the quote
                // stays dirty and the next call recalculates.
                setDirty(false);
            }
        }
        #endregion

        #region umgesetzte_sachen

        public decimal getUmgesetzteVersicherungssumme()
        {
            if (isUmsetzen())
            {
                // The implemented sum is the benefit clamped to [min, max] and counts only while
                // the product is included.
                return setMinMAX(getLeistung(), (int)getMinLeistung(), getMaxLeistung());
            }
            return 0;
        }
        #endregion

        #region visible members
        public DeskworkAllocation DeskWorkAllocation
        {
            set { setDeskWorkAllocation(value); }
            get { return getDeskWorkAllocation(); }
        }

        public EducationLevels Education
        {
            set { setEducation(value); }
            get { return getEducation(); }
        }

        public decimal BestehendeAbsicherung
        {
            set { setBestehendeAbsicherung(value); }
            get { return getBestehendeAbsicherung(); }
        }

        public decimal Leistung
        {
            set { setLeistung(value); }
            get { return getLeistung(); }
        }

        public PreClaimIndexation PreClaimIndexation
        {
            set { setPreClaimIndexation(value); }
            get { return getPreClaimIndexation(); }
        }

        public PostClaimEscalation PostClaimEscalation
        {
            set { setPostClaimEscalation(value); ; }
            get { return getPostClaimEscalation(); }
        }

        public DeferredPeriod DeferredPeriod
        {
            set { setDeferredPeriod(value); ;}
            get { return getDeferredPeriod(); }
        }

        public int Endalter
        {
            set { setEndalter(value); }
            get { return getEndalter(); }
        }
        #endregion
    }
}
