/*
 * Builds a WohnRiesterInput from the customer object set through setKunde and the many scenario
 * parameters passed in, then runs a WohnRiesterRechner on it and returns its output. The shorter
 * berechneWohnRiester overload forwards to the full one with no fixed pension end. The full one
 * fills the input and passes it to the calculator. Filling walks the years from the calculation
 * date's year up to the main person's year of death and asks a new SteuerService for each year it
 * needs. The first year yields today's marginal rates, and the years from pension start onward
 * yield the rates in old age. Person data is filled for the main person and, for married customers
 * only, for the partner, with salary chosen by occupation group.
 */
using System;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Steuer;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using ZaldeNor.Calc_WohnRiester.Input;
using ZaldeNor.Calc_WohnRiester.Input.Types;
using ZaldeNor.Calc_WohnRiester.Output;
using ZaldeNor.Calc_WohnRiester.Rechner;
using ZaldeNor.Steuer.Input;
using Common_Base.Application;
using Common_Core.UserConfig;

namespace Common_Core.Model.Calc_Mapper {
    /// <summary>
    ///     Erzeugt ein WohnRiesterInput-Objekt aus dem Kunde-Objekt
    /// </summary>
    [Serializable]
    public class Calc_WohnRiester_Mapper {
        /// <summary>
        /// Marked NonSerialized, so the field is left out when the mapper is serialized and is null
        /// after deserialization until setKunde is called again. The fill steps dereference it
        /// without any null check.
        /// </summary>
        [NonSerialized]
        private Kunde kunde;

        /// <summary>
        /// Protected so that subclasses overriding fillSteuersatzImAlter can reach the same
        /// customer. It returns null if setKunde was never called.
        /// </summary>
        protected Kunde getKunde()
        {
            return kunde;
        }

        /// <summary>
        /// Must be called before berechneWohnRiester. Only the reference is kept, so later changes
        /// to that customer object show up in the next calculation.
        /// </summary>
        public void setKunde(Kunde value) {
            kunde = value;
        }

        /// <summary>
        /// Variant without a fixed pension end. It forwards to the full overload with
        /// istFixesRentenEnde false and fixesRentenEndeAlter 0, so each person's pension end is
        /// read from the customer's basic data outputs.
        /// </summary>
        public WohnRiesterOutput berechneWohnRiester(int ansparDauer,
                                                     int darlehensDauer,
                                                     int bauspardarlehensDauer,
                                                     VersorgungsWegRiester riesterWeg,
                                                     decimal eigenkapital,
                                                     decimal immobilienpreis,
                                                     DateTimeJN ansparstartJahr,
                                                     DateTimeJN riesterRentenStartjahr,
                                                     decimal abschlusskostenSatz,
                                                     int anzahlVerteiljahre,
                                                     decimal verwaltungskostenSatz,
                                                     decimal ausgabeaufschlagSatz,
                                                     decimal zinsAnsparphase,
                                                     decimal zinsWiederanlageSteuerersparnis,
                                                     bool wiederanlageSteuerersparnis,
                                                     decimal zinsAnsparphaseBausparvertrag,
                                                     decimal mindestZuteilungsQuote,
                                                     bool beruecksichtigungDarlehensphase,
                                                     int finanzierungsbausparAnsparDauer,
                                                     decimal zinsAnsparphaseFinanzierungsbausparvertrag,
                                                     decimal mindestZuteilungsQuoteFinanzierungsbausparvertrag,
                                                     decimal zuschlagSparleistung,
                                                     decimal zuschlagSparleistungFinanzierungsbausparvertrag,
                                                     decimal rueckzahlungsrate,
                                                     decimal rueckzahlungsrateFinanzierungsbausparvertrag,
                                                     int finanzierungsbausparDarlehensDauerEffektiv,
                                                     decimal gefoerderterAnteilEigenkapital,
                                                     decimal gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag,
                                                     bool riesterFoerderungFolgejahr,
                                                     decimal zinsbonus,
                                                     decimal abzinsungsfaktorRiesterSteuer)
        {
            // The 0 for fixesRentenEndeAlter has no effect, because fillPersonendaten reads that
            // value only when istFixesRentenEnde is true.
            return berechneWohnRiester(ansparDauer, darlehensDauer, bauspardarlehensDauer, riesterWeg, eigenkapital, immobilienpreis, ansparstartJahr, riesterRentenStartjahr, abschlusskostenSatz, anzahlVerteiljahre, verwaltungskostenSatz, ausgabeaufschlagSatz, zinsAnsparphase, false, 0, zinsWiederanlageSteuerersparnis, wiederanlageSteuerersparnis, zinsAnsparphaseBausparvertrag, mindestZuteilungsQuote, beruecksichtigungDarlehensphase, finanzierungsbausparAnsparDauer, zinsAnsparphaseFinanzierungsbausparvertrag, mindestZuteilungsQuoteFinanzierungsbausparvertrag, zuschlagSparleistung, zuschlagSparleistungFinanzierungsbausparvertrag, rueckzahlungsrate, rueckzahlungsrateFinanzierungsbausparvertrag, finanzierungsbausparDarlehensDauerEffektiv, gefoerderterAnteilEigenkapital, gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag, riesterFoerderungFolgejahr, zinsbonus, abzinsungsfaktorRiesterSteuer);
        }

