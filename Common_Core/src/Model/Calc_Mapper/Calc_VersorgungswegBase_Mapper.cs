/*
 * Fills a VersorgungswegeInput from the customer held in the kunde field; that field must be set
 * with setKunde before any fill method runs. The public path first runs a tax service for each
 * year from the calculation year up to the customer's death year. From this it captures today's
 * marginal rates and a list of rates for the retirement years. It then writes interest, cost,
 * tax-saving and config values, and fills person data for the given person. For a married customer
 * it also fills person data for the other person with neutral values. Protected virtual methods
 * let subclasses change per-person filling, the old-age tax rate, the insurance flag and the
 * retirement-age rule.
 */
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Zeitdaten.Output;
using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using System;

namespace Common_Core.Model.Calc_Mapper
{
    [Serializable()]
    public class Calc_VersorgungswegBase_Mapper
    {
        #region attribute

        /// <summary>
        /// Not serialized, so it is null after deserialization and must be set again. Every fill
        /// method dereferences it without checking.
        /// </summary>
        [NonSerialized]
        private Kunde kunde;

        #endregion

        #region gettersetter
        /// <property name="kunde" type="Kunde">
        /// <summary>
        /// getter für das Attribut kunde
        /// </summary>
        /// </property>
        public Kunde getKunde()
        {
            return this.kunde;
        }

        /// <property name="kunde" type="Kunde">
        /// <summary>
        /// setter für das Attribut kunde
        /// </summary>
        /// </property>
        public void setKunde(Kunde value)
        {
            this.kunde = value;
        }
        #endregion

        #region methoden

        public VersorgungswegeInput fillVersorgungswegeInput
           (VIPA vipa,
        Betrag sparleistung, decimal zinsAnsparphase, decimal zinsLeistungsphase, decimal rentensteigerung,
            int rentensteigerungsfreieJahre, VersorgungswegeInput input,
              DateTimeJN rentenbeginnjahr, DateTimeJN beitragsbeginn, bool rechnemitbeitragsende,
              IListJN<BetragDatum> sparleistungallejahre, bool sparleistungFuerAlleJahreGegeben,
              bool bruttorenteIstBekannt,
              decimal bruttorenteBekanntRentenbeginnjahr,
              bool kapitalwertRentenBeginnjahrIstBekannt,
              decimal kapitalwertRentenBeginnjahrBekannt,
              decimal verwaltungskostenSatz,
              decimal abschlusskostenSatz,
              int anzahlVerteiljahre,
              Zahlungsweise zahlungsweise,
              decimal ausgabeaufschlagSatz,
            decimal einmalbeitrag,
            int beitragsZahlungsdauer,
              SetzungAnsparjahre setzungsansparjahre,
              IOutputZeitdaten zeitdatenAnsparphase,
             decimal gesamtersparnis,
             IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
             decimal gesamtErsparnisSchnitt,
              decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            return this.fillVersorgungswegeInput(vipa,
                             sparleistung, einmalbeitrag,
                             zinsAnsparphase, zinsLeistungsphase, rentensteigerung,
                             rentensteigerungsfreieJahre, input, rentenbeginnjahr, beitragsbeginn,
                             sparleistungallejahre, sparleistungFuerAlleJahreGegeben, bruttorenteIstBekannt,
                             bruttorenteBekanntRentenbeginnjahr,
                             kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt,
                             verwaltungskostenSatz, abschlusskostenSatz,
                             anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz,
            beitragsZahlungsdauer, setzungsansparjahre, zeitdatenAnsparphase, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz,
            gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);
        }

