/*
 * Collects the inputs for a Versorgungsluecke calculation from a Kunde and precomputes several
 * per-year series in the constructor. The constructor builds a ZeitdatenService from the
 * contribution start and the pension start. It then fills the KPV share, the net incomes and the
 * marginal tax rates year by year, derives the unisex end date, and, when existing pensions or
 * capital are given, adds them to the net incomes. It derives the tax rate last, because that step
 * needs the marginal tax rates collected by the net-income step. Most getters read from the
 * customer's parameters, keyed by produktVariante and rententyp.
 */
using ZaldeNor.Steuer.Input.Kernparameter;
using ZaldeNor.Versorgungsluecke.Input;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;

namespace Common_Core.Model.Adapter.Versorgungsluecke.Input
{
    /// <summary>
    /// Every series is computed once in the constructor, so later changes to the Kunde are not
    /// reflected in an instance that already exists.
    /// </summary>
    public class InputVersorgungsluecke : IInputVersorgungsluecke
    {
        private readonly decimal dynamik;
        private readonly IListJN<ValueDatum> kpvPflichtigerAnteil;
        private readonly Kunde kunde;
        private readonly IListJN<BetragDatum> listGrenzsteuer;
        private readonly IListJN<BetragDatum> listIstKapital;
        private readonly IListJN<BetragDatum> listIstRenten;
        private readonly IListJN<BetragDatum> nettoeinnahmenLeistungsphase;
        private readonly ProduktVariante? produktVariante;
        private readonly IListJN<BetragDatum> rentenbedarfLeistungsphase;
        private readonly Rententyp rententyp;
        /// <summary>
        /// This list is created only when at least one of listIstRenten or listIstKapital is
        /// non-null, so it stays null when both are null.
        /// </summary>
        private readonly IListJN<BetragDatum> summeNettoeinnahmenNachUmsetzung;
        private readonly DateTimeJN unisexEnddatum;
        private readonly ZeitdatenService zeitdatenService;
        /// <summary>
        /// This field is not readonly, but only ermittleSteuersatz assigns it, and that happens
        /// once during construction.
        /// </summary>
        private decimal steuersatz;
        private readonly decimal grenzSteuersatzImAlter;

        /// <summary>
        /// Passes null for both existing lists, so no merged series is built and
        /// getSummeNettoeinnahmenLeistungsphase returns the plain net incomes.
        /// </summary>
        public InputVersorgungsluecke(Kunde kunde1, Rententyp rententyp1, decimal dynamik1,
            ProduktVariante produktVariante1)
            : this(
                kunde1, 
                rententyp1, 
                dynamik1, 
                produktVariante1, 
                null, 
                null)
        {}

        public InputVersorgungsluecke(
            Kunde kunde1, 
            Rententyp rententyp1, 
            decimal dynamik1,
            ProduktVariante produktVariante1, 
            IListJN<BetragDatum> listIstRenten1, 
            IListJN<BetragDatum> listIstKapital1)
        {
            // kunde must be assigned before anything else, because getBeitragsBeginnDatum,
            // getTodesdatum and the ermittle methods called below all read it.
            kunde = kunde1;
            rententyp = rententyp1;
            dynamik = dynamik1;
            produktVariante = produktVariante1;
            listIstRenten = listIstRenten1;
            listIstKapital = listIstKapital1;
            listGrenzsteuer = new ListJN<BetragDatum>();
            // The time data use annual payments, with the number of savings years taken from the
            // application settings.
            IInputZeitdaten zd = new InputZeitdaten(getBeitragsBeginnDatum(), kunde.getGrunddatenOutputs()
                .getRentenbeginnDatum(VIPA.VERSICHERTE_PERSON), ConfigManager.getInstance()
                .getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAEHRLICH);
            zeitdatenService = new ZeitdatenService(zd);
            kpvPflichtigerAnteil = new ListJN<ValueDatum>();
            // Must run after kpvPflichtigerAnteil is created, because the method only appends to
            // that list.
            ermittleKPVPflichtigerAnteil();
            rentenbedarfLeistungsphase = kunde.getSzenario().getRentenbedarf().getRentenbedarfLeistungsPhase();
            unisexEnddatum = ermittleUnisexEnddatum();
            nettoeinnahmenLeistungsphase = new ListJN<BetragDatum>();
            // Fills nettoeinnahmenLeistungsphase and listGrenzsteuer together, so it must run
            // before the Grenzsteuersatz lookup below reads listGrenzsteuer.
            ermittleNettoeinnahmenLeistungsphase();
            // This is the same null test that getSummeNettoeinnahmenLeistungsphase uses to choose
            // which list to return, so the two stay consistent.
            if ((listIstRenten != null) || (listIstKapital != null))
            {
                summeNettoeinnahmenNachUmsetzung = new ListJN<BetragDatum>();
                ermittleSummeNettoeinnahmenNachUmsetzung(nettoeinnahmenLeistungsphase);
            }
            grenzSteuersatzImAlter = SteuerUtil.getGrenzsteuersatzGesamtImAlter(kunde, listGrenzsteuer);
            // The combined marginal rate is kept in a field and also used here to derive
            // steuersatz for the rententyp.
            ermittleSteuersatz(grenzSteuersatzImAlter);
        }

