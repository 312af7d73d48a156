/*
 * Models one capital-investment provision path (fund types RT_FI1 to RT_FI4 and life insurance
 * RT_LV) for the customer returned by getKunde(), keeping the user's inputs and a cached
 * calculator result. Setters either raise a data-changed event or mark the object dirty when the
 * value differs. Every getter that reads the result calls cleanUp first, and cleanUp runs
 * berechneVersorgungsweg only while the object is dirty. That calculation builds tax-saving and
 * time data, passes everything to the capital-products mapper and, for fund types, overwrites the
 * payout rows with a drawdown plan and recomputes yield and efficiency. Per-period getters divide
 * the stored yearly amounts by the factor, which is 12 for monthly and 1 for yearly values. Most
 * rates are read from the customer's calculation parameters or the configuration on each call, so
 * a customer must be attached before they are used.
 */
using System;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Types.Charting.Interfaces;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Calc_Mapper;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Zeitdaten.Input;
using Common_Core.Basisklassen;
using Common_Core.Basisklassen.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten
{
    /// <summary>
    /// The fields are the state that setters, getters and the lazy calculation share. Marking the
    /// object dirty is what makes the next output getter recalculate, and the cached result lives
    /// in versorgungswegeOutput.
    /// </summary>
    [Serializable]
    public class VersorgungswegKapital : AbstractBaseObject, IChartNettoRenditeAuswahlItem, IVorsorgeWegCore
    {
        #region Felder

        /// <summary>
        /// The mapper is created once per instance and kept for its whole lifetime.
        /// getKapitalMapper attaches the current customer before each use.
        /// </summary>
        private readonly Calc_Kapitalprodukte_Mapper kapitalMapper;


        //Desktop Produkt Parameter
        private decimal assetAllocation;
        /// <summary>
        /// The yearly growth rate of the contribution, passed into the Betrag built by
        /// getSparleistungAktuellesJahrAsBetrag.
        /// </summary>
        private decimal beitragsDynamik;
        /// <summary>
        /// Chooses how getBeitragsZahlungsdauer works. When false it returns the plain year
        /// difference. When true it returns the stored or derived duration.
        /// </summary>
        private bool beitragsZahlungsdauerKuerzen;
        /// <summary>
        /// The single premium is passed both inside the Betrag and as its own mapper argument.
        /// getBruttoOhneEinmalbeitrag subtracts it again on the yearly level.
        /// </summary>
        private decimal einmalBeitrag;

        /// <summary>
        /// This value is only stored and returned. Its setter neither raises an event nor marks the
        /// object dirty.
        /// </summary>
        private decimal istAssetAllocation;
        /// <summary>
        /// While false, getRentenbeginnJahr returns the default start and ignores rentenbeginnJahr
        /// completely.
        /// </summary>
        private bool rentenbeginnJahrDurchUserGeaendert;
        /// <summary>
        /// The product type decides which parameter set each rate getter reads. It also decides
        /// whether the drawdown plan replaces the payout phase.
        /// </summary>
        private Rententyp rententyp;
        /// <summary>
        /// Only the two-argument constructor sets this field. The getters in this class pass
        /// ProduktVariante.STANDARD to the parameter and configuration lookups instead.
        /// </summary>
        private ProduktVariante produktVariante;
        /// <summary>
        /// Null means the form is derived from the customer's investment strategy in getAnlageform.
        /// </summary>
        private Anlageform? anlageform;
        /// <summary>
        /// The constructor initialises this from the configuration. It reaches the mapper through
        /// getSetzungAnsparjahre as the setting argument.
        /// </summary>
        private SetzungAnsparjahre setzungAnsparjahre;

        /// <summary>
        /// The yearly contribution for the first year; the two-argument constructor sets it to
        /// 3600.
        /// </summary>
        private decimal sparleistungAktuellesJahr;
        /// <summary>
        /// Per-year contributions handed to the mapper together with the flag
        /// sparleistungFuerAlleJahreGegeben.
        /// </summary>
        private IListJN<BetragDatum> sparleistungAlleJahre;
        private bool sparleistungFuerAlleJahreGegeben;
        /// <summary>
        /// The plain setter changes this without an event; setUmsetzungMitDoDataChanged raises one.
        /// </summary>
        private bool umsetzung;

        /// <summary>
        /// The cached calculator result. It stays null until a calculation has run with a customer
        /// attached.
        /// </summary>
        private VersorgungswegeOutput versorgungswegeOutput;

        /// <summary>
        /// This payment mode is passed to the mapper. The time-data input built in
        /// berechneVersorgungsweg always uses JAEHRLICH instead.
        /// </summary>
        private Zahlungsweise zahlungsweise;
        /// <summary>
        /// This rate is used only while zinsAnsparphaseManuell is true; otherwise
        /// getZinsAnsparphase reads the parameters.
        /// </summary>
        private decimal zinsAnsparphase;
        private bool zinsAnsparphaseManuell;

        /// <summary>
        /// The constructor replaces this initial value with the date derived from the calculation
        /// date.
        /// </summary>
        private DateTimeJN beitragsbeginn = new DateTimeJN();
        /// <summary>
        /// -1 marks "no duration stored yet". getBeitragsZahlungsdauer replaces it with the maximum
        /// when shortening is enabled.
        /// </summary>
        private int beitragsZahlungsdauer = -1;
        /// <summary>
        /// This is the divisor for all per-period getters. setMonatswerte keeps it in step with
        /// monatswerte, while setFaktor writes it without touching that flag.
        /// </summary>
        private decimal faktor = 12;
        private decimal faktorSofortSteuerabschlag = 0.0M;
        private decimal basiszinsVorabpauschale = 0.014M;
        private decimal wkPauschaleBasiszins = 0.3M;
        private decimal satzTeilfreistellung = 0.3M;
        /// <summary>
        /// The value starts at -1 and is only stored and returned in this class.
        /// </summary>
        private decimal intervallFondswechselUngerundetKumuliert = -1;
        private bool istSelektiert = true;
        private bool monatswerte = true;
        /// <summary>
        /// If the user-changed flag is set while this still holds 1900, getRentenbeginnJahr clamps
        /// it up to the earliest allowed start year.
        /// </summary>
        private DateTimeJN rentenbeginnJahr = new DateTimeJN(1900, 1, 1);
        private DateTimeJN rentenbeginnJahrDefault = new DateTimeJN(1900, 1, 1);

        #endregion

        #region Konstruktoren

        /// <summary>
        /// Needs the application context and the configuration manager to be available, because the
        /// contribution start and the savings-year setting are read from them. No customer is
        /// attached at this point.
        /// </summary>
        public VersorgungswegKapital()
        {
            kapitalMapper = new Calc_Kapitalprodukte_Mapper();
            sparleistungAlleJahre = new ListJN<BetragDatum>();
            // The start date comes from the calculation date and two configuration values: whether
            // an insurance start date is used, and a threshold in days for moving to the next
            // month.
            beitragsbeginn = DateUtil.getVersicherungsbeginn(AppContextProvider.getApplicationContext().getBerechnungsdatum(),
                                                             ConfigManager.getInstance().getApplicationSettings().isUseVersicherungsbeginn(),
                                                             ConfigManager.getInstance().getApplicationSettings().getVersicherungsbeginnThresholdDaysNextMonth());
            setzungAnsparjahre = ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre();
        }

        /// <summary>
        /// The default savings of 3600 per year gives 300 per month with the default factor of 12.
        /// </summary>
        public VersorgungswegKapital(Rententyp rententyp, ProduktVariante produktVariante) : this()
        {
            this.rententyp = rententyp;
            this.produktVariante = produktVariante;
            //Desktop: Default-Wert
            sparleistungAktuellesJahr = 3600;
        }

        #endregion

        #region Methoden

        /// <summary>
        /// Fund and LV types read the acquisition cost rate from the capital parameters, keyed by
        /// the customer's strategy and type. Every other type reads it from the annuity parameters
        /// with the STANDARD variant.
        /// </summary>
        public decimal getAbschlusskostenSatz()
        {
            switch (getRententyp())
            {
                case Rententyp.RT_FI1:
                case Rententyp.RT_FI2:
                case Rententyp.RT_FI3:
                case Rententyp.RT_FI4:
                case Rententyp.RT_LV:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getAbschlusskostenSatz(getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie(), getRententyp());
                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getAbschlusskostenSatz(ProduktVariante.STANDARD, getRententyp());
            }
        }

        /// <summary>
        /// The number of years over which acquisition costs are spread. It is chosen by the same
        /// type split as getAbschlusskostenSatz.
        /// </summary>
        public int getAnzahlVerteiljahre()
        {
            switch (getRententyp())
            {
                case Rententyp.RT_FI1:
                case Rententyp.RT_FI2:
                case Rententyp.RT_FI3:
                case Rententyp.RT_FI4:
                case Rententyp.RT_LV:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getAnzahlVerteiljahre(getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie(),
                                                                                                                     getRententyp());
                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getAnzahlVerteiljahre(ProduktVariante.STANDARD, getRententyp());
            }
        }

        public decimal getAssetAllocation()
        {
            return assetAllocation;
        }

        /// <summary>
        /// Only fund and LV types carry a front-end load from the capital parameters. All other
        /// types get 0.
        /// </summary>
        public decimal getAusgabeaufschlagSatz()
        {
            switch (getRententyp())
            {
                case Rententyp.RT_FI1:
                case Rententyp.RT_FI2:
                case Rententyp.RT_FI3:
                case Rententyp.RT_FI4:
                case Rententyp.RT_LV:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getAusgabeaufschlagSatz(getRententyp());
                default:
                    return 0;
            }
        }

        public DateTimeJN getBeitragsbeginn()
        {
            return beitragsbeginn;
        }

        public decimal getBeitragsDynamik()
        {
            return beitragsDynamik;
        }

        /// <summary>
        /// Without shortening the duration is the plain year difference between payout start and
        /// contribution start, for example 2045 - 2025 = 20; the stored value is ignored.
        /// </summary>
        public int getBeitragsZahlungsdauer()
        {
            if (!isBeitragsZahlungsdauerKuerzen())
            {
                return getRentenbeginnJahr().getYear() - getBeitragsbeginn().getYear();
            }

            // A stored value of -1 or one longer than the available years is replaced by the
            // maximum; this getter therefore writes the field as a side effect and without raising
            // a change event.
            if (beitragsZahlungsdauer == -1 || beitragsZahlungsdauer > getRentenbeginnJahr().getYear() - getBeitragsbeginn().getYear())
            {

                // This reads the configuration value directly, not the setzungAnsparjahre field,
                // so setSetzungAnsparjahre has no effect here.
                if (ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre() == SetzungAnsparjahre.CONSTRAINT_0)
                {
                    beitragsZahlungsdauer = getRentenbeginnJahr().getYear() - getBeitragsbeginn().getYear();
                }
                else
                {
                    if (getKunde().getInteressent().getGeburtstag().compareDate(getBeitragsbeginn()) < 0)
                    {
                        // kein Abzug der Ansparjahre, wenn Geburtsjahr vor Vertragsbeginn liegt.
                        beitragsZahlungsdauer = getRentenbeginnJahr().getYear() - getBeitragsbeginn().getYear();
                    }
                    else
                    {
                        // The extra year counts the start year inclusively, for example 2045 -
                        // 2025 + 1 = 21, and applies only when the birthday is not before the
                        // contribution start.
                        beitragsZahlungsdauer = getRentenbeginnJahr().getYear() - getBeitragsbeginn().getYear() + 1;
                    }
                }
            }
            // With shortening enabled and a stored value inside the range, that value is returned
            // as it stands. For example, a stored 15 with 20 available years returns 15.
            return beitragsZahlungsdauer;
        }

        /// <summary>
        /// Bruttobeitrag Voll für Jahr 1 (Versorgungsweg)
        /// </summary>
        /// <returns>Bruttobeitrag Voll für Jahr 1</returns>
        public decimal getBruttoBeitrag()
        {
            cleanUp();

            // An empty accumulation phase yields 0 instead of reading a row.
            if (versorgungswegeOutput.getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // The first row holds a yearly amount, so the factor turns it into a per-period
                // value. For example, 3600 / 12 = 300 per month.
                return versorgungswegeOutput.getVersorgungGesamt().getAnsparphase().get(0).getSparleistung()/getFaktor();
            }
            return 0;
        }


        public decimal getBruttoOhneEinmalbeitrag()
        {
            // The single premium is removed on the yearly level before dividing again, for example
            // (300 * 12 - 1200) / 12 = 200.
            return (getBruttoBeitrag() * getFaktor() - getEinmalBeitrag()) / getFaktor();
        }

        /// <summary>
        /// Bruttorente für Jahr 1 (Versorgungsweg)
        /// </summary>
        /// <returns>Bruttorente Voll für Jahr 1</returns>
        public decimal getBruttorente()
        {
            cleanUp();
            if (versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().size() > 0)
            {
                switch (getRententyp())
                {
                    case Rententyp.RT_FI1:
                    case Rententyp.RT_FI2:
                    case Rententyp.RT_FI3:
                    case Rententyp.RT_FI4:
                        // For funds the first-year gross amount is distribution plus withdrawal,
                        // as written by the drawdown plan; other types use the mapper's gross
                        // annuity.
                        return (versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().get(0).getAusschuettung() + versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().get(0).getEntnahme()) / getFaktor();
                    default:
                        // RT_LV and all non-fund types use the gross annuity that the mapper wrote
                        // into the first payout row.
                        return versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().get(0).getBruttorente() / getFaktor();
                }
            }
            // Without any payout rows the gross amount is 0.
            return 0;
        }

        /// <summary>
        /// Eignung des Versorgungswegs
        /// </summary>
        /// <returns>Eignung</returns>
        public Eignung getEignung()
        {
            // Returns whatever setEignung stored, or UNDEFINED if it was never set.
            return eignung;
        }

        /// <summary>
        /// Declared among the methods, this field has no calculation behind it. Only setEignung
        /// writes it, and without a change event.
        /// </summary>
        private Eignung eignung = Eignung.UNDEFINED;

        public void setEignung(Eignung value)
        {
            eignung = value;
        }

        /// <summary>
        /// Holt die Einmalzahlung
        /// </summary>
        /// <returns>Einmalzahlung</returns>
        public decimal getEinmalBeitrag()
        {
            return einmalBeitrag;
        }

        /// <summary>
        /// Holt den Faktor für die Verrentung (1 für Jahresintervall, 12 für Monatsintervall).
        /// </summary>
        /// <returns>Gesamter Faktor</returns>
        public decimal getFaktor()
        {
            return faktor;
        }

        /// <summary>
        /// The getter overwrites the field from the fund parameters, so a value set through
        /// setFaktorSofortSteuerabschlag only survives for types outside FI1 to FI4 and LV.
        /// </summary>
        public decimal getFaktorSofortSteuerabschlag()
        {
            // This switch reads the field directly rather than getRententyp, which has the same
            // effect here.
            switch (rententyp)
            {
                case Rententyp.RT_FI1:
                    faktorSofortSteuerabschlag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds1().getSteuerpflichtigAnteil();
                    break;
                case Rententyp.RT_FI2:
                    faktorSofortSteuerabschlag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds2().getSteuerpflichtigAnteil();
                    break;
                case Rententyp.RT_FI3:
                    faktorSofortSteuerabschlag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds3().getSteuerpflichtigAnteil();
                    break;
                case Rententyp.RT_FI4:
                    faktorSofortSteuerabschlag = getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getInvestmentfonds4().getSteuerpflichtigAnteil();
                    break;
                case Rententyp.RT_LV:
                    // Life insurance always gets 0, whatever was set before.
                    faktorSofortSteuerabschlag = 0;
                    break;
                default:
                    break;
            }
            return faktorSofortSteuerabschlag;
        }

        public decimal getSatzTeilfreistellung()
        {
            // The partial exemption rate is looked up by type and the customer's strategy on each
            // call.
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getSatzTeilfreistellung(rententyp, getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie());
        }

        /// <summary>
        /// The value comes from the parameters each time; the field written by the setter is not
        /// read here, and the same holds for the two neighbouring getters.
        /// </summary>
        public decimal getBasiszinsVorabpauschale()
        {
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBasiszinsVorabpauschale();
        }

        public decimal getWkPauschaleBasiszins()
        {
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getWkPauschaleBasiszins();
        }

        /// <summary>
        /// Gesamte Förderung (Versorgungsweg)
        /// </summary>
        /// <returns>Gesamte Förderung</returns>
        public decimal getFoerderungGesamt()
        {
            cleanUp();
            // The funding sum over the whole accumulation phase comes straight from the aggregated
            // totals of the result.
            return versorgungswegeOutput.getVersorgungGesamt().getAnsparphasesummen().getSummeFoerderung();
        }

        public decimal getGesamtersparnisSchnitt()
        {
            // Always returns 0. The tax-saving average used in the calculation comes from the
            // tax-saving service, not from here.
            return 0;
        }

        /// <summary>
        /// Info des Versorgungswegs (Text)
        /// </summary>
        /// <returns>Info (Text)</returns>
        public string getInfo()
        {
            // Always returns an empty string.
            return string.Empty;
        }

        public decimal getIntervallFondswechselUngerundetKumuliert()
        {
            // Returns -1 until a value is set.
            return intervallFondswechselUngerundetKumuliert;
        }

        public decimal getIstAssetAllocation()
        {
            return istAssetAllocation;
        }

        /// <summary>
        /// The customer is attached on each use, because the mapper is created in the
        /// constructor before a customer is known and the customer may change.
        /// </summary>
        public Calc_Kapitalprodukte_Mapper getKapitalMapper()
        {
            if (kapitalMapper.getKunde() != getKunde())
            {
                kapitalMapper.setKunde(getKunde());
            }
            return kapitalMapper;
        }

        /// <summary>
        /// Kapitalwert nach Steuer (Versorgungsweg)
        /// </summary>
        /// <returns>Kapitalwert</returns>
        public decimal getKapitalNachSteuer()
        {
            cleanUp();
            // For fund types this is the same capital value that berechneVersorgungsweg uses as
            // the starting amount of the drawdown plan.
            return versorgungswegeOutput.getVersorgungGesamt().getKapitalwerte().getKapitalwertRentenBeginnJahr();
        }

        public string getName()
        {
            // The display name is the configured product text, not one of the built-in names
            // below.
            return getProdukt();
        }

        public decimal getNettobeitrag()
        {
            cleanUp();

            // Like getBruttoBeitrag, an empty accumulation phase gives 0.
            if (versorgungswegeOutput.getVersorgungGesamt().getAnsparphase().size() > 0)
            {
                // The net contribution of the first accumulation year is divided into periods. For
                // example, 2400 / 12 = 200.
                return versorgungswegeOutput.getVersorgungGesamt().getAnsparphase().get(0).getNettobeitrag()/ getFaktor();
            }
            return 0;
        }

        public decimal getNettorendite()
        {
            // The net yield shown for charting is the stored asset allocation value, not the
            // calculated yield from getRendite.
            return getAssetAllocation();
        }

        public decimal getNettorente()
        {
            cleanUp();

            if (versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().size() > 0)
            {
                // For fund types this first row has been overwritten with the drawdown plan's net
                // amount before it is read here.
                return versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().get(0).getNettorente()/ getFaktor();
            }
            return 0;
        }

        public string getProdukt()
        {
            // The text is looked up in the UI configuration with the STANDARD variant and the
            // current type.
            return ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getText(ProduktVariante.STANDARD, getRententyp());
        }

        public string getProduktDefaultName()
        {
            // Any type other than the five listed keeps the empty string.
            string result = string.Empty;
            switch (rententyp)
            {
                case Rententyp.RT_FI1:
                    result = "Aktienfonds";
                    break;
                case Rententyp.RT_FI2:
                    result = "Rentenfonds";
                    break;
                case Rententyp.RT_FI3:
                    result = "Offene Immofonds";
                    break;
                case Rententyp.RT_FI4:
                    result = "Mischfonds";
                    break;
                case Rententyp.RT_LV:
                    result = "Lebensversicherung";
                    break;
            }
            return result;
        }

        public string getProduktDruckName()
        {
            var textDruck = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().getTextfuerDruck(ProduktVariante.STANDARD, getRententyp());
            // An empty configured print text falls back to the built-in default name.
            if (textDruck == string.Empty)
            {
                textDruck = getProduktDefaultName();
            }
            return textDruck;
        }

        public string getProduktShortName()
        {
            // FI1 and FI2 get longer short names than their default names; FI3, FI4 and LV use the
            // same text in both methods.
            string result = string.Empty;
            switch (rententyp)
            {
                case Rententyp.RT_FI1:
                    result = "Aktien/Aktienfonds";
                    break;
                case Rententyp.RT_FI2:
                    result = "Renten/Rentenfonds";
                    break;
                case Rententyp.RT_FI3:
                    result = "Offene Immofonds";
                    break;
                case Rententyp.RT_FI4:
                    result = "Mischfonds";
                    break;
                case Rententyp.RT_LV:
                    result = "Lebensversicherung";
                    break;
            }
            return result;
        }

        public decimal getRendite()
        {
            cleanUp();
            // The total yield of the result. For fund types it has been recalculated after the
            // drawdown rows were written.
            return versorgungswegeOutput.getVersorgungGesamt().getRendite();
        }

        /// <summary>
        /// The user value is clamped to the first of January of the years between next year's age
        /// and one year before the modelled death age; without a user change the default is
        /// returned unclamped.
        /// </summary>
        public DateTimeJN getRentenbeginnJahr()
        {
            //Versicherung für X-Jährige
            var alterStart = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - getKunde().getInteressent().getGeburtsdatum().getYear();
            // Adding the age plus one to the birth date gives the year after the calculation year,
            // for example born 1980, calculated 2025: age 45, start 1980 + 46 = 2026.
            var versicherungsFuerNJaehrigeStart = new DateTimeJN(getKunde().getInteressent().getGeburtsdatum().addYears(alterStart + 1).getYear(), 1, 1);

            // The end age is the death year of VI1 minus the birth year minus one. For example,
            // death 2065 and birth 1980 give 84, so the end year is 1980 + 84 = 2064.
            var alterEnde = getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI1).getYear() - getKunde().getInteressent().getGeburtsdatum().getYear() - 1;
            var versicherungsFuerNJaehrigeEnde = new DateTimeJN(getKunde().getInteressent().getGeburtsdatum().addYears(alterEnde).getYear(), 1, 1);

            // The bounds are computed before this check, so the birth date, the death date and the
            // calculation date must all be available even when only the default is returned.
            if (!isRentenbeginnJahrDurchUserGeaendert())
            {
                return getRentenbeginnJahrDefault();
            }

            // A user year earlier than the start bound is raised to it. For example, a stored 2020
            // with a start of 2026 returns the first of January 2026.
            if (rentenbeginnJahr.compareDate(versicherungsFuerNJaehrigeStart) == -1)
            {
                return new DateTimeJN(versicherungsFuerNJaehrigeStart.getYear(), 1, 1);
            }
            // A user year later than the end bound is lowered to that bound's first of January.
            if (rentenbeginnJahr.compareDate(versicherungsFuerNJaehrigeEnde) == 1)
            {
                return new DateTimeJN(versicherungsFuerNJaehrigeEnde.getYear(), 1, 1);
            }
            // A value inside the range is returned unchanged, including its month and day, not
            // normalised to the first of January.
            return rentenbeginnJahr;
        }

        public DateTimeJN getRentenbeginnJahrDefault()
        {
            // The first of January 1900 serves as the marker for "no default set", in which case
            // the payout start from the base data is used.
            if (rentenbeginnJahrDefault.compareDate(new DateTimeJN(1900, 1, 1)) == 0)
            {
                // The payout start date for VI1 comes from the customer's base data outputs.
                return getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI1);
            }
            return rentenbeginnJahrDefault;
        }

        public decimal getRentensteigerung()
        {
            // The yearly payout increase is the rate for occupational and private pensions from
            // the annuity parameters, the same for every type.
            return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getSteigerungBetrieblichePrivateRenten();
        }

        public Rententyp getRententyp()
        {
            return rententyp;
        }

        /// <summary>
        /// An explicit form wins; otherwise conservative and balanced strategies map to IMMOBILIE
        /// and all others to VERKEHRSWERT.
        /// </summary>
        public virtual Anlageform? getAnlageform()
        {
            if (anlageform != null)
            {
                return anlageform;
            }
            switch (getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie())
            {
                case Anlagestrategie.KONSERVATIV:
                case Anlagestrategie.AUSGEWOGEN:
                    return Anlageform.IMMOBILIE;

                default:
                    return Anlageform.VERKEHRSWERT;
            }
        }

        /// <summary>
        /// Die Sozialversicherungsbelastung im ersten Jahr.
        /// </summary>
        /// <returns>Sozialversicherungsbelastung im ersten Rentenjahr</returns>
        public decimal getSozialversicherungsbelastungErstesRentenJahr()
        {
            cleanUp();
            if (versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().size() > 0)
            {
                // The social-insurance burden of the first payout row, per period. Fund types
                // carry the drawdown plan's value here.
                return versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().get(0).getSozialversicherungsbelastung() / getFaktor();
            }
            return 0;
        }

        public decimal getSparleistungAktuellesJahr()
        {
            return sparleistungAktuellesJahr;
        }

        public Betrag getSparleistungAktuellesJahrAsBetrag()
        {
            // The contribution series runs from the start year through start + duration - 1, so a
            // duration of 20 from 2025 ends in 2044.
            return new Betrag(getSparleistungAktuellesJahr(), getBeitragsDynamik(), getBeitragsbeginn().getYear(), getBeitragsbeginn().addYears(getBeitragsZahlungsdauer() - 1).getYear(), getEinmalBeitrag());
        }

        public IListJN<BetragDatum> getSparleistungAlleJahre()
        {
            // This returns the stored list instance itself, and berechneVersorgungsweg passes that
            // same instance to the mapper.
            return sparleistungAlleJahre;
        }

        public decimal getSparleistungGesamt()
        {
            cleanUp();
            // The total contributions over the accumulation phase, not divided by the factor.
            return versorgungswegeOutput.getVersorgungGesamt().getAnsparphasesummen().getSummeSparleistung();
        }

        /// <summary>
        /// Steuerbelastung des Versorgungswegs im ersten Rentenjahr
        /// </summary>
        /// <returns>Steuerbelastung im ersten Rentenjahr</returns>
        public decimal getSteuerbelastungErstesRentenJahr()
        {
            cleanUp();
            if (versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().size() > 0)
            {
                // The tax of the first payout row divided by the factor. For fund types this is
                // the drawdown plan's tax.
                return versorgungswegeOutput.getVersorgungGesamt().getLeistungsphase().get(0).getSteuerbelastung() / getFaktor();
            }
            return 0;
        }

        public decimal getSteuerersparnisAlterseinkuenftegesetzSchnitt()
        {
            // Always returns 0; berechneVersorgungsweg takes this average from the tax-saving
            // service instead.
            return 0;
        }

        /// <summary>
        /// Renten-/Auszahlungsbeginn
        /// </summary>
        /// <returns>Renten-/Auszahlungsbeginn</returns>
        public DateTimeJN getVersicherungsRentenStartdatumVI()
        {
            // Returns the same clamped or default start as getRentenbeginnJahr.
            return getRentenbeginnJahr();
        }

        /// <summary>
        /// Holt das Outputsystem.
        /// </summary>
        /// <returns>Output des Versorgung-Kalkulators</returns>
        public VersorgungswegeOutput getVersorgungsweg()
        {
            // Triggers the calculation if the object is dirty and hands back the cached result. It
            // is null while no calculation has run with a customer attached.
            cleanUp();

            return versorgungswegeOutput;
        }

        /// <summary>
        /// The management cost rate uses the same split as the acquisition cost rate:
        /// strategy-keyed capital parameters for funds and LV, annuity parameters with STANDARD
        /// otherwise.
        /// </summary>
        public decimal getVerwaltungskostenSatz()
        {
            switch (getRententyp())
            {
                case Rententyp.RT_FI1:
                case Rententyp.RT_FI2:
                case Rententyp.RT_FI3:
                case Rententyp.RT_FI4:
                case Rententyp.RT_LV:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getVerwaltungskostenSatz(getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie(), getRententyp());

                default:
                    return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getVerwaltungskostenSatz(ProduktVariante.STANDARD, getRententyp());
            }
        }

        public decimal getWirkungsgrad()
        {
            cleanUp();
            // The efficiency from the result. For fund types berechneVersorgungsweg may have
            // replaced it with the ratio of the discounted sums.
            return versorgungswegeOutput.getVersorgungGesamt().getWirkungsgrad();
        }

        public Zahlungsweise getZahlungsweise()
        {
            return zahlungsweise;
        }

        /// <summary>
        /// A manual rate bypasses the parameters; otherwise funds use the return after management
        /// costs, LV the gross life insurance return, and any other type falls back to the FI1 fund
        /// rate.
        /// </summary>
        public decimal getZinsAnsparphase()
        {
            if (zinsAnsparphaseManuell)
            {
                return zinsAnsparphase;
            }
            switch (getRententyp())
            {
                case Rententyp.RT_FI1:
                case Rententyp.RT_FI2:
                case Rententyp.RT_FI3:
                case Rententyp.RT_FI4:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getRenditeNachVerwaltungskosten(ProduktVariante.STANDARD, getRententyp());
                case Rententyp.RT_LV:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getBruttorenditeLebensversicherung(getKunde().getSzenario().getAnlagewuensche().getAnlagestrategie());
                default:
                    return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().getRenditeNachVerwaltungskosten(ProduktVariante.STANDARD, Rententyp.RT_FI1);
            }
        }

        public decimal getZinsLeistungsphase()
        {
            // The payout-phase rate is the gross annuity rate from the annuity parameters for
            // every type, with no manual override.
            return getKunde().getBerechnungsparameter().getRentenprodukteParameter().getBruttoVerrentungsZinssatz();
        }

        public bool isBeitragsZahlungsdauerKuerzen()
        {
            return beitragsZahlungsdauerKuerzen;
        }

        public bool isMonatswerte()
        {
            return monatswerte;
        }

        public bool isRentenbeginnJahrDurchUserGeaendert()
        {
            return rentenbeginnJahrDurchUserGeaendert;
        }

        public bool isSelektiert()
        {
            return istSelektiert;
        }

        public bool isSparleistungFuerAlleJahreGegeben()
        {
            return sparleistungFuerAlleJahreGegeben;
        }

        public bool isThesErtragJaNein()
        {
            // Whether income is accumulated (the ThesErtrag flag) is read from the capital
            // parameters per type and passed to the mapper.
            return getKunde().getBerechnungsparameter().getKapitalprodukteParameter().isThesErtragJaNein(getRententyp());
        }

        public bool isUmsetzung()
        {
            return umsetzung;
        }

        public bool isZinsAnsparphaseManuell()
        {
            return zinsAnsparphaseManuell;
        }

        public void setAssetAllocation(decimal value)
        {
            // The event always receives the old and the new value, even when they are equal. This
            // differs from the OhneDataChange variants, which compare first.
            decimal oldValue = assetAllocation;
            assetAllocation = value;
            doDataChangedEvent(oldValue, assetAllocation);
        }

        /// <summary>
        /// The variants without data change only mark the object dirty when the value really
        /// changes, so the next read recalculates without notifying listeners.
        /// </summary>
        public void setAssetAllocationOhneDataChange(decimal value)
        {
            decimal oldValue = assetAllocation;
            assetAllocation = value;
            if (oldValue != assetAllocation)
            {
                setDirty(true);
            }
        }

        public void setBeitragsbeginn(DateTimeJN value)
        {
            // This setter neither raises an event nor calls setDirty.
            beitragsbeginn = value;
        }

        public void setBeitragsDynamik(decimal value)
        {
            decimal oldValue = beitragsDynamik;
            beitragsDynamik = value;
            doDataChangedEvent(oldValue, beitragsDynamik);
        }

        public void setBeitragsDynamikOhneDataChange(decimal value)
        {
            decimal oldValue = beitragsDynamik;
            beitragsDynamik = value;
            if (oldValue != beitragsDynamik)
            {
                setDirty(true);
            }
        }

        /// <summary>
        /// Passing -1 restores the marker that getBeitragsZahlungsdauer replaces with the maximum
        /// while shortening is enabled.
        /// </summary>
        public void setBeitragsZahlungsdauer(int value)
        {
            int oldValue = beitragsZahlungsdauer;
            beitragsZahlungsdauer = value;
            doDataChangedEvent(oldValue, beitragsZahlungsdauer);
        }

        public void setBeitragsZahlungsdauerKuerzen(bool value)
        {
            bool oldValue = beitragsZahlungsdauerKuerzen;
            beitragsZahlungsdauerKuerzen = value;
            doDataChangedEvent(oldValue, beitragsZahlungsdauerKuerzen);
        }

        public void setBeitragsZahlungsdauerKuerzenOhneDataChange(bool value)
        {
            bool oldValue = beitragsZahlungsdauerKuerzen;
            beitragsZahlungsdauerKuerzen = value;
            if (oldValue != beitragsZahlungsdauerKuerzen)
            {
                setDirty(true);
            }
        }

        public void setBeitragsZahlungsdauerOhneDataChange(int value)
        {
            // Here too, only a real change marks the object dirty, so setting the same duration
            // again has no effect.
            int oldValue = beitragsZahlungsdauer;
            beitragsZahlungsdauer = value;
            if (oldValue != beitragsZahlungsdauer)
            {
                setDirty(true);
            }
        }

        public void setEinmalBeitrag(decimal value)
        {
            decimal oldValue = einmalBeitrag;
            einmalBeitrag = value;
            doDataChangedEvent(oldValue, einmalBeitrag);
        }

        public void setFaktor(decimal value)
        {
            // Writing the factor directly leaves monatswerte unchanged, so the two can disagree
            // until setMonatswerte is called.
            faktor = value;
        }

        public void setFaktorSofortSteuerabschlag(decimal value)
        {
            // For fund and LV types, the next call to getFaktorSofortSteuerabschlag overwrites
            // this value.
            faktorSofortSteuerabschlag = value;
        }

        public void setBasiszinsVorabpauschale(decimal value)
        {
            basiszinsVorabpauschale = value;
        }

        public void setWkPauschaleBasiszins(decimal value)
        {
            wkPauschaleBasiszins = value;
        }

        public void setSatzTeilfreistellung(decimal value)
        {
            // getSatzTeilfreistellung reads the parameters, so this stored value does not reach
            // the calculation through that getter.
            satzTeilfreistellung = value;
        }

        public void setIntervallFondswechselUngerundetKumuliert([System.Xml.Serialization.XmlIgnore] decimal value)
        {
            intervallFondswechselUngerundetKumuliert = value;
        }

        public void setIstAssetAllocation(decimal value)
        {
            // The value is stored without an event and without marking the object dirty.
            istAssetAllocation = value;
        }

        /// <summary>
        /// Switching monthly values also switches the divisor used by all per-period getters
        /// between 12 and 1.
        /// </summary>
        public void setMonatswerte(bool value)
        {
            // The flag and the factor are written together, so the per-period getters follow the
            // switch. For example, a yearly savings amount of 3600 reads as 300 with the flag set
            // and as 3600 without it.
            monatswerte = value;
            if (monatswerte)
            {
                faktor = 12;
            }
            else
            {
                faktor = 1;
            }
        }

        public void setRentenbeginnJahr(DateTimeJN value)
        {
            DateTimeJN oldValue = rentenbeginnJahr;
            rentenbeginnJahr = value;
            // Only the raw user value changes here. Reads still go through the clamping in
            // getRentenbeginnJahr, and only while the user-changed flag is set.
            doDataChangedEvent(oldValue, rentenbeginnJahr);
        }

        public void setRentenbeginnJahrDefault(DateTimeJN value)
        {
            DateTimeJN oldValue = rentenbeginnJahrDefault;
            rentenbeginnJahrDefault = value;
            // Setting the first of January 1900 here makes getRentenbeginnJahrDefault fall back to
            // the base data again.
            doDataChangedEvent(oldValue, rentenbeginnJahrDefault);
        }

        public void setRentenbeginnJahrDurchUserGeaendert(bool value)
        {
            // No event is raised, yet switching this flag changes which start year every later
            // calculation uses.
            rentenbeginnJahrDurchUserGeaendert = value;
        }

        public void setRententyp(Rententyp value)
        {
            // Changing the type switches the parameter sources of most getters and whether the
            // drawdown plan applies. No event is raised here.
            rententyp = value;
        }

        /// <summary>
        /// Setzt die Anlageform des Versorgungswegs
        /// </summary>
        /// <param name="value">Anlageform</param>
        public void setAnlageform(Anlageform? value)
        {
            // Setting null hands the choice back to the strategy mapping in getAnlageform.
            anlageform = value;
        }

        /// <summary>
        /// Legt den Wert der Selektierung auf den übergebenen Parameter fest.
        /// </summary>
        public void setSelektiert(bool value)
        {
            istSelektiert = value;
        }

        public void setSparleistungAktuellesJahr(decimal value)
        {
            decimal oldValue = sparleistungAktuellesJahr;
            sparleistungAktuellesJahr = value;
            doDataChangedEvent(oldValue, sparleistungAktuellesJahr);
        }

        public void setSparleistungAktuellesJahrOhneDataChange(decimal value)
        {
            decimal oldValue = sparleistungAktuellesJahr;
            sparleistungAktuellesJahr = value;

            if (oldValue != sparleistungAktuellesJahr)
            {
                setDirty(true);
            }
        }

        public void setSparleistungAlleJahre([System.Xml.Serialization.XmlIgnore] IListJN<BetragDatum> value)
        {
            sparleistungAlleJahre = value;
        }

        public void setSparleistungFuerAlleJahreGegeben([System.Xml.Serialization.XmlIgnore] bool value)
        {
            sparleistungFuerAlleJahreGegeben = value;
        }

        public void setUmsetzung(bool value)
        {
            umsetzung = value;
        }

        public void setUmsetzungMitDoDataChanged(bool value)
        {
            bool oldValue = umsetzung;
            umsetzung = value;
            doDataChangedEvent(oldValue, umsetzung);
        }

        public void setZahlungsweise(Zahlungsweise value)
        {
            Zahlungsweise oldValue = zahlungsweise;
            zahlungsweise = value;
            doDataChangedEvent(oldValue, zahlungsweise);
        }

        public void setZinsAnsparphase(decimal value)
        {
            // Storing a rate does not make it active; the manual flag must be set separately.
            zinsAnsparphase = value;
        }

        public void setZinsAnsparphaseManuell(bool value)
        {
            // While true, getZinsAnsparphase returns the stored rate for every type.
            zinsAnsparphaseManuell = value;
        }

        internal void setSetzungAnsparjahre(SetzungAnsparjahre setzungAnsparjahre1)
        {
            // This value reaches the mapper only through getSetzungAnsparjahre.
            // getBeitragsZahlungsdauer and the time-data input read the configuration instead.
            setzungAnsparjahre = setzungAnsparjahre1;
        }

        /// <summary>
        /// Berechnung des Versorgungsweges 4 Kapitalanlageprodukt: Investmentfonds (Anlage in Kapital)
        /// </summary>
        protected void berechneVersorgungsweg()
        {
            // Without a customer no output is produced, so getters that dereference
            // versorgungswegeOutput depend on a customer having been set before the first dirty
            // read.
            if (getKunde() == null)
            {
                return;
            }

            // The tax-saving service is built from the customer. Its outputs feed the last four
            // mapper arguments: yearly total savings, the savings under the retirement income act,
            // and two averages.
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(getKunde());
            var steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
            // The time data are always built with annual payment and the setting from the
            // configuration, not with this object's Zahlungsweise or its own setzungAnsparjahre
            // field, which is passed separately further down.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(getBeitragsbeginn(), getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                                                                 Zahlungsweise.JAEHRLICH);
            // The time-data output is taken from this service and passed to the mapper as the
            // second-to-last group of arguments.
            var zeitdatenService = new ZeitdatenService(inputZeitdaten);
            // The mapper takes its arguments by position, so their order must match its signature.
            // Each getter is evaluated here, including getBeitragsZahlungsdauer, which may write
            // its field, and getFaktorSofortSteuerabschlag, which overwrites its field for fund
            // and LV types.
            versorgungswegeOutput = getKapitalMapper().berechneKapitalprodukt(VIPA.VI1,
                                                                              getSparleistungAktuellesJahrAsBetrag(),
                                                                              getEinmalBeitrag(),
                                                                              getZinsAnsparphase(), getZinsLeistungsphase(), getRentensteigerung(),
                                                                              getFaktorSofortSteuerabschlag(),
                                                                              getBasiszinsVorabpauschale(),
                                                                              getWkPauschaleBasiszins(),
                                                                              getSatzTeilfreistellung(),
                                                                              rententyp,
                                                                              getRentenbeginnJahr(),
                                                                              getBeitragsbeginn(),
                                                                              getSparleistungAlleJahre(),
                                                                              isSparleistungFuerAlleJahreGegeben(),
                                                                              isThesErtragJaNein(),
                                                                              false,
                                                                              0,
                                                                              getVerwaltungskostenSatz(),
                                                                              getAbschlusskostenSatz(),
                                                                              getAnzahlVerteiljahre(),
                                                                              getZahlungsweise(),
                                                                              getAusgabeaufschlagSatz(),
                                                                              getBeitragsZahlungsdauer(),
                                                                              ProduktVariante.STANDARD, rententyp, Beitragsvariante.NORMAL, 0, false,
                                                                              isBeitragsZahlungsdauerKuerzen(),
                                                                               getSetzungAnsparjahre(),
                                                                              zeitdatenService.getOutputZeitdaten(),
                                                               ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getBeitragsbeginn()),
                                                                               steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                                                                               steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                                                                               steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt());
            // Only fund types get their payout phase replaced by a drawdown plan with capital
            // consumption; for RT_LV the mapper's annuity values stay as computed.
            switch (rententyp)
            {
                case Rententyp.RT_FI1:
                case Rententyp.RT_FI2:
                case Rententyp.RT_FI3:
                case Rententyp.RT_FI4:
                    // The aggregate is changed in place, so the cached versorgungswegeOutput
                    // reflects all the changes made below.
                    var versorgungsweg = versorgungswegeOutput.getVersorgungGesamt();
                    // A new calculator is created on every calculation, so no drawdown state
                    // carries over between runs.
                    var calculator = new EntnahmeplanMitKapitalverzehrCalculator();
                    // The capital value at the payout-start year is the starting capital of the
                    // drawdown plan.
                    var barwert = versorgungsweg.getKapitalwerte().getKapitalwertRentenBeginnJahr();
                    DateTimeJN ansparBeginnJahr;
                    // With no accumulation rows the drawdown plan starts from the first of January
                    // of the calculation year instead of the first contribution year.
                    if (versorgungsweg.getAnsparphase().size() > 0)
                    {
                        // The accumulation start is the first of January of the first contribution
                        // row's year.
                        ansparBeginnJahr = new DateTimeJN(versorgungsweg.getAnsparphase().get(0).getEinzahlungsjahr(), 1, 1);
                    }
                    else
                    {
                        ansparBeginnJahr = new DateTimeJN(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 1, 1);
                    }
                    // The calculator is initialised with the customer, the starting capital, the
                    // payout start and the accumulation start before its plan is read.
                    calculator.init(getKunde(), barwert, getRentenbeginnJahr(), ansparBeginnJahr);
                    var entnahmeplan = calculator.getEntnahmeplan();
                    var leistungsplan = versorgungsweg.getLeistungsphase();
                    // This sum collects only the discounted net payouts of the years copied from
                    // the plan.
                    var summeBarwertNettoRente = (decimal)0;
                    // Only the first entnahmeplan.size() payout years are overwritten; years
                    // beyond the drawdown plan keep the values from the mapper, so a shorter
                    // drawdown plan leaves mixed rows rather than throwing.
                    for (var i = 0; i < leistungsplan.size(); i++)
                    {
                        if (i < entnahmeplan.size())
                        {
                            // Eight fields are copied into each payout row. The row's gross
                            // annuity is not among them, which is why getBruttorente adds
                            // distribution and withdrawal for fund types.
                            leistungsplan.get(i).setAusgabeaufschlag(entnahmeplan.get(i).getAusgabeaufschlag());
                            leistungsplan.get(i).setKapital(entnahmeplan.get(i).getKapital());
                            leistungsplan.get(i).setAusschuettung(entnahmeplan.get(i).getAusschuettung());
                            leistungsplan.get(i).setSteuerbelastung(entnahmeplan.get(i).getSteuern());
                            leistungsplan.get(i).setSozialversicherungsbelastung(entnahmeplan.get(i).getSozialversicherung());
                            leistungsplan.get(i).setEntnahme(entnahmeplan.get(i).getEntnahme());
                            leistungsplan.get(i).setNettoausschuettung(entnahmeplan.get(i).getNettoausschuettung());
                            leistungsplan.get(i).setNettorente(entnahmeplan.get(i).getNettorente());
                            // For example, discounted net payouts of 5000, 4800 and 4600 over
                            // three copied years give a sum of 14400.
                            summeBarwertNettoRente += entnahmeplan.get(i).getBarwertNettorente();
                        }
                    }
                    // The sum must be stored before the yield and efficiency steps that follow,
                    // because both work on the updated aggregate.
                    versorgungsweg.setSummeBarwertNettorente(summeBarwertNettoRente);

                    // The total yield is recalculated after the payout rows were overwritten, so
                    // it reflects the drawdown values rather than the mapper's annuity.
                    ZaldeNor.Calc_Base_Versorgungswege.Rechner.RechnerRendite.berechneRenditeGesamt(versorgungsweg);

                    // This guard avoids dividing by zero. If the discounted contribution sum is
                    // not positive, the efficiency from the mapper stays in place.
                    if (versorgungsweg.getSummeBarwertNettobeitrag() > 0)
                    {
                        // Efficiency is the ratio of discounted net payouts to discounted net
                        // contributions. For example, 90000 / 100000 = 0.9.
                        versorgungsweg.setWirkungsgrad(summeBarwertNettoRente / versorgungsweg.getSummeBarwertNettobeitrag());
                    }

                    break;
            }
        }

        /// <summary>
        /// Aktualisiert das Outputsystem.
        /// </summary>
        protected override void cleanUp()
        {
            // The calculation runs lazily: every getter that reads the output calls this first,
            // and nothing is recomputed while the object is clean.
            if (!isDirty())
            {
                // A clean object returns immediately, so repeated getter calls reuse the cached
                // result.
                return;
            }

            berechneVersorgungsweg();

            // Dirty is reset only after the calculation; if getKunde() is null the calculation
            // returns early and the output stays as it was, possibly null on a fresh object.
            setDirty(false);
        }

        /// <summary>
        /// The only reader of the setzungAnsparjahre field, used as a mapper argument in
        /// berechneVersorgungsweg.
        /// </summary>
        private SetzungAnsparjahre getSetzungAnsparjahre()
        {
            return setzungAnsparjahre;
        }
        #endregion

        #region Eigenschaften

        /// <summary>
        /// The properties below delegate to the get and set methods, so property writes raise the
        /// same events, or not, as the method they call.
        /// </summary>
        public decimal AssetAllocation
        {
            get { return getAssetAllocation(); }
            set { setAssetAllocation(value); }
        }

        public decimal BeitragsDynamik
        {
            get { return getBeitragsDynamik(); }
            set { setBeitragsDynamik(value); }
        }

        public int BeitragsZahlungsdauer
        {
            // Reading this property runs getBeitragsZahlungsdauer, which can rewrite the stored
            // duration as a side effect.
            get { return getBeitragsZahlungsdauer(); }
            set { setBeitragsZahlungsdauer(value); }
        }

        public bool BeitragsZahlungsdauerKuerzen
        {
            get { return isBeitragsZahlungsdauerKuerzen(); }
            set { setBeitragsZahlungsdauerKuerzen(value); }
        }

        public decimal EinmalBeitrag
        {
            get { return getEinmalBeitrag(); }
            set { setEinmalBeitrag(value); }
        }

        public decimal FaktorSofortSteuerabschlag
        {
            // Reading this property overwrites the stored factor for fund and LV types, as the
            // getter does.
            get { return getFaktorSofortSteuerabschlag(); }
            set { setFaktorSofortSteuerabschlag(value); }
        }

        public decimal BasiszinsVorabpauschale
        {
            // The getter reads the parameters while the setter writes the field, so a value
            // written here does not come back when the property is read.
            get { return getBasiszinsVorabpauschale(); }
            set { setBasiszinsVorabpauschale(value); }
        }

        public decimal WkPauschaleBasiszins
        {
            get { return getWkPauschaleBasiszins(); }
            set { setWkPauschaleBasiszins(value); }
        }

        public decimal SatzTeilfreistellung
        {
            get { return getSatzTeilfreistellung(); }
            set { setSatzTeilfreistellung(value); }
        }

        public decimal IstAssetAllocation
        {
            get { return getIstAssetAllocation(); }
            set { setIstAssetAllocation(value); }
        }


        public bool IstSelektiert
        {
            get { return isSelektiert(); }
            set { setSelektiert(value); }
        }

        public DateTimeJN RentenbeginnJahr
        {
            // Reading returns the clamped or default start, not the raw value that was written.
            get { return getRentenbeginnJahr(); }
            set { setRentenbeginnJahr(value); }
        }

        public bool RentenbeginnJahrDurchUserGeaendert
        {
            get { return isRentenbeginnJahrDurchUserGeaendert(); }
            set { setRentenbeginnJahrDurchUserGeaendert(value); }
        }

        /// <summary>
        /// Virtual, so a subclass can change how the product type is exposed through the property.
        /// </summary>
        public virtual Rententyp Rententyp
        {
            get { return getRententyp(); }
            set { setRententyp(value); }
        }

        /// <summary>
        /// Reading never returns null: an unset form is reported as the strategy-derived value.
        /// </summary>
        public virtual Anlageform? AnlageformProperty
        {
            get { return getAnlageform(); }
            set { setAnlageform(value); }
        }

        public decimal SparleistungAktuellesJahr
        {
            get { return getSparleistungAktuellesJahr(); }
            set { setSparleistungAktuellesJahr(value); }
        }

        public bool Umsetzung
        {
            get { return isUmsetzung(); }
            // Writing this property uses the setter without an event; setUmsetzungMitDoDataChanged
            // is the variant that notifies.
            set { setUmsetzung(value); }
        }

        public Zahlungsweise Zahlungsweise
        {
            get { return getZahlungsweise(); }
            set { setZahlungsweise(value); }
        }

        public decimal ZinsAnsparphase
        {
            // Reading returns the parameter rate unless the manual flag is set. Writing stores a
            // rate but does not set that flag.
            get { return getZinsAnsparphase(); }
            set { setZinsAnsparphase(value); }
        }

        public bool ZinsAnsparphaseManuell
        {
            get { return isZinsAnsparphaseManuell(); }
            set { setZinsAnsparphaseManuell(value); }
        }

        #endregion
    }
}