        /// <summary>
        /// Mutates and returns the same input instance that it receives. The steps run in order:
        /// tax rates, then rates, costs and flags, then the partner check, then person data, then
        /// config switches. If the call throws part-way, the input has already been partly written.
        /// </summary>
        public VersorgungswegeInput fillVersorgungswegeInput
           (VIPA? vipa,
        Betrag sparleistung, decimal einmalBeitrag, decimal zinsAnsparphase, decimal zinsLeistungsphase, decimal rentensteigerung,
            int rentensteigerungsfreieJahre, VersorgungswegeInput input,
            DateTimeJN rentenbeginnDatum, DateTimeJN beitragsbeginn, IListJN<BetragDatum> sparleistungallejahre,
            bool sparleistungFuerAlleJahreGegeben, bool bruttorenteIstBekannt,
            decimal bruttorenteBekanntRentenbeginnjahr,
            bool kapitalwertRentenBeginnjahrIstBekannt,
            decimal kapitalwertRentenBeginnjahrBekannt,
            decimal verwaltungskostenSatz,
            decimal abschlusskostenSatz,
            int anzahlVerteiljahre,
            Zahlungsweise zahlungsweise,
            decimal ausgabeaufschlagSatz,
            int beitragsZahlungsdauer,
            SetzungAnsparjahre setzungsansparjahre, IOutputZeitdaten zeitdatenAnsparphase,
            decimal gesamtersparnis,
            IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz,
             decimal gesamtErsparnisSchnitt,
              decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // Receives (rate, year) pairs only for years at or after the customer's retirement
            // year, and is passed on to fillSteuersatzImAlter.
            IListJN<BetragDatum> grenzsteuer = new ListJN<BetragDatum>();
            // Stays -1 when the loop never runs, which happens when the death year is not after
            // the calculation year. In that case -1 is what reaches the two SteuerUtil helpers
            // below.
            decimal grenzsteuersatzHeute = -1;
            // Covers a half-open range of years: with calculation year Y and death year Y+30 it
            // runs 30 times, for Y through Y+29. It always uses the customer's dates (VIPA.KUNDE),
            // even when vipa is PARTNER.
            for (int jahr = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                 jahr < this.getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.KUNDE).getYear();
                 jahr++)
            {
                // A new tax input and service are built for each year, and the service's output is
                // read right after construction.
                IInputSteuer input_st = new InputSteuer(this.getKunde(), jahr);
                SteuerService steuerMethoden = new SteuerService(input_st);
                // True only in the first pass, so today's rates and the three component rates come
                // from the calculation year alone.
                if (jahr == AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                {
                    grenzsteuersatzHeute = steuerMethoden.getOutput().getGrenzsteuersatz();
                    input.setGrenzsteuersatzEinkommensteuer(steuerMethoden.getOutput().getGrenzsteuersatzEinkommensteuer());
                    input.setGrenzsteuersatzSolidaritaetszuschlag(steuerMethoden.getOutput().getGrenzsteuersatzSoli());
                    input.setGrenzsteuersatzKirchensteuer(steuerMethoden.getOutput().getGrenzsteuersatzKirchensteuer());
                }
                // With retirement year R, this appends rates for R up to the year before death. If
                // R is before the calculation year, every year in the loop is appended.
                if (jahr >= this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.KUNDE).getYear())
                {
                    grenzsteuer.add(new BetragDatum(steuerMethoden.getOutput().getGrenzsteuersatz(), jahr));
                }
            }

            // Both this rate and the total rate below are derived from grenzsteuersatzHeute
            // together with the customer.
            input.setSteuersatzBeiKapitalauszahlung(SteuerUtil.getGrenzsteuersatzKapitalauszahlung(
                this.getKunde(), grenzsteuersatzHeute));

            input.setGrenzsteuersatzGesamtHeute(SteuerUtil.getGrenzsteuersatzGesamtHeute(this.getKunde()
            , grenzsteuersatzHeute));
            // Virtual hook; the base version reduces the retirement-year rate list to one total
            // rate.
            this.fillSteuersatzImAlter(input, grenzsteuer);

            input.setZinsAnsparphase(zinsAnsparphase);
            input.setZinsLeistungsphase(zinsLeistungsphase);
            input.setSteuerersparnisAlterseinkuenftegesetzSchnitt(steuerersparnisAlterseinkuenftegesetzSchnitt);
            input.setGesamtersparnisSchnitt(gesamtErsparnisSchnitt);
            input.setSteuerersparnisAlterseinkuenftegesetz(steuerersparnisAlterseinkuenftegesetz);
            input.setGesamtErsparnisAktuellesJahr(gesamtersparnis);
            //Sonderzulagen
            input.setGewaehrungBerufseinsteigerbonus(this.getAppSettings().isGewaehrungRiesterBerufseinsteigerbonus());
            input.setGewaehrungBerufseinsteigerbonusPA(this.getAppSettings().isGewaehrungRiesterBerufseinsteigerbonus());
            //inflation
            if (this.getKunde().getSzenario() != null)
            {
                input.setInflation(this.getKunde().getSzenario().getRentenbedarf().getInflation());
            }
            // Passes vipa so that overrides can decide per person.
            input.setBeruecksichtigungRenteBeiFreiwilligKrankenversichert(
                this.isBeruecksichtigungRenteBeiFreiwilligKrankenversichert(vipa));
            input.setVerwaltungskostenSatz(verwaltungskostenSatz);
            input.setAbschlusskostenSatz(abschlusskostenSatz);
            input.setAnzahlVerteiljahre(anzahlVerteiljahre);
            input.setAusgabeaufschlagSatz(ausgabeaufschlagSatz);