        public decimal getAbschlusskostensatz()
        {
            // The cost rate depends on both the product variant and the pension type, as do the
            // rendite, Verteiljahre and Verwaltungskosten lookups below.
            return kunde.getBerechnungsparameter().getRentenprodukteParameter().getAbschlusskostenSatz(
                produktVariante, rententyp);
        }

        public int getAnsparphaseEndjahr()
        {
            return zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr().getYear();
        }

        public decimal getGrenzsteuersatzGesamtImAlter()
        {
            // Returns the value fixed at construction, taken from the marginal rates of the years
            // from pension start onward.
            return grenzSteuersatzImAlter;
        }

        public int getAnzahlVerteiljahre()
        {
            return kunde.getBerechnungsparameter().getRentenprodukteParameter().getAnzahlVerteiljahre(
                produktVariante, rententyp);
        }

        public int getAnzahlZahlungenEndjahr()
        {
            return zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr();
        }

        public DateTimeJN getBeitragsBeginnDatum()
        {
            return kunde.getSzenario().getVersorgungsluecke().getBeitragsbeginnDatum();
        }

        public decimal getBeitragsDynamikNoetigeSparrate()
        {
            return dynamik;
        }

        public decimal getBruttorendite()
        {
            return kunde.getBerechnungsparameter().getRentenprodukteParameter().getRendite(
                produktVariante, rententyp);
        }

        public IListJN<ValueDatum> getKPVPflichtigerAnteil()
        {
            return kpvPflichtigerAnteil;
        }

        public IListJN<BetragDatum> getRentenbedarfLeistungsphase()
        {
            return rentenbedarfLeistungsphase;
        }

        public DateTimeJN getRentenbeginnDatum()
        {
            return kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VERSICHERTE_PERSON);
        }

        public decimal getRentensteigerung()
        {
            return kunde.getBerechnungsparameter().getRentenprodukteParameter()
                .getSteigerungBetrieblichePrivateRenten();
        }

        public decimal getSteuersatz()
        {
            return steuersatz;
        }

        public IListJN<BetragDatum> getSummeNettoeinnahmenLeistungsphase()
        {
            // With either existing list present, returns the merged series built in the
            // constructor; otherwise returns the net incomes alone.
            if ((listIstRenten != null) || (listIstKapital != null))
            {
                return summeNettoeinnahmenNachUmsetzung;
            }
            return nettoeinnahmenLeistungsphase;
        }

        public DateTimeJN getTodesdatum()
        {
            return kunde.getGrunddatenOutputs().getTodesDatum(VIPA.VERSICHERTE_PERSON);
        }

        public DateTimeJN getUnisexEnddatum()
        {
            return unisexEnddatum;
        }

        public UnterjaehrigeVerzinsungsart getUnterjaehrigeVerzinsungsart()
        {
            return kunde.getAktuellesProgramm().getUnterjaehrigeVerzinsungsart();
        }

        public decimal getVerwaltungskostensatz()
        {
            return kunde.getBerechnungsparameter().getRentenprodukteParameter().getVerwaltungskostenSatz(
                produktVariante, rententyp);
        }

        public decimal getZinssatzVerrentungsphase()
        {
            // The interest rate for the payout phase is chosen per rententyp from the scenario's
            // Versorgungsluecke data.
            return kunde.getSzenario().getVersorgungsluecke().getBruttoVerrentungsZinssatz(rententyp);
        }

