/*
 * Holds the inputs of a Nebenkosten scenario for a Basisrente contract and derives the contract
 * figures from them when they are read. Setters store inputs, and most of them report the old and
 * new value through doDataChangedEvent. Several getters call cleanUp first. When the object is
 * dirty and a customer is set, cleanUp clears the flag and runs berechenBasisrenteELLEREL. That
 * calculation builds a new contract and compares its rent for a reference contribution of 1200
 * with the Nebenkosten projected to the retirement-start year. It then writes back the needed
 * contribution, tax savings, net contributions, rents, the delayed-start contribution and a
 * coverage factor. Getters without cleanUp only return what the last calculation stored.
 */
namespace Tool_Core.ELLEREL.Model.SzenarioDaten
{
    using ZaldeNor.Calc_Financial;
    using ZaldeNor.Steuerersparnis.Input;
    using ZaldeNor.Steuerersparnis.Output;
    
    using Common_Base.Application;

    using Common_Base_Calc.Types.Enums;
    using Common_Base_Calc.Types.Finance;
    using Common_Base_Calc.Util;

    using Common_Core.Basisklassen;
    using Common_Core.Model.Adapter.Steuerersparnis;
    using Common_Core.Model.Adapter.Steuerersparnis.Input;
    using Common_Core.Model.SzenarioDaten;

    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;

    using System;

    using Tool_Core.ELLEREL.Types;

    using System.Xml.Serialization;

    using Beitragsvorgabe = Tool_Core.ELLEREL.Types.Beitragsvorgabe;

    /// <summary>
    /// Klasse fuer ELLERELDaten-Modul
    /// </summary>
    /// <date> 1. July 2013 </date>
    public class ELLERELDaten : AbstractBaseObject
    {
        private decimal aktuelleNebenkosten;

        private int anzahlQuadratmeter;

        private bool ausfinanzierungBeitraegeAnpassen;

        private decimal basisrenteBruttorente;

        /// <summary>
        /// Null until the first calculation creates it. Its existence turns on the cap in
        /// setSparleistungBasisrenteELLEREL and is required by getSparleistungMaximal.
        /// </summary>
        private VersorgungsWegBasisrente basisrenteELLEREL;

        private decimal beitragBasisversorgung;

        private int? beitragBeginnJahr;

        private Beitragsvorgabe beitragsvorgabe;

        private decimal bruttorenteRentenBeginnJahr;

        private ErfassungNebenkosten erfassungNebenkosten;

        /// <summary>
        /// The four lists below are reused by their getList methods, which clear and refill them on
        /// every call, so a caller's reference sees the next refill.
        /// </summary>
        private readonly IListJN<BetragDatum> listNebenKostenHaushaltsenergie = new ListJN<BetragDatum>();

        private readonly IListJN<BetragDatum> listNebenKostenNettokaltmiete = new ListJN<BetragDatum>();

        private readonly IListJN<BetragDatum> listNebenKostenSteigerung = new ListJN<BetragDatum>();

        private readonly IListJN<BetragDatum> listNebenKostenWohnung = new ListJN<BetragDatum>();

        /// <summary>
        /// Parallel to nebenKostenJeWerte: label i belongs to value i, and both arrays have eight
        /// entries.
        /// </summary>
        private readonly string[] nebenKostenJeQMJahre = { "   bis 1918", "1919 bis 1949", "1950 bis 1955", "1956 bis 1964", "1964 bis 1972", "1973 bis 1983", "1984 bis 1990", "1991 bis 2003" };

        private IListJN<NebenkostenDetailliertData> nebenkostenDetailliertData;

        private readonly decimal[] nebenKostenJeWerte = { 2.30m, 2.37m, 2.13m, 2.64m, 2.31m, 1.92m, 2.01m, 2.11m };

        /// <summary>
        /// Starts at the same value as NEBEN_KOSTEN_JE_Q_MAVG, so getNebenkostenWohnflaeche uses
        /// the average until a caller sets another value.
        /// </summary>
        private decimal nebenkostenJeQuadratmeter = 2.22m;

        private decimal nebenkostenSteigerung;

        private const decimal NEBEN_KOSTEN_JE_Q_MAVG = 2.22m;

        private decimal nettobeitragAktuellesJahr;

        private decimal nettobeitragLetztesJahr;

        private ProduktVariante produktVarianteBasisrenteELLEREL;

        private decimal sparleistungBasisrenteELLEREL;

        private decimal sparleistungBeginnjahr;

        /// <summary>
        /// Output of the calculation: the reference contribution scaled to cover the Nebenkosten,
        /// capped at the maximum.
        /// </summary>
        private decimal sparleistungBenoetigt;

        /// <summary>
        /// Output of the third pass. It is written directly by the calculation, so
        /// setSparleistungVerzoegert only lasts until the next run.
        /// </summary>
        private decimal sparleistungVerzoegert;