            // Only PARTNER is rejected for an unmarried customer; a null vipa passes this check.
            if (!this.getKunde().isVerheiratet() && vipa == VIPA.PARTNER)
            {
                throw new Common_Base_Calc.Exceptions.InvalidInputException("Eingabefehler in Calc_VersorgungswegBase_Mapper.fillVersorgungswegeInput: VIPA.PARTNER übergeben, obwohl Kunde ledig!");
            }

            //Felder private Variablen (zum Setzen/ Überschreiben Pass-Through-Argument)
            input = this.fillPersonendaten(
                    vipa, sparleistung, einmalBeitrag, input, rentenbeginnDatum,
                    sparleistungallejahre, sparleistungFuerAlleJahreGegeben, bruttorenteIstBekannt,
                    bruttorenteBekanntRentenbeginnjahr,
                    kapitalwertRentenBeginnjahrIstBekannt, kapitalwertRentenBeginnjahrBekannt,
                    rentensteigerung, rentensteigerungsfreieJahre, zahlungsweise, beitragsbeginn, beitragsZahlungsdauer,
                        zeitdatenAnsparphase);

            // For a married customer the other person is filled too. It gets a zero savings amount
            // and zero lump sum, an empty yearly list, every "known" flag false and zero values.
            // Its date is the same year-1900 sentinel that fillPersonendaten replaces with the
            // computed retirement date.
            if (this.getKunde().isVerheiratet())
            {
                // The other person is whatever CommonUtils.invert returns for vipa.
                VIPA? vIPADirekt = Common_Base_Calc.Util.CommonUtils.invert(vipa);
                input = this.fillPersonendaten(vIPADirekt,
                                               new Betrag(), 0,
                                               input, new DateTimeJN(1900, 1, 1), new ListJN<BetragDatum>(),
                                               false, false, 0, false, 0, 0, 0,
                                               zahlungsweise, beitragsbeginn, beitragsZahlungsdauer, zeitdatenAnsparphase);
            }

            //hole die Vorgabewerte aus der ConfigDatei (App.Config)
            input.setBerechnungNachSchuessig(this.getAppSettings().isBerechnungNachschuessig());
            // These switches are read from the application settings at the moment of the call.
            input.setBerechnungUnterjaehrig(this.getAppSettings().isBerechnungUnterjaehrig());
            input.setErmittlungNegativerWert(this.getAppSettings().isErmittlungNegativerWert());
            input.setMindestauszahlungKapitalwert(this.getAppSettings().isMindestauszahlungKapitalwert());
            input.setBerechnungBruttoRenditeAnsparphase(this.getAppSettings().isBerechnungBruttoRenditeAnsparphase());
            input.setSetzungAnsparjahre(setzungsansparjahre);
            // Dereferences the customer's active program, so it must be present.
            input.setUnterjaehrigeVerzinsungsart(this.getKunde().getAktuellesProgramm().getUnterjaehrigeVerzinsungsart());

            // The same instance the caller passed in, now filled.
            return input;
        }