        /// <summary>
        /// Full variant: when istFixesRentenEnde is true, each person's pension ends at the birth
        /// date plus fixesRentenEndeAlter years instead of at the date from the basic data.
        /// </summary>
        public WohnRiesterOutput berechneWohnRiester(int ansparDauer,
                                                     int darlehensDauer,
                                                     int bauspardarlehensDauer,
                                                     VersorgungsWegRiester riesterWeg,
                                                     decimal eigenkapital,
                                                     decimal immobilienpreis,
                                                     DateTimeJN ansparstartJahr,
                                                     DateTimeJN riesterRentenStartjahr,
                                                     decimal abschlusskostenSatz,
                                                     int anzahlVerteiljahre,
                                                     decimal verwaltungskostenSatz,
                                                     decimal ausgabeaufschlagSatz,
                                                     decimal zinsAnsparphase,
                                                     bool istFixesRentenEnde,
                                                     int fixesRentenEndeAlter,
                                                     decimal zinsWiederanlageSteuerersparnis,
                                                     bool wiederanlageSteuerersparnis,
                                                     decimal zinsAnsparphaseBausparvertrag,
                                                     decimal mindestZuteilungsQuote,
                                                     bool beruecksichtigungDarlehensphase,
                                                     int finanzierungsbausparAnsparDauer,
                                                     decimal zinsAnsparphaseFinanzierungsbausparvertrag,
                                                     decimal mindestZuteilungsQuoteFinanzierungsbausparvertrag,
                                                     decimal zuschlagSparleistung,
                                                     decimal zuschlagSparleistungFinanzierungsbausparvertrag,
                                                     decimal rueckzahlungsrate,
                                                     decimal rueckzahlungsrateFinanzierungsbausparvertrag,
                                                     int finanzierungsbausparDarlehensDauerEffektiv,
                                                     decimal gefoerderterAnteilEigenkapital,
                                                     decimal gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag,
                                                     bool riesterFoerderungFolgejahr,
                                                     decimal zinsbonus,
                                                     decimal abzinsungsfaktorRiesterSteuer)
        {
            // A new calculator is created on each call and used for this one input only.
            WohnRiesterRechner rechnerWohnRiester = new WohnRiesterRechner();
            // All tax services are run inside this call, so its cost grows with the number of
            // years between the calculation year and the main person's death year.
            WohnRiesterInput input = fillWohnRiesterInput(ansparDauer, darlehensDauer, bauspardarlehensDauer, riesterWeg,
                                                          eigenkapital, immobilienpreis, ansparstartJahr,
                                                          riesterRentenStartjahr, abschlusskostenSatz,
                                                          anzahlVerteiljahre, verwaltungskostenSatz,
                                                          ausgabeaufschlagSatz, zinsAnsparphase, istFixesRentenEnde,
                                                          fixesRentenEndeAlter, zinsWiederanlageSteuerersparnis,
                                                          wiederanlageSteuerersparnis, zinsAnsparphaseBausparvertrag,
                                                          mindestZuteilungsQuote, beruecksichtigungDarlehensphase,
                                                          finanzierungsbausparAnsparDauer,
                                                          zinsAnsparphaseFinanzierungsbausparvertrag,
                                                          mindestZuteilungsQuoteFinanzierungsbausparvertrag,
                                                          zuschlagSparleistung,
                                                          zuschlagSparleistungFinanzierungsbausparvertrag, rueckzahlungsrate,
                                                          rueckzahlungsrateFinanzierungsbausparvertrag,
                                                          finanzierungsbausparDarlehensDauerEffektiv,
                                                          gefoerderterAnteilEigenkapital,
                                                          gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag,
                                                          riesterFoerderungFolgejahr, zinsbonus, abzinsungsfaktorRiesterSteuer);

            // The calculator's output is returned as is; the mapper adds nothing to it.
            return rechnerWohnRiester.getWohnRiester(input);
        }