        private decimal steigerungBasisrente;

        private decimal steuerersparnisAktuellesJahr;

        /// <summary>
        /// Filled by the calculation with one entry per savings-phase year.
        /// </summary>
        private IListJN<BetragDatum> steuerersparnisAlleJahre;

        private decimal steuerersparnisGesamt;

        private decimal steuerersparnisLetztesJahr;

        /// <summary>
        /// Output of the calculation: contract rent divided by the Nebenkosten at retirement start,
        /// capped at 1.
        /// </summary>
        private decimal ausfinanzierungsfaktorNk;

        private bool? zuschussNebenkosten;

        /// <summary>
        /// Holds the pass number 1 to 3 of the last berechenBasisrenteELLEREL, or 1 before any run.
        /// </summary>
        private int run = 1;

        /// <summary>
        /// Added to the calculation year to give beitragBeginnJahr, so a calculation year Y gives Y
        /// + 5 by default.
        /// </summary>
        private int verzoegerterAnsparbeginnJahre = 5;

        /// <summary>
        /// Initializes a new instance of the <see cref="ELLERELDaten"/> class.
        /// </summary>
        public ELLERELDaten()
        {
            // Both lists start empty, so getters and sums over them work before any calculation.
            this.steuerersparnisAlleJahre = new ListJN<BetragDatum>();
            this.nebenkostenDetailliertData = new ListJN<NebenkostenDetailliertData>();
        }

        /// <summary>
        /// Replaces the list reference itself. The next calculation clears and refills whatever
        /// list is stored here, including one passed in by a caller.
        /// </summary>
        public void setSteuerersparnisAlleJahre([XmlIgnore] IListJN<BetragDatum> value)
        {
            this.steuerersparnisAlleJahre = value;
        }

        public IListJN<BetragDatum> getSteuerersparnisAlleJahre()
        {
            // Reading may trigger a full recalculation that rebuilds this same list before it is
            // returned.
            this.cleanUp();
            return this.steuerersparnisAlleJahre;
        }

        /// <summary>
        /// Overwritten with 1, 2 and 3 by every calculation, so a value set here lasts only until
        /// the next run.
        /// </summary>
        public void setRun([XmlIgnore] int value)
        {
            this.run = value;
        }

        public int getRun()
        {
            return this.run;
        }

        public void setProduktVarianteBasisrenteELLEREL(ProduktVariante value)
        {
            var oldValue = this.produktVarianteBasisrenteELLEREL;
            this.produktVarianteBasisrenteELLEREL = value;
            // The data-changed event gets the previous and the new variant. The new variant is
            // used by both contracts of the next calculation.
            this.doDataChangedEvent(oldValue, this.produktVarianteBasisrenteELLEREL);
        }

        public ProduktVariante getProduktVarianteBasisrenteELLEREL()
        {
            return this.produktVarianteBasisrenteELLEREL;
        }

        public void setSparleistungVerzoegert(decimal value)
        {
            var oldValue = this.sparleistungVerzoegert;
            this.sparleistungVerzoegert = value;
            // Raises a change event, but the calculation later writes the field directly with its
            // own result.
            this.doDataChangedEvent(oldValue, this.sparleistungVerzoegert);
        }

        public decimal getSparleistungVerzoegert()
        {
            return this.sparleistungVerzoegert;
        }

        /// <summary>
        /// No change event. The calculation resets this to null at its start and then to the
        /// calculation year plus the delay, so a set value does not survive a run.
        /// </summary>
        public void setBeitragBeginnJahr(int? value)
        {
            this.beitragBeginnJahr = value;
        }

        public int? getBeitragBeginnJahr()
        {
            return this.beitragBeginnJahr;
        }

        /// <summary>
        /// The cap applies only once basisrenteELLEREL exists, which means after a calculation has run.
        /// Before that, any value is stored unchecked.
        /// </summary>
        public void setSparleistungBasisrenteELLEREL(decimal value)
        {
            var oldValue = this.sparleistungBasisrenteELLEREL;
            this.sparleistungBasisrenteELLEREL = value;
            if (this.basisrenteELLEREL != null)
            {

                if (this.sparleistungBasisrenteELLEREL > this.getSparleistungMaximal())
                {
                    this.sparleistungBasisrenteELLEREL = this.getSparleistungMaximal();
                }
            }

            // The event reports the value after capping, which can be lower than the one passed
            // in.
            this.doDataChangedEvent(oldValue, this.sparleistungBasisrenteELLEREL);
        }

        public decimal getSparleistungBasisrenteELLEREL()
        {
            // During a calculation the flag is already cleared, so this call inside
            // berechenBasisrenteELLEREL returns the stored value without recursing.
            this.cleanUp();
            return this.sparleistungBasisrenteELLEREL;
        }