        /// <summary>
        /// Writes into input.getPersonendaten(vipa) and returns input itself. It reads the person,
        /// grunddaten outputs and social-insurance data from the customer. Social-insurance rates
        /// and yearly lists are filled only when the annuity type is not INAKTIV.
        /// </summary>
        protected virtual VersorgungswegeInput fillPersonendaten
                    (VIPA? vipa,
                    Betrag sparleistung, decimal einmalBeitrag, VersorgungswegeInput input,
                    DateTimeJN rentenbeginnDatum, IListJN<BetragDatum> sparleistungallejahre,
                    bool sparleistungFuerAlleJahreGegeben, bool bruttorenteIstBekannt,
                    decimal bruttorenteBekanntRentenbeginnjahr,
                    bool kapitalwertRentenBeginnjahrIstBekannt, decimal kapitalwertRentenBeginnjahrBekannt,
                    decimal rentensteigerung, int rentensteigerungsfreieJahre, Zahlungsweise zahlungsweise,
                    DateTimeJN beitragsbeginn, int beitragsZahlungsdauer, IOutputZeitdaten zeitdatenAnsparphase)
        {
            Common_Base_Calc.Types.Personendaten.Interfaces.IPerson person
                            = this.getKunde().getPerson(vipa);

            ZaldeNor.Calc_Base_Versorgungswege.Input.Types.Personen personendaten
                            = input.getPersonendaten(vipa);

            GrunddatenOutputs outputs
                            = this.getKunde().getGrunddatenOutputs();

            ISozialversicherungsdaten sozialversicherungsdaten
                            = this.getKunde().getPerson(vipa).getSozialversicherungsdaten();

            personendaten.setRentensteigerung(rentensteigerung);
            personendaten.setRentensteigerungsFreieJahre(rentensteigerungsfreieJahre);
            personendaten.setBeitragszahlungsDauer(beitragsZahlungsdauer);
            personendaten.setGeburtsdatum(person.getGeburtsdatum());
            personendaten.setFamilienstand(this.getKunde().getFamilienstand());
            //rentenbeginn und enddatum in die calculatorinput schreiben
            personendaten.setRentenbeginnDatum(rentenbeginnDatum.compareDate(new DateTimeJN(1900, 1, 1)) == 0 ?
                            outputs.getRentenbeginnDatum(vipa) : rentenbeginnDatum);
            // The start date just stored is either the caller's date or, if it equals the
            // year-1900 sentinel, the computed retirement date. Every later step reads it back
            // through personendaten.getRentenbeginnDatum().
            personendaten.setRentenEndDatum(outputs.getRentenEndeDatum(vipa));
            personendaten.setBerufsgruppe(person.getBerufsgruppe());
            personendaten.setStatusKrankenversicherung(sozialversicherungsdaten.getStatusKrankenversicherung());

            //Sozialversicherungsabgaben berechnen mit den ermäßigten und normal-Sätzen von KV/PV
            decimal beitragFuerErmaessigung = sparleistung.getBetragswert() + einmalBeitrag;
            // For KAPITAL the contribution basis is forced to 1. Otherwise it is savings plus lump
            // sum, so 100 and 500 give 600.
            if (input.getRententyp() == Rententyp.KAPITAL)
            {
                beitragFuerErmaessigung = 1;
            }
            // With INAKTIV, all rates and yearly lists below are skipped, and the values already
            // in the person slot stay.
            if (input.getRententyp() != Rententyp.INAKTIV)
            {
                // This first input targets the retirement year. The (VIPA) cast throws
                // InvalidOperationException if vipa is null.
                Common_Core.Model.Adapter.Sozialversicherung.Input.IInputSozialversicherung inputSV =
                            new InputSozialversicherung(this.getKunde(), (VIPA)vipa, personendaten.getRentenbeginnDatum().getYear(), beitragFuerErmaessigung);
                personendaten.setVollerSatzKrankenPflegeversicherung_Ermaessigt(SozialversicherungsUtil.getBeitragssatzGesamtKVPV_Ermaessigt(inputSV));
                personendaten.setVollerSatzKrankenversicherung_Ermaessigt(SozialversicherungsUtil.getBeitragssatzGesamtKV_Ermaessigt(inputSV));
                personendaten.setVollerSatzPflegeversicherung_Ermaessigt(SozialversicherungsUtil.getBeitragssatzGesamtPV_Ermaessigt(inputSV));
                personendaten.setVollerSatzKrankenPflegeversicherung(SozialversicherungsUtil.getBeitragssatzGesamtKVPV(inputSV));
                personendaten.setVollerSatzKrankenversicherung(SozialversicherungsUtil.getBeitragssatzGesamtKV(inputSV));
                personendaten.setVollerSatzPflegeversicherung(SozialversicherungsUtil.getBeitragssatzGesamtPV(inputSV));
                // The lists are cleared before refilling so that calling this again does not
                // append a second set of years.
                personendaten.getStatusGesetzlicheKrankenversicherungList().clear();
                personendaten.getStatusGesetzlicheKrankenversicherungList().clear();
                personendaten.getSummeBAVRentenBestand().clear();
                personendaten.getFreibetragKV_BAVRente().clear();
                personendaten.getFreigrenzePV_BAVRente().clear();

                // Adds one entry per year to each of the three lists for this person, from the
                // calculation year up to its own death year, exclusive. With three remaining
                // years, each list ends with three entries. inputSV is rebuilt for each year.
                for (int i = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(); i < outputs.getTodesDatum(vipa).getYear(); i++)
                {
                    inputSV = new InputSozialversicherung(this.getKunde(), (VIPA)vipa, i, beitragFuerErmaessigung);
                    personendaten.getStatusGesetzlicheKrankenversicherungList().add(new StatusGKV(i, inputSV.getInputGKV().getVersicherungsstatus()));
                    // Uses the resolved retirement date set above rather than the raw argument.
                    personendaten.getSummeBAVRentenBestand().add(new BetragDatum(VersorgungswegBestandHelper.getSummeBAVRentenBestand(
                                    this.getKunde().getVersorgungssituation(), (VIPA)vipa, personendaten.getRentenbeginnDatum().getYear(), i), i));
                    // Both this allowance and the threshold below come from the year-specific
                    // inputSV.
                    personendaten.getFreibetragKV_BAVRente().add(new BetragDatum(SozialversicherungsUtil.getFreibetragKV_BAVRente(inputSV), i));
                    personendaten.getFreigrenzePV_BAVRente().add(new BetragDatum(SozialversicherungsUtil.getFreigrenzePV_BAVRente(inputSV), i));
                }
            }

            // The savings and known-value fields are written for every annuity type, including
            // INAKTIV.
            personendaten.setSparleistung(sparleistung);
            personendaten.setEinmalBeitragSparleistung(einmalBeitrag);
            personendaten.setSparleistungAlleJahre(sparleistungallejahre);
            personendaten.setSparleistungFuerAlleJahreGegeben(sparleistungFuerAlleJahreGegeben);

            personendaten.setBruttorenteIstBekannt(bruttorenteIstBekannt);
            personendaten.setBruttorenteBekanntRentenbeginnjahr(bruttorenteBekanntRentenbeginnjahr);

            personendaten.setKapitalwertRentenBeginnjahrIstBekannt(kapitalwertRentenBeginnjahrIstBekannt);
            personendaten.setKapitalwertRentenBeginnjahrBekannt(kapitalwertRentenBeginnjahrBekannt);

            personendaten.setZahlungsweise(zahlungsweise);
            personendaten.setBeitragsbeginn(beitragsbeginn);
            personendaten.setBerechnungsdatum(this.getAppCtx().getBerechnungsdatum());
            // zeitdatenAnsparphase must not be null; all three savings-phase values come from it.
            personendaten.setStartdatumAnsparphaseEndjahr(zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr());
            personendaten.setAnzahlJahreAnsparphase(zeitdatenAnsparphase.getAnzahlJahreAnsparphase());
            personendaten.setAnzahlMonateMitSparleistungAnsparEndjahr(zeitdatenAnsparphase.getAnzahlZahlungenEndjahr());

            // Virtual hook; the base version uses only the difference in years.
            int renteneintrittsalter = this.getRenteneintrittsalter(personendaten, person);
            // Looks up the Ertragsanteil rate for the retirement age in the tax core parameters of
            // the calculation year.
            personendaten.setFaktorErtragsanteilBesteuerung(ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear()).getErtragsanteilSatz(renteneintrittsalter));