        /// <summary>
        /// Copies the arguments into a new WohnRiesterInput and adds the values taken from the
        /// customer: today's and old-age marginal tax rates, children, and person data for the main
        /// person and partner. It also adds the interest rates and fee quote from the customer's
        /// WohnRiester calculation parameters, the mortality table from the user configuration, and
        /// the intra-year interest method of the current program. The arguments are not checked
        /// here; they are passed on as given.
        /// </summary>
        private WohnRiesterInput fillWohnRiesterInput(int ansparDauer,
                                                      int darlehensDauer,
                                                      int bauspardarlehensDauer,
                                                      VersorgungsWegRiester riesterWeg,
                                                      decimal eigenkapital,
                                                      decimal immobilienpreis,
                                                      DateTimeJN ansparstartJahr,
                                                      DateTimeJN riesterRentenStartjahr,
                                                      decimal abschlusskostenSatz,
                                                      int anzahlVerteiljahre,
                                                      decimal verwaltungskostenSatz,
                                                      decimal ausgabeaufschlagSatz,
                                                      decimal zinsAnsparphase,
                                                      bool istFixesRentenEnde,
                                                      int fixesRentenEndeAlter,
                                                      decimal zinsWiederanlageSteuerersparnis,
                                                      bool wiederanlageSteuerersparnis,
                                                      decimal zinsAnsparphaseBausparvertrag,
                                                      decimal mindestZuteilungsQuote,
                                                      bool beruecksichtigungDarlehensphase,
                                                      int finanzierungsbausparAnsparDauer,
                                                      decimal zinsAnsparphaseFinanzierungsbausparvertrag,
                                                      decimal mindestZuteilungsQuoteFinanzierungsbausparvertrag,
                                                      decimal zuschlagSparleistung,
                                                      decimal zuschlagSparleistungFinanzierungsbausparvertrag,
                                                      decimal rueckzahlungsrate,
                                                      decimal rueckzahlungsrateFinanzierungsbausparvertrag,
                                                      int finanzierungsbausparDarlehensDauerEffektiv,
                                                      decimal gefoerderterAnteilEigenkapital,
                                                      decimal gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag,
                                                      bool riesterFoerderungFolgejahr,
                                                      decimal zinsbonus,
                                                      decimal abzinsungsfaktorRiesterSteuer)
        {
            WohnRiesterInput input = new WohnRiesterInput();
            input.setAbschlusskostenSatzRiesterRente(abschlusskostenSatz);
            input.setAnzahlVerteiljahreRiesterRente(anzahlVerteiljahre);
            input.setVerwaltungskostenSatzRiesterRente(verwaltungskostenSatz);
            input.setAusgabeaufschlagSatzRiesterRente(ausgabeaufschlagSatz);
            input.setAnsparDauer(ansparDauer);
            input.setAnsparStartjahr(ansparstartJahr);
            input.setBauspardarlehensDauer(bauspardarlehensDauer);
            input.setDarlehensDauer(darlehensDauer);
            input.setEigenkapital(eigenkapital);
            // Collects one marginal tax rate per year, tagged with its year, from the main
            // person's pension start year up to the year before death. fillSteuersatzImAlter then
            // hands the list to SteuerUtil.
            IListJN<BetragDatum> listGrenzsteuersaetze = new ListJN<BetragDatum>();
            // Stays -1 if the loop body never runs, that is, when the death year is not after the
            // calculation year. In that case -1 reaches SteuerUtil.getGrenzsteuersatzGesamtHeute
            // unchanged.
            decimal grenzsteuersatzHeute = new decimal(-1);

            // The upper bound is exclusive. Example: with calculation year Y, death year Y+40 and
            // pension start year Y+20, the loop runs for Y to Y+39 (40 years) and the list gets
            // the 20 entries Y+20 to Y+39. The bounds use the main person only, also for married
            // customers.
            for (int year = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();
                 year < getKunde().getGrunddatenOutputs().getTodesDatum(VIPA.VI).getYear(); year++)
            {
                // Only the first iteration sets today's marginal rates for income tax, solidarity
                // surcharge and church tax, and stores the combined rate in grenzsteuersatzHeute.
                if (year == AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear())
                {
                    // InputSteuer is built for this customer and this year, so each year looked at
                    // gets its own tax computation.
                    IInputSteuer berechneSteuerInput = new InputSteuer(kunde, year);
                    SteuerService berechneSteuerServiceVI = new SteuerService(berechneSteuerInput);
                    input.setGrenzsteuersatzEinkommensteuer(berechneSteuerServiceVI.getOutput()
                                                                                   .getGrenzsteuersatzEinkommensteuer());
                    input.setGrenzsteuersatzSolidaritaetszuschlag(berechneSteuerServiceVI.getOutput().getGrenzsteuersatzSoli());
                    input.setGrenzsteuersatzKirchensteuer(berechneSteuerServiceVI.getOutput().getGrenzsteuersatzKirchensteuer());
                    grenzsteuersatzHeute = berechneSteuerServiceVI.getOutput().getGrenzsteuersatz();
                }

                // This is a separate check, not an else branch. If the main person's pension start
                // year is at or before the calculation year, the first year also enters the list,
                // and its taxes are computed a second time by a new service.
                if (year >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI).getYear())
                {
                    IInputSteuer berechneSteuerInput = new InputSteuer(kunde, year);
                    SteuerService berechneSteuerServiceVI = new SteuerService(berechneSteuerInput);
                    listGrenzsteuersaetze.add(new BetragDatum(berechneSteuerServiceVI.getOutput().getGrenzsteuersatz(), year));
                }
            }