        /// <summary>
        /// Gets the sparleistung maximal.
        /// </summary>
        public decimal getSparleistungMaximal()
        {
            // Requires basisrenteELLEREL to be set and to be a VersorgungswegRente. Otherwise the cast
            // or the call throws.
            return basisrenteELLEREL.getMaximaleSparleistung();
        }

        public void setAnzahlQuadratmeter(int value)
        {
            // No change event is raised for the area or the per-square-metre value.
            this.anzahlQuadratmeter = value;
        }

        public int getAnzahlQuadratmeter()
        {
            return this.anzahlQuadratmeter;
        }

        public void setNebenkostenJeQuadratmeter(decimal value)
        {
            this.nebenkostenJeQuadratmeter = value;
        }

        public decimal getNebenkostenJeQuadratmeter()
        {
            return this.nebenkostenJeQuadratmeter;
        }

        public void setNebenkostenSteigerung(decimal value)
        {
            // Used as the growth input of getNebenkostenAlleJahre, which drives the needed
            // contribution and the coverage factor.
            var oldValue = this.nebenkostenSteigerung;
            this.nebenkostenSteigerung = value;
            this.doDataChangedEvent(oldValue, this.nebenkostenSteigerung);
        }

        public decimal getNebenkostenSteigerung()
        {
            return this.nebenkostenSteigerung;
        }

        public void setBeitragBasisversorgung(decimal value)
        {
            var oldValue = this.beitragBasisversorgung;
            this.beitragBasisversorgung = value;
            this.doDataChangedEvent(oldValue, this.beitragBasisversorgung);
        }

        public decimal getBeitragBasisversorgung()
        {
            return this.beitragBasisversorgung;
        }

        public void setVerzoegerterAnsparbeginnJahre(int value)
        {
            // Read at the end of the calculation to set beitragBeginnJahr.
            var oldValue = this.verzoegerterAnsparbeginnJahre;
            this.verzoegerterAnsparbeginnJahre = value;
            this.doDataChangedEvent(oldValue, this.verzoegerterAnsparbeginnJahre);
        }

        public int getVerzoegerterAnsparbeginnJahre()
        {
            return this.verzoegerterAnsparbeginnJahre;
        }

        public void setAusfinanzierungBeitraegeAnpassen(bool value)
        {
            this.ausfinanzierungBeitraegeAnpassen = value;
        }

        public bool isAusfinanzierungBeitraegeAnpassen()
        {
            return this.ausfinanzierungBeitraegeAnpassen;
        }

        public void setAktuelleNebenkosten(decimal value)
        {
            // Starting amount that getNebenkostenAlleJahre projects forward to the
            // retirement-start year.
            var oldValue = this.aktuelleNebenkosten;
            this.aktuelleNebenkosten = value;
            this.doDataChangedEvent(oldValue, this.aktuelleNebenkosten);
        }

        public decimal getAktuelleNebenkosten()
        {
            return this.aktuelleNebenkosten;
        }

        public void setErfassungNebenkosten(ErfassungNebenkosten value)
        {
            var oldValue = this.erfassungNebenkosten;
            this.erfassungNebenkosten = value;
            this.doDataChangedEvent(oldValue, this.erfassungNebenkosten);
        }

        public ErfassungNebenkosten getErfassungNebenkosten()
        {
            return this.erfassungNebenkosten;
        }

        public VersorgungsWegBasisrente getBasisrenteELLEREL()
        {
            // Returns null if no calculation has run yet, for example while no customer is set.
            this.cleanUp();
            return this.basisrenteELLEREL;
        }

        public decimal getNebenkostenWohnflaeche()
        {
            // Multiplies the per-square-metre value by the area, for example 2.22 × 80 = 177.60.
            return this.nebenkostenJeQuadratmeter * this.anzahlQuadratmeter;
        }

        /// <summary>
        /// Copies only the entries up to and including 2030 into a new list, keeping their order.
        /// Reading the source list may trigger a recalculation first.
        /// </summary>
        public IListJN<BetragDatum> getListSteuererstattungBis2030()
        {
            IListJN<BetragDatum> list = new ListJN<BetragDatum>();

            foreach (BetragDatum bd in this.getSteuerersparnisAlleJahre())
            {
                if (bd.getJahr() <= 2030)
                {
                    list.add(bd);
                }
            }

            return list;
        }

        public decimal getNebenkostenDetailliertGesamt()
        {
            // Adds up getNebenkostenNachZahlungsweise of each detailed entry. An empty list gives
            // 0.
            decimal erg = new decimal(0);
            foreach (NebenkostenDetailliertData nd in this.nebenkostenDetailliertData)
            {
                erg += nd.getNebenkostenNachZahlungsweise();
            }

            return erg;
        }

