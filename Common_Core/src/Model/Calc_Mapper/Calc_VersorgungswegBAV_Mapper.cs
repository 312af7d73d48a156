/*
 * Turns a customer's data, scenario settings and the caller's contribution figures into a
 * VersorgungswegeInput for BAVRechner and returns the calculator's output. The public entry point
 * fills the input through fillBAVInput and passes it to calculate. For the two DPV_KPF pension
 * types, calculate runs the calculator a second time after adding reduced pensions per year, taken
 * from the first run. Filling reads marginal tax rates, social-insurance rates and application
 * settings, then builds person data for the main person and, when married, the partner, with
 * yearly employer-support and saving records. setKunde and setRententyp must be called before any
 * calculation.
 */
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using EvraRia.Util;
using ZaldeNor.Calc_Base_Versorgungswege.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using Common_Core.Model.Calc_Mapper;
using ZaldeNor.Calc_bAV.Output;
using ZaldeNor.Steuer.Input;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Types;
using ZaldeNor.Zeitdaten.Output;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using System;
using Common_Core.Model.SzenarioDaten;
using Common_Base.Application;
namespace Common_Core.Model.Calc_Mapper
{
    /// <summary> Calc Mapper for die bAV </summary>
    [Serializable]
    public class Calc_VersorgungswegBAV_Mapper
    {
        /// <summary> Kunde </summary>
        [NonSerialized]
        private Kunde kunde;

        /// <summary> Aktuell vorhandene Rententypen zur Laufzeit </summary>
        private Rententyp rententyp;

        /// <summary>
        /// Setzt den uebergebenen Rententypen im aktuellen Content
        /// </summary>
        /// <param name="value"> Rententyp </param>
        public void setRententyp(Rententyp value)
        {
            // The stored type is copied into every input built by fillBAVInput, and it decides
            // whether calculate makes a second pass.
            this.rententyp = value;
        }

        /// <summary>
        /// Liefert den aktuell Rententyp, der verwendet wird
        /// </summary>
        /// <returns> Rententyp </returns>
        public Rententyp getRententyp()
        {
            return this.rententyp;
        }

        public Kunde getKunde()
        {
            return this.kunde;
        }

        public void setKunde(Kunde value)
        {
            // Every fill and calculation step reads from this customer, so it must be set first;
            // the field is excluded from serialization.
            this.kunde = value;
        }

        /// <summary>
        /// Liefert bAV Wert dem uebergebenen Eingabewerte
        /// </summary>
        /// <param name="sparleistung"> sparleistung - Sparleistung des Kunden </param>
        /// <param name="zinsAnsparphase"> zinsAnsparphase - Zinssatz der Ansparphase </param>
        /// <param name="zinsLeistungsphase"> zinsLeistungsphase - Zinssatz der Leistungsphase </param>
        /// <param name="rentensteigerungsfreieJahre"> rentensteigerungsfreieJahre - Rentensteigerung in rentenfreien Jahren </param>
        /// <param name="rentenbeginnjahr"> rentenbeginnjahr - Rentenbeginnjahr des Vertrags </param>
        /// <param name="berechneMitArbeitgeberFoerderung"> berechneMitArbeitgeberFoerderung - Schalter, ob mit oder ohne Arbeitgeberfoerderung gerechnet werden soll </param>
        /// <param name="newBruttogehalt"> newBruttogehalt - neues Bruttogehalt fuer Arbeitgeberfoerderung </param>
        /// <returns> Output Versorgungsweg </returns>
        public virtual VersorgungswegeOutput berechneBetrieblicheAltersvorsorge(Betrag sparleistung, Betrag sparleistungPA, decimal zinsAnsparphase, decimal zinsLeistungsphase, int rentensteigerungsfreieJahre, DateTimeJN rentenbeginnjahr, DateTimeJN rentenbeginnjahrPA, bool berechneMitArbeitgeberFoerderung, decimal newBruttogehalt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, VersorgungswegRente versorgungsweg, ProduktVariante? produktVariante, int beitragsZahlungsdauerVI, decimal einmalbeitragVI, int beitragsZahlungsdauerPA, decimal einmalbeitragPA, bool berechneOBVARA, DateTimeJN versicherungsBeginnVI, DateTimeJN versicherungsBeginnPA, Object customerParameterVI, Object customerParameterPA, bool beitragsZahlungsdauerKuerzenVI, bool beitragsZahlungsdauerKuerzenPA, SetzungAnsparjahre setzungAnsparjahre, IOutputZeitdaten zeitdatenAnsparphaseVI, IOutputZeitdaten zeitdatenAnsparphasePA, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, bool berechnungUmwandlung, decimal sparleistungVorgegeben, bool ignoreLeistungsphase, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // fillBAVInput fills this fresh instance in place and returns the same object.
            VersorgungswegeInput input = new VersorgungswegeInput();

            // The berechneOBVARA slot of fillBAVInput receives the constant true here, so
            // fillPersonendaten builds the yearly BAVInput records on this path.
            input = this.fillBAVInput(sparleistung, sparleistungPA, zinsAnsparphase, zinsLeistungsphase, rentensteigerungsfreieJahre, input, rentenbeginnjahr, rentenbeginnjahrPA, berechneMitArbeitgeberFoerderung, newBruttogehalt, verwaltungskostenSatz, abschlusskostenSatz, anzahlVerteiljahre, zahlungsweise, ausgabeaufschlagSatz, versorgungsweg, einmalbeitragVI, einmalbeitragPA, beitragsZahlungsdauerVI, beitragsZahlungsdauerPA, customerParameterVI, customerParameterPA, versicherungsBeginnVI, versicherungsBeginnPA, setzungAnsparjahre, zeitdatenAnsparphaseVI, zeitdatenAnsparphasePA, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, berechnungUmwandlung, sparleistungVorgegeben, ignoreLeistungsphase, true, gesamtersparnis, steuerersparnisAlterseinkuenftegesetz, gesamtErsparnisSchnitt, steuerersparnisAlterseinkuenftegesetzSchnitt);

            VersorgungswegeOutput output = this.calculate(input);

            return output;
        }