            // Combines the customer with the first year's total marginal rate (or -1, as above)
            // into today's overall rate.
            input.setGrenzsteuersatzGesamtHeute(SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde(), grenzsteuersatzHeute));

            // Virtual hook: a subclass can derive the old-age overall rate from the collected list
            // in its own way. The base version delegates to SteuerUtil.
            fillSteuersatzImAlter(input, listGrenzsteuersaetze);

            input.setImmobilienpreis(immobilienpreis);
            // Children are set only when the customer has any; otherwise the input keeps its own
            // default.
            if (getKunde().isHatKinder())
            {
                input.setKinder(getKunde().getKinder());
            }
            input.setMindestZuteilungsQuote(mindestZuteilungsQuote);
            // The main person's data object is always created and attached first, then filled
            // through the reference read back from the input.
            input.setPersonendatenVI(new WohnRiesterPersonendaten());
            WohnRiesterPersonendaten personendatenVI = input.getPersonendatenVI();
            fillPersonendaten(VIPA.VI, personendatenVI, istFixesRentenEnde, fixesRentenEndeAlter);

            // Riester choice, child-allowance flag and constant contribution come from the chosen
            // Riester path, not from the customer object.
            personendatenVI.setRiesterAuswahl(riesterWeg.getRiesterauswahl(VIPA.VI));
            personendatenVI.setHatKinderzulage(riesterWeg.isViHatKinderzulage());
            personendatenVI.setHoeheKonstanterBeitrag(riesterWeg.getHoeheKonstanterBeitragAsBetrag(VIPA.VI));
            // Partner data exist only for married customers; for all others the input's partner
            // data stay unset.
            if (getKunde().isVerheiratet())
            {
                input.setPersonendatenPA(new WohnRiesterPersonendaten());
                WohnRiesterPersonendaten personendatenPA = input.getPersonendatenPA();
                fillPersonendaten(VIPA.PA, personendatenPA, istFixesRentenEnde, fixesRentenEndeAlter);

                personendatenPA.setRiesterAuswahl(riesterWeg.getRiesterauswahl(VIPA.PA));
                // The partner's flag is the negation of the main person's, so exactly one of the
                // two is marked for the child allowance, even when the customer has no children.
                personendatenPA.setHatKinderzulage(!riesterWeg.isViHatKinderzulage()); //hat obrige Partner keine Kinderzulage
                personendatenPA.setHoeheKonstanterBeitrag(riesterWeg.getHoeheKonstanterBeitragAsBetrag(VIPA.PA));
            }
            // This and the bank, building-loan, fixed-loan and post-fixation interest rates below
            // come from the customer's WohnRiester calculation parameters, not from the method's
            // arguments.
            input.setQuoteBausparabschlussgebuehr(getKunde().getBerechnungsparameter().getWohnRiester().getQuoteBausparabschlussgebuehr());
            input.setRiesterRentenStartDatum(riesterRentenStartjahr);
            input.setWiederanlageSteuerersparnis(wiederanlageSteuerersparnis);
            input.setZinsAnsparphaseBausparvertrag(zinsAnsparphaseBausparvertrag);
            input.setZinsAnsparphaseRiesterRente(zinsAnsparphase);
            input.setZinsBankdarlehen(getKunde().getBerechnungsparameter().getWohnRiester().getZinsBankdarlehen());
            input.setZinsDarlehensphaseBausparvertrag(getKunde().getBerechnungsparameter().getWohnRiester().getZinsDarlehensphaseBausparvertrag());
            input.setZinsWiederanlageSteuerersparnis(zinsWiederanlageSteuerersparnis);