        /// <summary>
        /// Adds one entry per year, from the calculation date's year up to but excluding the death
        /// year, so a death year 30 years later gives 30 entries. With private health insurance
        /// every entry is 0. With FREIWILLIG status the five listed types get the full KVPV rate
        /// and the other types get the reduced rate. With any other status the five types get the
        /// full rate and the other types get 0.
        /// </summary>
        private void ermittleKPVPflichtigerAnteil()
        {
            IInputSozialversicherung isv = new InputSozialversicherung(kunde, VIPA.VERSICHERTE_PERSON);
            // Both rates are taken once from the insurance input without a year and reused for
            // every year, while the status check below uses a new per-year input.
            decimal satzGKVPV = SozialversicherungsUtil.getBeitragssatzGesamtKVPV(isv);
            decimal satzGKVPV_Ermaessigt = SozialversicherungsUtil.getBeitragssatzGesamtKVPV_Ermaessigt(isv);
            for (int i = AppContextProvider.getApplicationContext()
                .getBerechnungsdatum().getYear(); i < getTodesdatum().getYear(); i++)
            {
                isv = new InputSozialversicherung(kunde, VIPA.VERSICHERTE_PERSON, i);
                // The private-insurance status is read from the Interessent and does not depend on
                // the year i, so it gives the same result in every iteration.
                if (kunde.getInteressent().getSozialversicherungsdaten()
                    .getStatusKrankenversicherung() == Krankenversicherung.PRIVAT)
                {
                    kpvPflichtigerAnteil.add(new ValueDatum(0.0m, i));
                }
                else
                {
                    if (isv.getInputGKV().getVersicherungsstatus() == VersicherungsstatusGKVPV.FREIWILLIG)
                    {
                        if ((rententyp == Rententyp.PRIVATE_RENTE)
                            || (rententyp == Rententyp.FONDSGEBUNDENE_PRIVATE_RENTE)
                            || (rententyp == Rententyp.FONDSGEBUNDENE_BASIS_RENTE)
                            || (rententyp == Rententyp.BASIS_RENTE_FLEX)
                            || (rententyp == Rententyp.FONDSGEBUNDENE_BASIS_RENTE_FLEX))
                        {
                            kpvPflichtigerAnteil.add(new ValueDatum(satzGKVPV, i));
                        }
                        else
                        {
                            kpvPflichtigerAnteil.add(new ValueDatum(satzGKVPV_Ermaessigt, i));
                        }
                    }
                    else
                    {
                        if ((rententyp == Rententyp.PRIVATE_RENTE)
                            || (rententyp == Rententyp.FONDSGEBUNDENE_PRIVATE_RENTE)
                            || (rententyp == Rententyp.FONDSGEBUNDENE_BASIS_RENTE)
                            || (rententyp == Rententyp.BASIS_RENTE_FLEX)
                            || (rententyp == Rententyp.FONDSGEBUNDENE_BASIS_RENTE_FLEX))
                        {
                            kpvPflichtigerAnteil.add(new ValueDatum(satzGKVPV, i));
                        }
                        else
                        {
                            kpvPflichtigerAnteil.add(new ValueDatum(0.0m, i));
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The loop covers the same range of years as the KPV list, but adds entries only from the
        /// pension start year on. The net incomes and marginal rates therefore line up year by
        /// year, and both stay empty if the pension starts in or after the death year.
        /// </summary>
        private void ermittleNettoeinnahmenLeistungsphase()
        {
            for (int i = AppContextProvider.getApplicationContext()
                .getBerechnungsdatum().getYear(); i < getTodesdatum().getYear(); i++)
            {
                // A tax input and a SteuerService are built for every year in the range, including
                // years before pension start whose results are not used.
                IInputSteuer isteuer = new InputSteuer(kunde, i);
                var ss = new SteuerService(isteuer);
                if (i >= getRentenbeginnDatum().getYear())
                {
                    nettoeinnahmenLeistungsphase.add(new BetragDatum(ModulEinkommen.getNettoEinkommen(kunde, i,
                        ss.getOutput().getSteuerngesamt()), i));
                    // Each year's marginal rate is collected here because
                    // SteuerUtil.getGrenzsteuersatzGesamtImAlter in the constructor reads this
                    // list.
                    listGrenzsteuer.add(new BetragDatum(ss.getOutput().getGrenzsteuersatz(), i));
                }
            }
        }
        
        /// <summary>
        ///     Ermittelt den Steuersatz für die Umsetzung der Versorgungslücke
        /// </summary>
        /// <param name="grenzsteuersatzGesamtImAlter">Der Grenzsteuersatz ab dem Umsetzungsalter</param>
        private void ermittleSteuersatz(decimal grenzsteuersatzGesamtImAlter)
        {
            // Any rententyp not named in the switch keeps the rate 0.
            steuersatz = new decimal(0);
            switch (rententyp)
            {
                case Rententyp.PRIVATE_FONDSRENTE:
                {
                    // Both lookups use the parameter set of the calculation year. The age passed
                    // in is the pension-start year minus the birth year, so months are ignored.
                    // For example, a marginal rate of 0.30 and a looked-up ertragsanteilSatz of
                    // 0.17 give 0.051.
                    decimal ertragsanteilSatz = KernparameterST.getKernparameter(
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                        .getErtragsanteilSatz(getRentenbeginnDatum().getYear()
                                              - kunde.getInteressent().getGeburtsdatum().getYear());
                    steuersatz = grenzsteuersatzGesamtImAlter * ertragsanteilSatz;
                    break;
                }
                case Rententyp.VOLLSTAENDIG_FONDSGESTUETZTE_RENTE:
                {
                    // The cohort rate is keyed by the pension start year, and the marginal rate is
                    // multiplied by it.
                    decimal kohortensteuerSatz = KernparameterST.getKernparameter(
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                        .getKohortensteuerSatz(getRentenbeginnDatum().getYear());
                    steuersatz = grenzsteuersatzGesamtImAlter * kohortensteuerSatz;
                    break;
                }
                case Rententyp.PRIVATE_RENTE:
                case Rententyp.FONDSGEBUNDENE_PRIVATE_RENTE:
                case Rententyp.BASIS_RENTE_FLEX:
                case Rententyp.FONDSGEBUNDENE_BASIS_RENTE:
                case Rententyp.FONDSGEBUNDENE_BASIS_RENTE_FLEX:
                    // These five types use the combined marginal rate without any reduction.
                    steuersatz = grenzsteuersatzGesamtImAlter;
                    break;
            }
        }

        /// <summary>
        ///     Erstellt eine Liste aller Nettoeinnahmen.
        /// </summary>
        /// <param name="summeNettoeinnahmenVorUmsetzung">
        ///     Liste der Nettoeinnahmen aus der Leistungsphase, die noch an das Szenario
        ///     angepasst werden müssen
        /// </param>
        private void ermittleSummeNettoeinnahmenNachUmsetzung(IListJN<BetragDatum> summeNettoeinnahmenVorUmsetzung)
        {
            // The constructor calls this method only when at least one of the two lists is
            // non-null, so istRentenGesamt is never null here.
            IListJN<BetragDatum> istRentenGesamt = getIstRentenGesamt(listIstRenten, listIstKapital);
            int i = 0;
            BetragDatum BetragDatumNetto;
            // The loop runs over the longer list, which supplies the dates. Values are added
            // position by position only when both lists are the same length. Otherwise the longer
            // list's values are copied unchanged and the shorter list is ignored completely. For
            // example, 20 net incomes and 15 existing entries give the 20 net incomes as they are.
            if (summeNettoeinnahmenVorUmsetzung.size() >= istRentenGesamt.size())
            {
                foreach (BetragDatum bd in summeNettoeinnahmenVorUmsetzung)
                {
                    BetragDatumNetto = new BetragDatum();
                    if (istRentenGesamt.size() == summeNettoeinnahmenVorUmsetzung.size())
                    {
                        BetragDatumNetto
                            .setBetragswert(bd.getBetragswert() + istRentenGesamt.get(i).getBetragswert());
                    }
                    else
                    {
                        BetragDatumNetto.setBetragswert(bd.getBetragswert());
                    }
                    BetragDatumNetto.setDatum(bd.getDatum());
                    summeNettoeinnahmenNachUmsetzung.add(BetragDatumNetto);
                    // The index i is read only in the equal-length case, where it walks both lists
                    // in step.
                    i++;
                }
            }
            else
            {
                // Here the existing pensions are the longer list, so both the dates and the
                // unchanged values come from them.
                foreach (BetragDatum bd in istRentenGesamt)
                {
                    BetragDatumNetto = new BetragDatum();
                    if (istRentenGesamt.size() == summeNettoeinnahmenVorUmsetzung.size())
                    {
                        BetragDatumNetto.setBetragswert(bd.getBetragswert()
                                                        + summeNettoeinnahmenVorUmsetzung.get(i).getBetragswert());
                    }
                    else
                    {
                        BetragDatumNetto.setBetragswert(bd.getBetragswert());
                    }
                    BetragDatumNetto.setDatum(bd.getDatum());
                    summeNettoeinnahmenNachUmsetzung.add(BetragDatumNetto);
                    i++;
                }
            }
        }

        /// <summary>
        ///     Ermittelt das UnisexEnddatum.
        /// </summary>
        /// <returns>Das UnisexEnddatum</returns>
        private DateTimeJN ermittleUnisexEnddatum()
        {
            return UnisexUtil.berechneUnisexEnddatum(rententyp, getTodesdatum(), getBeitragsBeginnDatum(), kunde
                .getInteressent().getGeschlecht(), kunde.getGrunddatenOutputs()
                .getUnisexAnpassungsMonateGrundsaetzlich(VIPA.VERSICHERTE_PERSON));
        }

        /// <summary>
        /// If one input is null, the other list object itself is returned. If the lengths are
        /// equal, values are summed by position and the dates come from istRenten. If they differ,
        /// the longer list is walked and the shorter one's value is added while its index is still
        /// in range. For example, 5 pension entries and 3 capital entries give 3 sums followed by 2
        /// pension-only values. Unlike the merge above, this method adds partially when the lengths
        /// differ.
        /// </summary>
        private IListJN<BetragDatum> getIstRentenGesamt(
            IListJN<BetragDatum> istRenten,
            IListJN<BetragDatum> istKapital)
        {
            int i = 0;
            // This new list is replaced, not filled, when either input is null.
            IListJN<BetragDatum> istRentenGesamt = new ListJN<BetragDatum>();
            if (istKapital == null)
            {
                istRentenGesamt = istRenten;
            }
            else if (istRenten == null)
            {
                istRentenGesamt = istKapital;
            }
            else
            {
                BetragDatum BetragDatumGesamt;
                if (istRenten.size() == istKapital.size())
                {
                    foreach (BetragDatum bd in istRenten)
                    {
                        BetragDatumGesamt = new BetragDatum();
                        BetragDatumGesamt.setDatum(bd.getDatum());
                        BetragDatumGesamt.setBetragswert(bd.getBetragswert() +
                                                         istKapital.get(i).getBetragswert());
                        istRentenGesamt.add(BetragDatumGesamt);
                        i++;
                    }
                }
                else if (istRenten.size() > istKapital.size())
                {
                    foreach (BetragDatum bdIR in istRenten)
                    {
                        BetragDatumGesamt = new BetragDatum();
                        BetragDatumGesamt.setDatum(bdIR.getDatum());
                        // Once i passes the end of istKapital, only the pension value is used.
                        if (i < istKapital.size())
                        {
                            BetragDatumGesamt.setBetragswert(bdIR.getBetragswert()
                                                             + istKapital.get(i).getBetragswert());
                        }
                        else
                        {
                            BetragDatumGesamt.setBetragswert(bdIR.getBetragswert());
                        }
                        istRentenGesamt.add(BetragDatumGesamt);
                        i++;
                    }
                }
                else
                {
                    foreach (BetragDatum bdIK in istKapital)
                    {
                        BetragDatumGesamt = new BetragDatum();
                        BetragDatumGesamt.setDatum(bdIK.getDatum());
                        // Once i passes the end of istRenten, only the capital value is used, and
                        // the date still comes from istKapital.
                        if (i < istRenten.size())
                        {
                            BetragDatumGesamt.setBetragswert(bdIK.getBetragswert()
                                                             + istRenten.get(i).getBetragswert());
                        }
                        else
                        {
                            BetragDatumGesamt.setBetragswert(bdIK.getBetragswert());
                        }
                        istRentenGesamt.add(BetragDatumGesamt);
                        i++;
                    }
                }
            }
            return istRentenGesamt;
        }
    }
}