        protected VersorgungswegeOutput calculate(VersorgungswegeInput input)
        {
            // First pass: for pension types other than the two DPV_KPF types, this output is
            // returned unchanged.
            VersorgungswegeOutput output = BAVRechner.getBAV(input);

            if ((this.getRententyp() == Rententyp.Versorgungswege_DPV_KPF_1) ||
                (this.getRententyp() == Rententyp.Versorgungsweg_DPV_KPF_Sonder))
            {
                // Adds one reduced-pension entry per payout year of the first pass to the input;
                // the second getBAV call then sees these entries. Entries are appended without
                // clearing, so each pass through here adds a further set.
                input = this.getDeltaVersorgungsbezuege(input, output, VIPA.VP);
                // The partner's payout phase is only read for married customers, matching
                // fillBAVInput, which only fills partner data in that case.
                if (this.getKunde().isVerheiratet())
                {
                    input = this.getDeltaVersorgungsbezuege(input, output, VIPA.PA);
                }
                output = BAVRechner.getBAV(input);
            }
            return output;
        }

        protected VersorgungswegeInput fillBAVInput(Betrag sparleistung, Betrag sparleistungPA, decimal zinsAnsparphase, decimal zinsLeistungsphase, int rentensteigerungsfreieJahre, VersorgungswegeInput input, DateTimeJN rentenbeginnjahr, DateTimeJN rentenbeginnjahrPA, bool berechneMitArbeitgeberFoerderung, decimal newBruttogehalt, decimal verwaltungskostenSatz, decimal abschlusskostenSatz, int anzahlVerteiljahre, Zahlungsweise zahlungsweise, decimal ausgabeaufschlagSatz, VersorgungswegRente versorgungsweg, decimal einmalbeitragVI, decimal einmalbeitragPA, int beitragsZahlungsdauerVI, int beitragsZahlungsdauerPA, Object customerParameterVI, Object customerParameterPA, DateTimeJN versicherungsbeginnVI, DateTimeJN versicherungsbeginnPA, SetzungAnsparjahre setzungAnsparjahre, IOutputZeitdaten zeitdatenAnsparphaseVI, IOutputZeitdaten zeitdatenAnsparphasePA, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, bool berechnungUmwandlung, decimal sparleistungVorgegeben, bool ignoreLeistungsphase, bool berechneOBVARA, decimal gesamtersparnis, IListJN<BetragDatum> steuerersparnisAlterseinkuenftegesetz, decimal gesamtErsparnisSchnitt, decimal steuerersparnisAlterseinkuenftegesetzSchnitt)
        {
            // The input must carry the current pension type before the calculator runs, because
            // getBAV's result depends on the filled input.
            input.setRententyp(this.getRententyp());
            IListJN<BetragDatum> grenzSteuerList = new ListJN<BetragDatum>();
            // Stays at -1 when the loop below does not run, that is when the main person's death
            // year is not after the calculation year; SteuerUtil then receives -1.
            decimal ersterGrenzsteuersatz = new decimal(-1);

            // Runs from the calculation year up to, but not including, the main person's death
            // year, and builds a tax service for each year that needs a rate. Example: calculation
            // year Y, pension start Y+26 and death year Y+56 give 30 list entries, Y+26 to Y+55.
            // Only the main person's dates bound this loop.
            for (int i = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(); i < this.getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VP).getYear(); i++)
            {
                // The marginal rate of the calculation year is the basis for both the
                // capital-payout rate and today's total rate set below.
                if (i == AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                {
                    IInputSteuer inputSt = new InputSteuer(kunde, i);
                    SteuerService st = new SteuerService(inputSt);
                    ersterGrenzsteuersatz = st.getOutput().getGrenzsteuersatz();
                }
                // Only retirement years feed the list that fillSteuersatzImAlter uses for the rate
                // in old age.
                if (i >= (this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VP).getYear()))
                {
                    IInputSteuer inputSt = new InputSteuer(kunde, i);
                    SteuerService st = new SteuerService(inputSt);
                    grenzSteuerList.add(new BetragDatum(st.getOutput().getGrenzsteuersatz(), i));
                }
            }