            input.setBeruecksichtigungDarlehensphase(beruecksichtigungDarlehensphase);
            input.setFinanzierungsbausparAnsparDauer(finanzierungsbausparAnsparDauer);
            input.setZinsDarlehensphaseFinanzierungsbausparvertrag(getKunde().getBerechnungsparameter().getWohnRiester().getZinsDarlehensphaseFinanzierungsbausparvertrag());
            input.setZinsFestdarlehen(getKunde().getBerechnungsparameter().getWohnRiester().getZinsFestdarlehen());
            input.setZinsAnsparphaseFinanzierungsbausparvertrag(zinsAnsparphaseFinanzierungsbausparvertrag);
            input.setMindestZuteilungsQuoteFinanzierungsbausparvertrag(mindestZuteilungsQuoteFinanzierungsbausparvertrag);
            input.setZuschlagSparleistung(zuschlagSparleistung);
            input.setZuschlagSparleistungFinanzierungsbausparvertrag(zuschlagSparleistungFinanzierungsbausparvertrag);
            input.setRueckzahlungsrate(rueckzahlungsrate);
            input.setRueckzahlungsrateFinanzierungsbausparvertrag(rueckzahlungsrateFinanzierungsbausparvertrag);
            input.setFinanzierungsbausparDarlehensDauerEffektiv(finanzierungsbausparDarlehensDauerEffektiv);
            input.setGefoerderterAnteilEigenkapital(gefoerderterAnteilEigenkapital);
            input.setGefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag(gefoerderterAnteilEigenkapitalFinanzierungsbausparvertrag);
            input.setRiesterFoerderungFolgejahr(riesterFoerderungFolgejahr);
            input.setZinsbonus(zinsbonus);
            input.setZinsBankdarlehenNachFestschreibung(getKunde().getBerechnungsparameter().getWohnRiester().getZinsBankdarlehenNachFestschreibung());
            input.setAbzinsungsfaktorRiesterSteuer(abzinsungsfaktorRiesterSteuer);