            //sonstiges - temporär für Berechnung des Unisexdatums
            personendaten.setUnisexEnddatum
                   (UnisexUtil.berechneUnisexEnddatum(input.getRententyp(), outputs.getTodesDatum(vipa), beitragsbeginn,
                   kunde.getPerson(vipa).getGeschlecht(), kunde.getGrunddatenOutputs().getUnisexAnpassungsMonateGrundsaetzlich(vipa)));
            // Besides the fields above, the unisex end date was set from the annuity type, the
            // death date, the contribution start, the sex and the configured adjustment months.
            return input;
        }

        /// <summary>
        /// Overrides can replace how the list of retirement-year rates becomes one total rate.
        /// </summary>
        protected virtual void fillSteuersatzImAlter(VersorgungswegeInput input, IListJN<BetragDatum> listGrenzsteuer)
        {
            input.setGrenzsteuersatzGesamtImAlter(SteuerUtil.getGrenzsteuersatzGesamtImAlter(this.getKunde(), listGrenzsteuer));
        }

        /// <summary>
        /// The base version returns the global default-settings flag for every person.
        /// </summary>
        protected virtual bool isBeruecksichtigungRenteBeiFreiwilligKrankenversichert(VIPA? vipa)
        {
            return this.getAppSettings().getDefaultSettings().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert();
        }

        /// <summary>
        /// Ermittlung Renteneintrittsalter
        /// </summary>
        /// <param name="personendaten"></param>
        /// <param name="person"></param>
        /// <returns></returns>
        protected virtual int getRenteneintrittsalter(ZaldeNor.Calc_Base_Versorgungswege.Input.Types.Personen personendaten, IPerson person)
        {
            // Months are ignored. Birth year B and retirement year B+65 give 65, even when the
            // birthday falls later in the year than the retirement start.
            return personendaten.getRentenbeginnDatum().getYear() - personendaten.getGeburtsdatum().getYear();
        }


        /// <summary>
        /// Read anew on each call rather than cached.
        /// </summary>
        private IAppContext getAppCtx()
        {
            return AppContextProvider.getApplicationContext();
        }

        /// <summary>
        /// Read anew on each call, so the config flags used in a fill reflect the settings at that
        /// moment.
        /// </summary>
        private ApplicationSettings getAppSettings()
        {
            return ConfigManager.getInstance().getApplicationSettings();
        }
        #endregion
    }
}