            input.setSteuersatzBeiKapitalauszahlung(SteuerUtil.getGrenzsteuersatzKapitalauszahlung(this.getKunde(), ersterGrenzsteuersatz));
            input.setGrenzsteuersatzGesamtHeute(SteuerUtil.getGrenzsteuersatzGesamtHeute(this.getKunde(), ersterGrenzsteuersatz));
            this.fillSteuersatzImAlter(input,grenzSteuerList);
            input.setZinsAnsparphase(zinsAnsparphase);
            input.setZinsLeistungsphase(zinsLeistungsphase);
            // ESt
            input.setSteuerersparnisAlterseinkuenftegesetzSchnitt(steuerersparnisAlterseinkuenftegesetzSchnitt);
            input.setGesamtersparnisSchnitt(gesamtErsparnisSchnitt);
            input.setSteuerersparnisAlterseinkuenftegesetz(steuerersparnisAlterseinkuenftegesetz);
            input.setGesamtErsparnisAktuellesJahr(gesamtersparnis);
            input.setInflation(this.getKunde().getSzenario().getRentenbedarf().getInflation());
            // The main person is passed, but the base implementation ignores the argument and
            // returns the default setting.
            input.setBeruecksichtigungRenteBeiFreiwilligKrankenversichert(this.isBeruecksichtigungRenteBeiFreiwilligKrankenversichert(VIPA.VP));
            input.setVerwaltungskostenSatz(verwaltungskostenSatz);
            input.setAbschlusskostenSatz(abschlusskostenSatz);
            input.setAnzahlVerteiljahre(anzahlVerteiljahre);
            input.setAusgabeaufschlagSatz(ausgabeaufschlagSatz);

            // These three switches come from the global application settings, not from the caller,
            // so every mapper instance uses the same values.
            input.setBerechnungNachSchuessig(ConfigManager.getInstance().getApplicationSettings().isBerechnungNachschuessig());
            input.setBerechnungUnterjaehrig(ConfigManager.getInstance().getApplicationSettings().isBerechnungUnterjaehrig());
            input.setErmittlungNegativerWert(ConfigManager.getInstance().getApplicationSettings().isErmittlungNegativerWert());

            // Main-person data is always filled, with the caller's per-year contribution list when
            // given.
            this.fillPersonendaten(VIPA.VP, input.getPersonendaten(VIPA.VP), versorgungsweg, rentenbeginnjahr, sparleistung, rentensteigerungsfreieJahre, zahlungsweise, einmalbeitragVI, beitragsZahlungsdauerVI, versicherungsbeginnVI, sparleistungFuerAlleJahreGegeben, sparleistungAlleJahre, zeitdatenAnsparphaseVI, ignoreLeistungsphase, setzungAnsparjahre,berechneOBVARA);

            if (this.getKunde().isVerheiratet())
            {
                // The partner never gets a per-year contribution list: the flag is false and the
                // list is a new empty one, so the partner's contributions come from sparleistungPA
                // alone.
                this.fillPersonendaten(VIPA.PA, input.getPersonendaten(VIPA.PA),versorgungsweg, rentenbeginnjahrPA, sparleistungPA, rentensteigerungsfreieJahre, zahlungsweise, einmalbeitragPA, beitragsZahlungsdauerPA, versicherungsbeginnPA, false, new ListJN<BetragDatum>(), zeitdatenAnsparphasePA, ignoreLeistungsphase, setzungAnsparjahre, berechneOBVARA);
            }

            input.setBerechnungSteuerersparnisNachEinkommensteuer(this.getKunde().getAktuellesProgramm().isBerechnungSteuerersparnisNachEinkommensteuer());
            input.setMindestauszahlungKapitalwert(ConfigManager.getInstance().getApplicationSettings().isMindestauszahlungKapitalwert());

            // For a conversion run the cap on contributions is switched off; otherwise the
            // application setting decides.
            if (berechnungUmwandlung)
            {
                //Umwandlung
                input.setBeschraenkungSparleistungAufHoechstbeitrag(false);
            }
            else
            {
                input.setBeschraenkungSparleistungAufHoechstbeitrag(ConfigManager.getInstance().getApplicationSettings().isUseHatMaximaleSparleistungBAV());
            }

            input.setBerechnungBruttoRenditeAnsparphase(ConfigManager.getInstance().getApplicationSettings().isBerechnungBruttoRenditeAnsparphase());
            input.setSetzungAnsparjahre(setzungAnsparjahre);
            input.setUnterjaehrigeVerzinsungsart(this.getKunde().getAktuellesProgramm().getUnterjaehrigeVerzinsungsart());
            return input;
        }