            // The mortality table is read from the global user configuration singleton, so it is
            // the same for every customer.
            input.setSterbetafel(UserConfigManager.getInstance().getSterbetafel());
            // The intra-year interest method follows the customer's current program.
            input.setUnterjaehrigeVerzinsungsart(getKunde().getAktuellesProgramm().getUnterjaehrigeVerzinsungsart());
            return input;
        }

        /**
         * Fuellt die WohnRiesterPersonendaten mit den Personendaten von dem Kunden
         *
         * @param vipa          welche Person
         * @param personendaten fuer die versorgungsPerson
         * @param istFixesRentenEnde ob das Rentenende fix ist
         * @param fixesRentenEndeAlter bis zu welchem Alter
         */
        private void fillPersonendaten(VIPA vipa,
                                       WohnRiesterPersonendaten personendaten, bool istFixesRentenEnde,
                                       int fixesRentenEndeAlter)
        {
            // Every field is read from the person selected by vipa, except Familienstand, which is
            // taken from the customer as a whole.
            personendaten.setBerufsgruppe(getKunde().getPerson(vipa).getBerufsgruppe());
            personendaten.setGeburtsdatum(getKunde().getPerson(vipa).getGeburtsdatum());
            personendaten.setFamilienstand(getKunde().getFamilienstand());
            personendaten.setGeschlecht(getKunde().getPerson(vipa).getGeschlecht());
            // The unisex end year is derived from this person's death date, with the calculation
            // date passed as the contribution start.
            personendaten.setUnisexEndjahr(ermittleUnisexEnddatum(getKunde().getGrunddatenOutputs().getTodesDatum(vipa), vipa,
                                                                  AppContextProvider.getApplicationContext().getBerechnungsdatum()));
            personendaten.SetIstFoerderfaehig(getKunde().getPerson(vipa).isFoerderfaehig());

            // Example: with fixesRentenEndeAlter 85, the pension ends on the 85th birthday.
            // Otherwise the pension end date computed in the customer's basic data is used.
            if (istFixesRentenEnde)
            {
                personendaten.setRentenEndDatum(getKunde().getPerson(vipa).getGeburtsdatum().addYears(fixesRentenEndeAlter));
            }
            else
            {
                personendaten.setRentenEndDatum(getKunde().getGrunddatenOutputs().getRentenEndeDatum(vipa));
            }

            // The salary source depends on the occupation group: self-employed income, mini-job
            // pay, or gross salary. In every branch the current and previous year get the same
            // amount. Only the gross-salary branch keeps a salary growth rate; the other two set
            // growth to zero.
            if (getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTAENDIG)
            {
                personendaten.getBruttogehaltAlleJahre()
                             .setBruttoGehaltAktuellesJahr(getKunde().getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert());
                personendaten.getBruttogehaltAlleJahre()
                             .setBruttoGehaltVorJahr(getKunde().getPerson(vipa).getEinnahmen().getEinnahmenSelbstaendigeTaetigkeit().getBetragswert());
                personendaten.getBruttogehaltAlleJahre().setGehaltssteigerung(new decimal(0));
            }
            else if (getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.MINIJOB)
            {
                // Geringverdiener soll im Versorgungsvergleich gleich viel verdienen wie zu Beginn bei den Inputs angeben
                personendaten.getBruttogehaltAlleJahre()
                             .setBruttoGehaltAktuellesJahr(getKunde().getPerson(vipa).getEinnahmen().getMiniJobGehalt().getBetragswert());
                personendaten.getBruttogehaltAlleJahre()
                             .setBruttoGehaltVorJahr(getKunde().getPerson(vipa).getEinnahmen().getMiniJobGehalt().getBetragswert());
                personendaten.getBruttogehaltAlleJahre().setGehaltssteigerung(new decimal(0));
            }
            else
            {
                personendaten.getBruttogehaltAlleJahre()
                             .setBruttoGehaltAktuellesJahr(getKunde().getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert());
                personendaten.getBruttogehaltAlleJahre()
                             .setBruttoGehaltVorJahr(getKunde().getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert());
                // The growth rate is read from the same gross salary object that supplies the
                // amount.
                personendaten.getBruttogehaltAlleJahre().setGehaltssteigerung(getKunde().getPerson(vipa).getEinnahmen().getBruttogehalt().getGehaltssteigerung());
            }
        }

        /// <summary>
        /// Only this step is virtual. Overriding it changes how the old-age overall rate is derived
        /// without changing the loop that builds the list.
        /// </summary>
        protected virtual void fillSteuersatzImAlter(WohnRiesterInput input, IListJN<BetragDatum> listGrenzsteuer) 
        {
            input.setGrenzsteuersatzGesamtImAlter(SteuerUtil.getGrenzsteuersatzGesamtImAlter(getKunde(), listGrenzsteuer));
        }

       /**
        * Ermittelt das Unisexenddatum.
        */
        private DateTimeJN ermittleUnisexEnddatum(DateTimeJN todesdatum, VIPA? vipa, DateTimeJN beitragsBeginnDatum)
        {
            // Passes the death date, the calculation date, the person's sex and that person's
            // general unisex adjustment months from the basic data to UnisexUtil with
            // Rententyp.RISTER. It reads the kunde field directly, which is the same object
            // getKunde returns.
            return UnisexUtil.berechneUnisexEnddatum(Rententyp.RISTER, todesdatum, beitragsBeginnDatum, kunde.getPerson(vipa).getGeschlecht(), kunde.getGrunddatenOutputs().getUnisexAnpassungsMonateGrundsaetzlich(vipa));
        }
    }
}