        public IListJN<BetragDatum> getNebenkostenAlleJahre()
        {
            // The retirement-start date comes from the customer's base-data outputs, so a customer
            // must be set. The span runs from the application's calculation date to that date.
            var rentenbeginn = this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.L);
            // Passes aktuelleNebenkosten as the starting payment and nebenkostenSteigerung as the
            // dynamisation input, giving one BetragDatum per year.
            return FinancialRechner.getDynamisierungAnfangszahlungAlleJahre(AppContextProvider.getApplicationContext().getBerechnungsdatum(), rentenbeginn, this.aktuelleNebenkosten, this.nebenkostenSteigerung);
        }

        public decimal getNebenkostenRentenbeginnJahr()
        {
            // Computes the whole yearly list again on each call and reads only its last entry.
            IListJN<BetragDatum> list = this.getNebenkostenAlleJahre();
            // Relies on the list being non-empty and on its last entry being the retirement-start
            // year.
            return list.get(list.size() - 1).getBetragswert();
        }

        public IListJN<BetragDatum> getListNebenKostenSteigerung()
        {
            // Clearing first keeps repeated calls from stacking duplicates. The table runs over 22
            // years, and the first year holds zero.
            this.listNebenKostenSteigerung.clear();
            this.listNebenKostenSteigerung.add(new BetragDatum(0.00m, 1995));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.0110m, 1996));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.0436m, 1997));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.0459m, 1998));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.0671m, 1999));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.1424m, 2000));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.2119m, 2001));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.2107m, 2002));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.2436m, 2003));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.2838m, 2004));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.3790m, 2005));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.4758m, 2006));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.5206m, 2007));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.6380m, 2008));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.6157m, 2009));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.6253m, 2010));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.7350m, 2011));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.8110m, 2012));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.8689m, 2013));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.8604m, 2014));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.7934m, 2015));
            this.listNebenKostenSteigerung.add(new BetragDatum(0.7450m, 2016));
            return this.listNebenKostenSteigerung;
        }

        public IListJN<BetragDatum> getListNebenkostenNettokaltmiete()
        {
            // Same clear-and-refill pattern as the other tables, 22 entries with the first year at
            // zero.
            this.listNebenKostenNettokaltmiete.clear();
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0m, 1995));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.0330m, 1996));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.0586m, 1997));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.0708m, 1998));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.0806m, 1999));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.0940m, 2000));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1062m, 2001));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1209m, 2002));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1331m, 2003));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1429m, 2004));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1538m, 2005));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1661m, 2006));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1795m, 2007));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.1941m, 2008));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.2063m, 2009));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.2210m, 2010));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.2369m, 2011));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.2515m, 2012));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.2674m, 2013));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.2869m, 2014));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.3028m, 2015));
            this.listNebenKostenNettokaltmiete.add(new BetragDatum(0.3187m, 2016));
            return this.listNebenKostenNettokaltmiete;
        }

        public IListJN<BetragDatum> getListNebenkostenWohnung()
        {
            // Same clear-and-refill pattern, 22 entries with the first year at zero.
            this.listNebenKostenWohnung.clear();
            this.listNebenKostenWohnung.add(new BetragDatum(0m, 1995));
            this.listNebenKostenWohnung.add(new BetragDatum(0.0434m, 1996));
            this.listNebenKostenWohnung.add(new BetragDatum(0.0896m, 1997));
            this.listNebenKostenWohnung.add(new BetragDatum(0.1289m, 1998));
            this.listNebenKostenWohnung.add(new BetragDatum(0.1493m, 1999));
            this.listNebenKostenWohnung.add(new BetragDatum(0.1723m, 2000));
            this.listNebenKostenWohnung.add(new BetragDatum(0.1927m, 2001));
            this.listNebenKostenWohnung.add(new BetragDatum(0.2090m, 2002));
            this.listNebenKostenWohnung.add(new BetragDatum(0.2293m, 2003));
            this.listNebenKostenWohnung.add(new BetragDatum(0.2564m, 2004));
            this.listNebenKostenWohnung.add(new BetragDatum(0.2741m, 2005));
            this.listNebenKostenWohnung.add(new BetragDatum(0.2904m, 2006));
            this.listNebenKostenWohnung.add(new BetragDatum(0.3094m, 2007));
            this.listNebenKostenWohnung.add(new BetragDatum(0.3202m, 2008));
            this.listNebenKostenWohnung.add(new BetragDatum(0.3351m, 2009));
            this.listNebenKostenWohnung.add(new BetragDatum(0.3569m, 2010));
            this.listNebenKostenWohnung.add(new BetragDatum(0.3758m, 2011));
            this.listNebenKostenWohnung.add(new BetragDatum(0.3881m, 2012));
            this.listNebenKostenWohnung.add(new BetragDatum(0.4043m, 2013));
            this.listNebenKostenWohnung.add(new BetragDatum(0.4138m, 2014));
            this.listNebenKostenWohnung.add(new BetragDatum(0.4301m, 2015));
            this.listNebenKostenWohnung.add(new BetragDatum(0.4450m, 2016));
            return this.listNebenKostenWohnung;
        }

        public IListJN<BetragDatum> getListNebenkostenHaushaltsenergie()
        {
            // Same clear-and-refill pattern. This table also contains negative values.
            this.listNebenKostenHaushaltsenergie.clear();
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.0000m, 1995));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(-0.0109m, 1996));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.0145m, 1997));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(-0.0054m, 1998));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.0181m, 1999));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.1289m, 2000));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.2323m, 2001));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.2196m, 2002));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.2613m, 2003));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.3103m, 2004));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.4574m, 2005));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.6080m, 2006));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.6697m, 2007));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.8566m, 2008));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.8113m, 2009));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.8149m, 2010));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.9855m, 2011));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(1.1016m, 2012));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(1.1887m, 2013));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(1.1688m, 2014));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(1.0472m, 2015));
            this.listNebenKostenHaushaltsenergie.add(new BetragDatum(0.9564m, 2016));
            return this.listNebenKostenHaushaltsenergie;
        }

        public string[] getNebenKostenJeQMJahre()
        {
            // Returns the array itself, not a copy, so changes by a caller alter the field.
            return this.nebenKostenJeQMJahre;
        }

        public decimal[] getNebenKostenJeQMWerte()
        {
            // Returns the array itself, which stays index-aligned with the labels from
            // getNebenKostenJeQMJahre.
            return this.nebenKostenJeWerte;
        }

        public decimal getNebenKostenJeQMAVG()
        {
            // Same value as the starting default of nebenkostenJeQuadratmeter.
            return NEBEN_KOSTEN_JE_Q_MAVG;
        }

        public decimal getSteigerungBasisrente()
        {
            // This getter and the ones below that do not call cleanUp return whatever the last
            // calculation stored, which is zero before any run.
            return this.steigerungBasisrente;
        }

        public decimal getBasisrenteBruttorente()
        {
            return this.basisrenteBruttorente;
        }

        public decimal getBruttorenteRentenBeginnJahr()
        {
            return this.bruttorenteRentenBeginnJahr;
        }

        public decimal getNettobeitragLetztesJahr()
        {
            return this.nettobeitragLetztesJahr;
        }

        /// <summary>
        /// In net mode this value feeds the contract as its net contribution. The calculation then
        /// overwrites it with the contract's computed yearly net contribution.
        /// </summary>
        public void setNettobeitragAktuellesJahr(decimal value)
        {
            var oldValue = this.nettobeitragAktuellesJahr;
            this.nettobeitragAktuellesJahr = value;
            this.doDataChangedEvent(oldValue, this.nettobeitragAktuellesJahr);
        }

        public decimal getNettobeitragAktuellesJahr()
        {
            this.cleanUp();
            // May trigger a recalculation first.
            return this.nettobeitragAktuellesJahr;
        }

        public decimal getSteuerersparnisGesamt()
        {
            return this.steuerersparnisGesamt;
        }

        public decimal getSteuerersparnisLetztesJahr()
        {
            return this.steuerersparnisLetztesJahr;
        }

        public decimal getSteuerersparnisAktuellesJahr()
        {
            return this.steuerersparnisAktuellesJahr;
        }

        public decimal getSparleistungBeginnjahr()
        {
            // Triggers the calculation if needed, because this value comes only from the
            // tax-savings service inside it.
            this.cleanUp();
            return this.sparleistungBeginnjahr;
        }

        public void setAusfinanzierungsfaktorNk(decimal value)
        {
            // No change event. The calculation overwrites this with its own factor on every run.
            this.ausfinanzierungsfaktorNk = value;
        }

        public decimal getAusfinanzierungsfaktorNk()
        {
            return this.ausfinanzierungsfaktorNk;
        }

        public void setBeitragsvorgabe(Beitragsvorgabe value)
        {
            // The enum is passed as int for both the old and the new value of the event.
            var oldValue = (int)this.beitragsvorgabe;
            this.beitragsvorgabe = value;
            this.doDataChangedEvent(oldValue, (int)this.beitragsvorgabe);
        }

        public Beitragsvorgabe getBeitragsvorgabe()
        {
            // May trigger a recalculation first.
            this.cleanUp();
            return this.beitragsvorgabe;
        }

        public decimal getSparleistungBenoetigt()
        {
            // May trigger a recalculation first.
            this.cleanUp();
            return this.sparleistungBenoetigt;
        }

        public void setZuschussNebenkosten(bool? value)
        {
            this.zuschussNebenkosten = value;
        }

        public bool? isZuschussNebenkosten()
        {
            return this.zuschussNebenkosten;
        }

        public void setNebenkostenDetailliertData(IListJN<NebenkostenDetailliertData> value)
        {
            // Replaces the reference. The property below needs the stored list to be a ListJN,
            // because its getter casts to that type.
            this.nebenkostenDetailliertData = value;
        }

        public IListJN<NebenkostenDetailliertData> getNebenkostenDetailliertData()
        {
            return this.nebenkostenDetailliertData;
        }

        public ListJN<NebenkostenDetailliertData> NebenkostenDetailliertData
        {
            // The cast throws if the stored list is another IListJN implementation.
            get { return (ListJN<NebenkostenDetailliertData>)this.getNebenkostenDetailliertData(); }
            set { this.setNebenkostenDetailliertData(value); }
        }

        /// <summary>
        /// Runs three passes that each set run: first a reference contract with contribution 1200
        /// to find the needed contribution, then the real contract with the chosen gross or net
        /// contribution to collect the results, then a second reference contract without the
        /// maximum-savings option to scale the delayed-start contribution.
        /// </summary>
        private void berechenBasisrenteELLEREL()
        {
            // Reset before the passes, so it holds no stale year while the run is in progress. It
            // is filled again near the end.
            this.beitragBeginnJahr = null;
            this.run = 1;
            // A new contract replaces the previous one on each run, so no settings from an earlier
            // run carry over.
            this.basisrenteELLEREL = new VersorgungsWegBasisrenteELLEREL();
            this.basisrenteELLEREL.setSelektiert(true);
            this.basisrenteELLEREL.setIstRentensteigerungEingegeben(true);
            this.basisrenteELLEREL.setBeitragDurchUserGeaendert(true);
            this.basisrenteELLEREL.setUmsetzung(true);

            this.basisrenteELLEREL.setKunde(this.getKunde());

            this.basisrenteELLEREL.setProduktVariante(this.produktVarianteBasisrenteELLEREL);
            // Reference contribution. Dividing a target rent by the rent it buys scales it
            // linearly.
            this.basisrenteELLEREL.setSparleistungAktuellesJahr(1200);
            this.basisrenteELLEREL.setRentensteigerung(this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten());

            // Yearly gross rent (monthly value × 12) that the reference contribution buys in the
            // retirement-start year.
            var temp1 = this.basisrenteELLEREL.getBruttoRenteJahrI(this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.L).getYear()) * 12;

            // Avoids a division by zero in the next step. With temp1 = 1 the ratio becomes 1200 ×
            // Nebenkosten before the cap.
            if (temp1 == 0)
            {
                temp1 = 1;
            }

            // Example: Nebenkosten at retirement start 3000 and temp1 600 give 1200 × 5 = 6000.
            // With a maximum of 4000 the result is 4000.
            this.sparleistungBenoetigt = Math.Min(1200 * (this.getNebenkostenRentenbeginnJahr() / temp1), this.getSparleistungMaximal());

            // Chooses the gross contribution by Beitragsvorgabe. Any other value, including
            // IndividuellerNettobeitrag, gives 0, but the net branch below does not use it.
            decimal personalizedBeitrag;
            if (this.beitragsvorgabe == Beitragsvorgabe.DurchschnittsberechnungNach2025)
            {
                personalizedBeitrag = this.sparleistungBenoetigt;
            }
            else if (this.beitragsvorgabe == Beitragsvorgabe.MaximalerSparbeitrag)
            {
                personalizedBeitrag = this.getSparleistungMaximal();
            }
            else if (this.beitragsvorgabe == Beitragsvorgabe.IndividuellerBruttobeitrag)
            {
                // This is the stored user value. It was capped only if it was set after an earlier
                // run had created a contract.
                personalizedBeitrag = this.getSparleistungBasisrenteELLEREL();
            }
            else
            {
                personalizedBeitrag = 0;
            }

            this.run = 2;

            // The contract settings change here, so it is marked dirty and given the
            // maximum-savings option before its rent is read again.
            this.basisrenteELLEREL.setDirty(true);
            this.basisrenteELLEREL.setUseHatMaximaleSparleistungBasisrente(true);
            if (this.beitragsvorgabe == Beitragsvorgabe.IndividuellerNettobeitrag)
            {
                this.basisrenteELLEREL.setBeitragsvorgabe(Common_Base_Calc.Types.Enums.Beitragsvorgabe.NETTOBEITRAG_VI);
                // Net mode passes the stored net contribution, which the results later in this
                // method overwrite.
                this.basisrenteELLEREL.setNettobeitragVI(this.nettobeitragAktuellesJahr);
            }
            else
            {
                this.basisrenteELLEREL.setBeitragsvorgabe(Common_Base_Calc.Types.Enums.Beitragsvorgabe.BRUTTOBEITRAG_VI);
                this.basisrenteELLEREL.setSparleistungAktuellesJahr(personalizedBeitrag);
            }

            // Yearly gross rent for the chosen contribution. It is reused by the third pass and by
            // the coverage factor.
            var temp = this.basisrenteELLEREL.getBruttoRenteJahrI(this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.L).getYear()) * 12;

            // Clears and refills the list in place, one entry per savings-phase year with its tax
            // saving and payment year.
            this.getSteuerersparnisAlleJahre().clear();
            foreach (var phase in this.basisrenteELLEREL.getVersorgungsweg().getVersorgungVI().getAnsparphase())
            {
                this.getSteuerersparnisAlleJahre().add(new BetragDatum(phase.getSteuerersparnis(), phase.getEinzahlungsjahr()));
            }

            // The tax-savings service works on the whole customer. Its totals feed the contract's
            // start-year savings.
            IInputSteuerersparnis iss = new InputSteuerersparnis(this.getKunde());
            SteuerersparnisService sss = new SteuerersparnisService(iss);
            IOutputSteuerersparnis output = sss.getOutputSteuerersparnis();

            // The total saving is taken for the year of the contract's insurance start, alongside
            // the averaged and pension-law values.
            this.sparleistungBeginnjahr = this.basisrenteELLEREL.getSparleistungBeginnJahr(ListHelper.getJahresWertBetragDatum(output.getGesamtersparnis(), this.basisrenteELLEREL.getVersicherungsbeginnVI()), output.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), output.getSteuerersparnisAlterseinkuenftegesetz(), output.getGesamtErsparnisSchnitt());

            // Tax saving in the calculation year and in the year before retirement start.
            this.steuerersparnisAktuellesJahr = this.basisrenteELLEREL.getSteuerErsparnisJahrI(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());
            this.steuerersparnisLetztesJahr = this.basisrenteELLEREL.getSteuerErsparnisJahrI(this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.L).getYear() - 1);
            this.steuerersparnisGesamt = this.basisrenteELLEREL.getVersorgungsweg().getVersorgungVI().getAnsparphasesummen().getSummeSteuerersparnis();

            // Written to the fields directly, so no change events are raised for these results.
            this.nettobeitragAktuellesJahr = this.basisrenteELLEREL.getNettobeitrag() * 12;
            // Takes the last entry of the yearly net contributions and assumes the list is
            // non-empty.
            this.nettobeitragLetztesJahr = this.basisrenteELLEREL.getNettobeitragAlleJahre().get(this.basisrenteELLEREL.getNettobeitragAlleJahre().size() - 1).getBetragswert();

            this.bruttorenteRentenBeginnJahr = this.basisrenteELLEREL.getBruttorente() * 12;

            // Gross rent of the benefit-phase item for the retirement-start year, read from the
            // contract's benefit phase rather than from getBruttorente.
            this.basisrenteBruttorente = this.basisrenteELLEREL.getVersorgungsweg().getVersorgungVI().getLeistungsphaseItemJahrI(this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.L).getYear()).getBruttorente();
            this.steigerungBasisrente = this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();

            // Example: calculation year Y with the default delay of 5 gives Y + 5.
            this.beitragBeginnJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + this.getVerzoegerterAnsparbeginnJahre();

            // Reset to gross so that later price calculations on basisrenteELLEREL do not keep the net
            // specification from this run.
            this.basisrenteELLEREL.setBeitragsvorgabe(Common_Base_Calc.Types.Enums.Beitragsvorgabe.BRUTTOBEITRAG_VI);

            this.run = 3;

            // Second reference contract with the same product variant and contribution 1200, built
            // separately so that basisrenteELLEREL keeps its results.
            Common_Core.Model.SzenarioDaten.VersorgungsWegBasisrente meinBasisrenteELLEREL = new VersorgungsWegBasisrenteELLEREL();
            meinBasisrenteELLEREL.setSelektiert(true);
            meinBasisrenteELLEREL.setIstRentensteigerungEingegeben(true);
            meinBasisrenteELLEREL.setBeitragDurchUserGeaendert(true);
            meinBasisrenteELLEREL.setUmsetzung(true);

            meinBasisrenteELLEREL.setKunde(this.getKunde());

            meinBasisrenteELLEREL.setProduktVariante(this.produktVarianteBasisrenteELLEREL);
            meinBasisrenteELLEREL.setDirty(true);
            // This contract is priced without the maximum-savings option, unlike basisrenteELLEREL, so
            // its reference rent can differ from temp1.
            meinBasisrenteELLEREL.setUseHatMaximaleSparleistungBasisrente(false);
            meinBasisrenteELLEREL.setSparleistungAktuellesJahr(1200);
            meinBasisrenteELLEREL.setRentensteigerung(this.getKunde().getBerechnungsparameter().getRenditen().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten());

            // Same zero guard as for temp1, so the division below cannot fail.
            var temp2 = meinBasisrenteELLEREL.getBruttoRenteJahrI(this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.L).getYear()) * 12;
            if (temp2 == 0)
            {
                temp2 = 1;
            }

            // Scales 1200 by the ratio of rents. Example: temp 4800 and temp2 600 give 1200 × 8 =
            // 9600.
            this.sparleistungVerzoegert = 1200 * (temp / temp2);

            // Computes the projected Nebenkosten again. They are unchanged since the
            // needed-contribution step.
            var ergebnis3 = this.getNebenkostenRentenbeginnJahr();
            if (ergebnis3 != 0 && ergebnis3 > 1)
            {
                // Example: temp 2400 and Nebenkosten 3000 give 0.8. With temp 3600 the ratio 1.2
                // is capped to 1.
                this.setAusfinanzierungsfaktorNk(Math.Min(temp / ergebnis3, 1));
            }
            else
            {
                // Nebenkosten of 1 or less, including zero and negative values, count as fully
                // covered.
                this.setAusfinanzierungsfaktorNk(1);
            }
        }

        protected override void cleanUp()
        {
            if (!this.isDirty())
            {
                return;
            }

            // Without a customer the flag stays set, so the next cleanUp-calling getter tries the
            // calculation again.
            if (this.getKunde() == null)
            {
                return;
            }

            // The dirty flag must be cleared before berechenBasisrenteELLEREL runs. That method calls
            // getters such as getSparleistungBasisrenteELLEREL and getSteuerersparnisAlleJahre, which
            // call cleanUp again. Clearing the flag afterwards would recurse without end.
            this.setDirty(false);
            this.berechenBasisrenteELLEREL();
        }

        public ProduktVariante ProduktVarianteBasisrenteELLEREL
        {
            get { return this.getProduktVarianteBasisrenteELLEREL(); }
            set { this.setProduktVarianteBasisrenteELLEREL(value); }
        }

        public decimal SparleistungVerzoegert
        {
            get { return this.getSparleistungVerzoegert(); }
            set { this.setSparleistungVerzoegert(value); }
        }

        public int? BeitragBeginnJahr
        {
            get { return this.getBeitragBeginnJahr(); }
            set { this.setBeitragBeginnJahr(value); }
        }

        /// <summary>
        /// Reading goes through cleanUp and may trigger a recalculation. Writing is capped once a
        /// contract exists.
        /// </summary>
        public decimal SparleistungBasisrenteELLEREL
        {
            get { return this.getSparleistungBasisrenteELLEREL(); }
            set { this.setSparleistungBasisrenteELLEREL(value); }
        }

        public int AnzahlQuadratmeter
        {
            get { return this.getAnzahlQuadratmeter(); }
            set { this.setAnzahlQuadratmeter(value); }
        }

        public decimal NebenkostenJeQuadratmeter
        {
            get { return this.getNebenkostenJeQuadratmeter(); }
            set { this.setNebenkostenJeQuadratmeter(value); }
        }

        public decimal NebenkostenSteigerung
        {
            get { return this.getNebenkostenSteigerung(); }
            set { this.setNebenkostenSteigerung(value); }
        }

        public decimal BeitragBasisversorgung
        {
            get { return this.getBeitragBasisversorgung(); }
            set { this.setBeitragBasisversorgung(value); }
        }

        public int VerzoegerterAnsparbeginnJahre
        {
            get { return this.getVerzoegerterAnsparbeginnJahre(); }
            set { this.setVerzoegerterAnsparbeginnJahre(value); }
        }

        public bool AusfinanzierungBeitraegeAnpassen
        {
            get { return this.isAusfinanzierungBeitraegeAnpassen(); }
            set { this.setAusfinanzierungBeitraegeAnpassen(value); }
        }

        public decimal AktuelleNebenkosten
        {
            get { return this.getAktuelleNebenkosten(); }
            set { this.setAktuelleNebenkosten(value); }
        }

        public ErfassungNebenkosten ErfassungNebenkosten
        {
            get { return this.getErfassungNebenkosten(); }
            set { this.setErfassungNebenkosten(value); }
        }

        /// <summary>
        /// Reading may trigger a recalculation that replaces the value just set.
        /// </summary>
        public decimal NettobeitragAktuellesJahr
        {
            get { return this.getNettobeitragAktuellesJahr(); }
            set { this.setNettobeitragAktuellesJahr(value); }
        }

        public decimal AusfinanzierungsfaktorNk
        {
            get { return this.getAusfinanzierungsfaktorNk(); }
            set { this.setAusfinanzierungsfaktorNk(value); }
        }

        /// <summary>
        /// Reading may trigger a recalculation. Writing raises a change event with the enum as int.
        /// </summary>
        public Beitragsvorgabe Beitragsvorgabe
        {
            get { return this.getBeitragsvorgabe(); }
            set { this.setBeitragsvorgabe(value); }
        }

        /// <summary>
        /// Nullable, with no change event on set.
        /// </summary>
        public bool? ZuschussNebenkosten
        {
            get { return this.isZuschussNebenkosten(); }
            set { this.setZuschussNebenkosten(value); }
        }
    }
}