        private void fillPersonendaten(VIPA vipa, Personen personendaten, VersorgungswegRente versorgungsweg, DateTimeJN rentenbeginnjahr, Betrag sparleistung, int rentensteigerungsfreieJahre, Zahlungsweise zahlungsweise, decimal einmalbeitrag, int beitragsZahlungsdauer, DateTimeJN versicherungsbeginn, bool sparleistungFuerAlleJahreGegeben, IListJN<BetragDatum> sparleistungAlleJahre, IOutputZeitdaten zeitdatenAnsparphase, bool ignoreLeistungsphase, SetzungAnsparjahre setzungAnsparjahre, bool berechneOBVARA)
        {
            // Both the person and the social-insurance data come from the customer, so vipa must
            // refer to a person the customer has; the partner is only requested for married
            // customers.
            IPerson person = this.getKunde().getPerson(vipa);
            ISozialversicherungsdaten sv = person.getSozialversicherungsdaten();

            personendaten.setBerufsgruppe(person.getBerufsgruppe());
            // Without a pension route the yearly pension increase is zero.
            if (versorgungsweg != null)
            {
                personendaten.setRentensteigerung(versorgungsweg.getRentensteigerung(vipa));
            }
            else
            {
                personendaten.setRentensteigerung(new decimal(0));
            }

            personendaten.setRentensteigerungsFreieJahre(rentensteigerungsfreieJahre);
            personendaten.setBeitragszahlungsDauer(beitragsZahlungsdauer);
            personendaten.setGeburtsdatum(person.getGeburtsdatum());
            personendaten.setFamilienstand(this.getKunde().getFamilienstand());

            // Equality with the fixed sentinel date in the comparison marks that no start was
            // given, and the customer's own pension start is used instead. Every later use in this
            // method reads the resolved value back from personendaten.
            personendaten.setRentenbeginnDatum(
                rentenbeginnjahr.compareDate(new DateTimeJN(1900, 1, 1)) == 0
              ? this.getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa)
              : rentenbeginnjahr
            );

            // When the payout phase is ignored, the pension ends on its start date, which gives a
            // payout phase of zero length.
            if (ignoreLeistungsphase)
            {
                personendaten.setRentenEndDatum(personendaten.getRentenbeginnDatum());
            }
            else
            {
                personendaten.setRentenEndDatum(
                    this.getKunde().getGrunddatenOutputs().getRentenEndeDatum(vipa)
                );
            }

            personendaten.setBerufsgruppe(person.getBerufsgruppe());
            personendaten.setStatusKrankenversicherung(sv.getStatusKrankenversicherung());
            // Rates are taken for the pension-start year with the contribution amount, and the six
            // rates below all come from this one input.
            InputSozialversicherung innSv1 = new InputSozialversicherung(this.getKunde(), vipa,
                                                 personendaten.getRentenbeginnDatum().getYear(), sparleistung.getBetragswert()
                );

            personendaten.setVollerSatzKrankenPflegeversicherung_Ermaessigt(Common_Core.Util.SozialversicherungsUtil.getBeitragssatzGesamtKVPV_Ermaessigt(innSv1));
            personendaten.setVollerSatzKrankenversicherung_Ermaessigt(Common_Core.Util.SozialversicherungsUtil.getBeitragssatzGesamtKV_Ermaessigt(innSv1));
            personendaten.setVollerSatzPflegeversicherung_Ermaessigt(Common_Core.Util.SozialversicherungsUtil.getBeitragssatzGesamtPV_Ermaessigt(innSv1));
            personendaten.setVollerSatzKrankenPflegeversicherung(Common_Core.Util.SozialversicherungsUtil.getBeitragssatzGesamtKVPV(innSv1));
            personendaten.setVollerSatzKrankenversicherung(Common_Core.Util.SozialversicherungsUtil.getBeitragssatzGesamtKV(innSv1));
            personendaten.setVollerSatzPflegeversicherung(Common_Core.Util.SozialversicherungsUtil.getBeitragssatzGesamtPV(innSv1));

            // These four lists are cleared before the yearly loop refills them, so filling the
            // same Personen again does not double the entries.
            personendaten.getStatusGesetzlicheKrankenversicherungList().clear();
            personendaten.getSummeBAVRentenBestand().clear();
            personendaten.getFreibetragKV_BAVRente().clear();
            personendaten.getFreigrenzePV_BAVRente().clear();
            // One entry per year is added to each of the three lists below, from the calculation
            // year up to, but not including, this person's death year.
            for (int i = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(); i < this.getKunde().getGrunddatenOutputs().getTodesDatum(vipa).getYear(); i++)
            {
                IInputSozialversicherung inputSVStatus = new InputSozialversicherung(this.getKunde(), vipa, i, sparleistung.getBetragswert());
                personendaten.getStatusGesetzlicheKrankenversicherungList().add(new StatusGKV(i, inputSVStatus.getInputGKV().getVersicherungsstatus()));

                // The sum of existing company pensions is taken relative to the resolved pension
                // start date set above, not the raw argument.
                decimal summeBAVrenten = VersorgungswegBestandHelper.getSummeBAVRentenBestand(this.getKunde().getVersorgungssituation(), vipa, personendaten.getRentenbeginnDatum().getYear(), i);

                //Abfrage hat nur für AV Wichtigkeit
                if (this.getKunde().getSzenario() is AVCommonSzenario)
                {
                    // Only the two DPV_KPF types add a second BAV route to the existing pensions.
                    // The switch picks that route from the scenario's chosen route type; any other
                    // type leaves vW null, and nothing is added.
                    if (this.rententyp == Rententyp.Versorgungswege_DPV_KPF_1 || this.rententyp == Rententyp.Versorgungsweg_DPV_KPF_Sonder)
                    {
                        //Versorgungswege
                        VersorgungswegRente vW = null;
                        Rententyp bavWegRententyp = ((AVCommonSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukte().getAusgewaehltenBAVWegDVPKPF();
                        switch (bavWegRententyp)
                        {
                            case Rententyp.Versorgungswege_BAV:
                                vW = ((AVCommonSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukte().getVersorgungsWegBetrieblicheAltersVorsorge();
                                break;
                            case Rententyp.Versorgungswege_BAV_PK:
                                vW = ((AVCommonSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionskasse();
                                break;
                            case Rententyp.Versorgungswege_BAV_PF:
                                vW = ((AVCommonSzenario)this.getKunde().getSzenario()).getEmpfehlungRentenProdukte().getVersorgungsWegBAVPensionsfonds();
                                break;
                        };
                        // The route's gross pension for year i is added only if the route is
                        // selected, marked for implementation and positive in that year.
                        if (vW != null && vW.isAusgewaehlt() && vW.isUmsetzung() && bavWegRententyp != this.rententyp && vW.getBruttoRenteJahrI(i) > 0)
                        {
                            summeBAVrenten += vW.getBruttoRenteJahrI(i);
                        }
                    }
                }

                // The year's total of existing company pensions sits beside the health-insurance
                // allowance and the care-insurance exemption limit for the same year, all taken
                // from the year's social-insurance input.
                personendaten.getSummeBAVRentenBestand().add(new BetragDatum(summeBAVrenten, i));
                personendaten.getFreibetragKV_BAVRente().add(new BetragDatum(Common_Core.Util.SozialversicherungsUtil.getFreibetragKV_BAVRente(inputSVStatus), i));
                personendaten.getFreigrenzePV_BAVRente().add(new BetragDatum(Common_Core.Util.SozialversicherungsUtil.getFreigrenzePV_BAVRente(inputSVStatus), i));
            }
            personendaten.setBeitraegeKvAufBavRenteGeschaetzt(ConfigManager.getInstance().getApplicationSettings().isBeitraegeKvAufBavRenteGeschaetzt());
            personendaten.setFaktorBeitraegeKvAufBavRenteGeschaetzt(ConfigManager.getInstance().getApplicationSettings().getFaktorBeitraegeKvAufBavRenteGeschaetzt());
            personendaten.setSparleistung(sparleistung);
            personendaten.setSparleistungAlleJahre(sparleistungAlleJahre);
            personendaten.setSparleistungFuerAlleJahreGegeben(sparleistungFuerAlleJahreGegeben);

            // Known gross pension and known capital value are only set when a route is given;
            // otherwise they keep the values Personen already holds.
            if (versorgungsweg != null)
            {
                personendaten.setBruttorenteIstBekannt(versorgungsweg.isIstBruttoRenteEingegeben(vipa));
                personendaten.setBruttorenteBekanntRentenbeginnjahr(versorgungsweg.getBruttorenteEingegeben(vipa));
                personendaten.setKapitalwertRentenBeginnjahrIstBekannt(versorgungsweg.isIstKapitalwertRentenBeginnjahrEingegeben(vipa));
                personendaten.setKapitalwertRentenBeginnjahrBekannt(versorgungsweg.getKapitalwertRentenBeginnjahrBekannt(vipa));
            }
            personendaten.setZahlungsweise(zahlungsweise);
            personendaten.setBeitragsbeginn(versicherungsbeginn);
            personendaten.setEinmalBeitragSparleistung(einmalbeitrag);
            personendaten.setBerechnungsdatum(AppContextProvider.getApplicationContext().getBerechnungsdatum());
            // zeitdatenAnsparphase must not be null, since the end-year start date, the number of
            // saving years and the payments in the end year are read from it here and in the loops
            // below.
            personendaten.setStartdatumAnsparphaseEndjahr(zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr());
            personendaten.setAnzahlJahreAnsparphase(zeitdatenAnsparphase.getAnzahlJahreAnsparphase());
            personendaten.setAnzahlMonateMitSparleistungAnsparEndjahr(zeitdatenAnsparphase.getAnzahlZahlungenEndjahr());

            // The unisex end date is always worked out with the plain BAV pension type, whatever
            // pension type this mapper holds.
            personendaten.setUnisexEnddatum(UnisexUtil.berechneUnisexEnddatum(Rententyp.Versorgungswege_BAV, this.getKunde().getGrunddatenOutputs().getTodesDatum(vipa), versicherungsbeginn, this.kunde.getPerson(vipa).getGeschlecht(), this.kunde.getGrunddatenOutputs().getUnisexAnpassungsMonateGrundsaetzlich(vipa)));

            if (berechneOBVARA)
            {
                // The yearly employer share comes from the scenario's fixed employer subsidy,
                // spread over the contribution's start year, end year and payment duration. A
                // second amount built the same way but with 0 serves as the contribution-equal
                // share.
                Betrag arbeitgeberanteilGesamt = new Betrag(this.getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss(), 0, sparleistung.getStartJahr(), sparleistung.getEndeJahr(), 0, sparleistung.getBeitragszahlungsdauer(), 12);
                Betrag arbeitgeberanteilGesamtBeitragsgleich = new Betrag(0, 0, sparleistung.getStartJahr(), sparleistung.getEndeJahr(), 0, sparleistung.getBeitragszahlungsdauer(), 12);

                // Carry the monthly SV saving and monthly contribution of the last normally
                // calculated year, so a shortened final year can be scaled from them.
                decimal mergeSVErsparnis = 0;
                decimal mergeSparleistung = 0;

                // One BAVInput record is added per year, from the insurance start year through the
                // year in which the last saving year starts, both included.
                for (int jahr = versicherungsbeginn.getYear(); jahr <= zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr().getYear(); jahr++)
                {
                    int anzahl = this.getAnzahlMonateMitSparleistungJahrI(jahr, zeitdatenAnsparphase, personendaten.getRentenbeginnDatum(), setzungAnsparjahre);
                    decimal jahresBeitrag;
                    decimal monatsBeitrag;
                    if (sparleistungFuerAlleJahreGegeben)
                    {
                        jahresBeitrag = ListHelper.getJahresWertBetragDatum(sparleistungAlleJahre, jahr);

                        // With a per-year list, the year's amount is spread over the months
                        // counted for that year, so anzahl must be positive here.
                        monatsBeitrag = jahresBeitrag / anzahl;
                    }
                    else
                    {
                        jahresBeitrag = sparleistung.getBetragJahrI(jahr);
                        // Without a list the amount is spread over 12 months, except in the last
                        // saving year, where the contribution's number of months in its last year
                        // is used. Example: 600 in a final year of 6 months gives 100 per month.
                        monatsBeitrag = jahresBeitrag / 12;
                        if (jahr == zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr().getYear())
                        {
                            monatsBeitrag = jahresBeitrag / sparleistung.getAnzahlMonateLetztesJahr();
                        }
                    }
                    decimal altersvorsorgeanteil = this.getFaktorAnteilAltersvorsorge(jahr, versicherungsbeginn.getYear());
                    // Both employer shares are rounded to cents before they go into InputBAV; the
                    // first one is scaled by the pension-saving factor, which is 0.1 by default.
                    decimal ersteAG = MathUtilsJN.round((arbeitgeberanteilGesamt.getBetragJahrI(jahr) * altersvorsorgeanteil), 2);
                    decimal zweiteAG = MathUtilsJN.round(arbeitgeberanteilGesamtBeitragsgleich.getBetragJahrI(jahr), 2);
                    InputBAV baInput = new InputBAV(this.getKunde(), vipa, new DateTimeJN(jahr, 1, 1), Beitragsvorgabe.EntgeltumwandlungBetragsgarantie, this.getRententyp(), monatsBeitrag, 0, ersteAG, zweiteAG);
                    BAVService service = new BAVService(baInput, false);

                    BAVInput output = new BAVInput(jahr);

                    // With the default factor of 0.1 the SV-saving term drops out, and the monthly
                    // support is the employer contribution rounded to cents. The
                    // contribution-equal part is the rest. Example: an employer contribution of
                    // 50.004 gives 50.00 support and 0.004 contribution-equal part.
                    decimal arbeitgeberFoerderungMonatlich = MathUtilsJN.round(service.getOutputBAV().getOutputBAV_NachUmwandlung().getBAVBeitragAG() - (0.1M - altersvorsorgeanteil) * service.getOutputBAV().getAGBeitragSVErsparnis(), 2);
                    decimal arbeitgeberFoerderungBeitragsgleichMonatlich = service.getOutputBAV().getOutputBAV_NachUmwandlung().getBAVBeitragAG() - arbeitgeberFoerderungMonatlich;
                    output.setArbeitgeberfoerderung(arbeitgeberFoerderungMonatlich * anzahl);
                    output.setProduktbeitrag(jahresBeitrag);
                    // True only in the final year of a given per-year list, when that year is also
                    // the person's pension-start year from the customer's data.
                    bool istLetztesJahr =
                        sparleistungFuerAlleJahreGegeben
                        && jahr == kunde.getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear()
                        && jahr == sparleistungAlleJahre.get(sparleistungAlleJahre.size() - 1).getJahr();
                    // mergeSparleistung is only above zero after an earlier year took the else
                    // branch, so at least one earlier record exists when this branch is used.
                    if (istLetztesJahr && (mergeSparleistung > 0))
                    {
                        // Scales the last normal year's monthly SV saving by the ratio of
                        // contributions. Example: a saving of 20 at a monthly contribution of 200,
                        // then 100 per month for 6 months, gives 20 × 100 × 6 / 200 = 60.
                        output.setSozialversicherungsersparnis(mergeSVErsparnis * monatsBeitrag * anzahl / mergeSparleistung);
                    }
                    else
                    {
                        output.setSozialversicherungsersparnis(service.getOutputBAV().getSVErsparnis() * anzahl);
                        // Saved after every normal year, so the merge always uses the year just
                        // before the final one.
                        mergeSVErsparnis = service.getOutputBAV().getSVErsparnis();
                        mergeSparleistung = monatsBeitrag;
                    }

                    if (istLetztesJahr && (mergeSparleistung > 0))
                    {
                        // The final short year takes the previous year's annual figures, divided
                        // by 12 and multiplied by its months. Example: a tax saving of 1200 over 6
                        // months gives 600. The maximum supportable contribution is copied without
                        // scaling.
                        BAVInput lastInput = personendaten.getBAVInput().get(personendaten.getBAVInput().size() - 1);
                        output.setSparleistungMaximalFoerderbar(lastInput.getSparleistungMaximalFoerderbar());
                        output.setSparleistungSteuerabzugsfaehig(lastInput.getSparleistungSteuerabzugsfaehig() / 12 * anzahl);
                        output.setSteuererspanis(lastInput.getSteuererspanis() / 12 * anzahl);
                        output.setEntgeltumwandlung(lastInput.getEntgeltumwandlung() / 12 * anzahl);
                        output.setProzentualerArbeitgeberZuschuss(lastInput.getProzentualerArbeitgeberZuschuss() / 12 * anzahl);
                        // The maximum contribution is 12 times this year's monthly tax allowance
                        // in both branches.
                        output.setHoechstbeitrag(12 * baInput.getFreibetragSteuer());
                        output.setAGBeitragSVErsparnis(lastInput.getAGBeitragSVErsparnis() / 12 * anzahl);
                    }
                    else
                    {
                        output.setSparleistungMaximalFoerderbar(service.getSparleistungMaximalFoerderbar() * 12);
                        decimal svBruttoInitial = service.getOutputBAV().getOutputBAV_NachUmwandlung().getSVBruttoInitial();
                        // The tax-deductible contribution is the drop in taxable gross from
                        // conversion, plus the contribution-equal employer part, minus the monthly
                        // loss in deductible provision expenses, floored at zero and multiplied by
                        // the months.
                        decimal sparleistungErhoeht = Math.Max(0M, service.getOutputBAV().getOutputBAV_VorUmwandlung().getSteuerBrutto() - service.getOutputBAV().getOutputBAV_NachUmwandlung().getSteuerBrutto() + arbeitgeberFoerderungBeitragsgleichMonatlich - this.getDeltaVorsorgeaufwendungen(jahr, vipa, jahresBeitrag, svBruttoInitial)) * anzahl;
                        output.setSparleistungSteuerabzugsfaehig(sparleistungErhoeht);
                        output.setSteuererspanis(service.getOutputBAV().getSteuerErsparnis() * anzahl);
                        output.setEntgeltumwandlung(service.getOutputBAV().getBruttoumwandlung() * anzahl);
                        output.setProzentualerArbeitgeberZuschuss(service.getOutputBAV().getAGBeitragProzentEuro() * anzahl);
                        output.setHoechstbeitrag(12 * baInput.getFreibetragSteuer());
                        // Unlike the other figures, which use anzahl, the employer's SV saving is
                        // scaled by the pension-saving factor and a full 12 months.
                        output.setAGBeitragSVErsparnis(service.getOutputBAV().getAGBeitragSVErsparnis() * altersvorsorgeanteil * 12);
                    }
                    personendaten.getBAVInput().add(output);
                }
            }
        }

        protected virtual void fillSteuersatzImAlter(VersorgungswegeInput input, IListJN<BetragDatum> listGrenzsteuer)
        {
            // Virtual, so a subclass can change how the retirement-years list turns into the rate
            // in old age.
            input.setGrenzsteuersatzGesamtImAlter(SteuerUtil.getGrenzsteuersatzGesamtImAlter(this.getKunde(), listGrenzsteuer));
        }

        private int getAnzahlMonateMitSparleistungJahrI(int jahr, IOutputZeitdaten zeitdatenAnsparphase, DateTimeJN rentenbeginn, SetzungAnsparjahre setzungAnsparjahre)
        {
            // Counting from the year on gives 12 payments in every year.
            if (setzungAnsparjahre == SetzungAnsparjahre.Von_Jahr_an)
            {
                return 12;
            }
            else
            {
                // Builds a date in the given year on the month and day of the last saving year's
                // start date; newValidatedDateTime handles days that the month lacks.
                DateTimeJN newDate = DateTimeJN.newValidatedDateTime(jahr, zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr().getMonth(), zeitdatenAnsparphase.getStartdatumAnsparphaseEndjahr().getDay());
                // If a full year after that date still falls before the pension start, the year is
                // not the last. It counts 12 from the first full saving year on, and the
                // start-year payments before that. Otherwise it is the end year. Example: with the
                // first full year Y+1, year Y gives the start-year count.
                if (newDate.addMonths(12).compareDate(rentenbeginn) < 0)
                {
                    if (jahr >= zeitdatenAnsparphase.getErstesVollesJahreAnsparphase())
                    {
                        return 12;
                    }
                    else
                    {
                        return zeitdatenAnsparphase.getAnzahlZahlungenStartjahr();
                    }
                }
                else
                {
                    return zeitdatenAnsparphase.getAnzahlZahlungenEndjahr();
                }
            }
        }

        private VersorgungswegeInput getDeltaVersorgungsbezuege(VersorgungswegeInput input, VersorgungswegeOutput output, VIPA vipa)
        {
            // Runs over every payout year of the first calculator pass for this person.
            foreach (Leistungsphase leistungsJahr in output.getVersorgung(vipa).getLeistungsphase())
            {
                IInputSteuer inputSt = new InputSteuer(kunde, leistungsJahr.getAuszahlungsjahr());
                decimal nahverhaeltnisVorher = inputSt.getPerson(vipa).getVersorgungsbezuege();
                decimal nahverhaeltnisNacher = inputSt.getPerson(vipa).getSummeVersorgungsbezuege(leistungsJahr.getBruttorente());
                // The reduced pension is the gross pension minus the rise in pension payments that
                // taxation counts once it is added. Example: existing payments 10000, total 14000
                // with a pension of 5000, so the rise is 4000 and the reduced pension 1000.
                decimal deltaNahverhaeltnis = nahverhaeltnisNacher - nahverhaeltnisVorher;
                decimal gekuerzteRente = leistungsJahr.getBruttorente() - deltaNahverhaeltnis;
                input.getPersonendaten(vipa).getDeltaVersorgungsbezuege().add(new BetragDatum(gekuerzteRente, leistungsJahr.getAuszahlungsjahr()));
            }
            return input;
        }

        protected decimal getDeltaVorsorgeaufwendungen(int jahr, VIPA vipa, decimal sparleistung, decimal svBrutto)
        {
            // The contribution goes only to the person named by vipa; the other person is
            // calculated with zero.
            decimal sparleistungVP = 0;
            decimal sparleistungPA = 0;
            if (vipa == VIPA.VP)
            {
                sparleistungVP = sparleistung;
            }
            else
            {
                sparleistungPA = sparleistung;
            }

            // Taxable SV gross is replaced only on the input of the person whose contribution is
            // being tested.
            InputSozialversicherung inputSv = new InputSozialversicherung(this.getKunde(), VIPA.VP, jahr, sparleistungVP);
            if (vipa == VIPA.VP)
            {
                inputSv.setSVBrutto(svBrutto);
            }
            SozialversicherungService svAuslesen = new SozialversicherungService(inputSv);
            SozialversicherungService svAuslesenPA = null;
            // A partner service is only built for married customers; otherwise null is passed on.
            if (this.getKunde().isVerheiratet())
            {
                InputSozialversicherung inputSvPA = new InputSozialversicherung(this.getKunde(), VIPA.PA, jahr, sparleistungPA);
                if (vipa == VIPA.PA)
                {
                    inputSvPA.setSVBrutto(svBrutto);
                }
                svAuslesenPA = new SozialversicherungService(inputSvPA);
            }

            OutputVorsorgeaufwendungen vorsorgeAufwendungenDelta = VorsorgeaufwendungenService.getVorsorgeaufwendungen(this.getKunde(), jahr, svAuslesen, svAuslesenPA);
            OutputVorsorgeaufwendungen vorsorgeAufwendungen = VorsorgeaufwendungenService.getVorsorgeaufwendungen(this.getKunde(), jahr);

            // Returns the monthly baseline provision expenses minus the monthly amount with the
            // contribution, each rounded. Example: a yearly baseline of 6000 gives 500, a yearly
            // 5400 with the contribution gives 450, so the method returns 50.
            return MathUtilsJN.roundDefault((vorsorgeAufwendungen.getVorsorgeaufwendungen() / 12))
                   - MathUtilsJN.roundDefault((vorsorgeAufwendungenDelta.getVorsorgeaufwendungen() / 12));
        }

        protected virtual bool isBeruecksichtigungRenteBeiFreiwilligKrankenversichert(VIPA? vipa)
        {
            // The person is not used; the result is the same global default for the main person
            // and the partner.
            return
                ConfigManager.getInstance().getApplicationSettings().getDefaultSettings().isBeruecksichtigungRenteBeiFreiwilligKrankenversichert();
        }

        protected virtual decimal getFaktorAnteilAltersvorsorge(int jahr, int versicherungsbeginnJahr)
        {
            // A fixed 0.1 for every year; subclasses can override it to depend on the year and the
            // insurance start year. With this value the SV-saving correction in the
            // employer-support formula is zero.
            return (decimal)0.1;
        }
    }
}
