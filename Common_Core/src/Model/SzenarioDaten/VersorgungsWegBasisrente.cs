/*
 * Calculates the Basisrente provision path for the insured person (V), including the subsidy
 * ceiling for contributions. The constructor fixes the pension type to BASISRENTE, creates the
 * calculation mapper from a class name in the application settings, and copies two settings flags
 * into the object. berechneVersorgungsweg is the entry point. For a gross target it calls the
 * mapper's berechneBasisrente once; for a net-effort target it hands over to
 * berechneVersorgungswegFuerNettoaufwand, which either converts a gross start amount or searches
 * for a yearly contribution dynamic before its last mapper call.
 * getSparleistungBeginnJahrBerechnung and getBruttoAusNettobeitrag find the start contribution,
 * the second by scaling a one-year trial calculation until its net contribution matches a target.
 */
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Calc_Mapper;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace Common_Core.Model.SzenarioDaten
{
    /// <summary>
    /// Base Rürup container object
    /// implementing template method interface (define method stubs which require concrete implementation) behavioural pattern
    /// </summary>
    [Serializable]
    public class VersorgungsWegBasisrente : VersorgungswegRente
    {
        /// <summary>
        /// Mapper that runs the Basisrente calculations and returns the yearly subsidy ceiling. Its
        /// concrete class is chosen by the application settings in the constructor, and
        /// setBasisrenteMapper can replace it. Code should reach it through getBasisrenteMapper so
        /// the current customer is attached. getBruttoAusNettobeitrag does not use it; it builds
        /// its own Calc_VersorgungswegBasisrente_Mapper for each trial pass.
        /// </summary>
        private Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper basisrenteMapper;

        /// <summary>
        /// this flag depends on the logic within Common_Logik, Common_Core knows nothing about this flag, its only a transport mechanism for the value
        /// </summary>
        private Boolean berechneMitZukuenftigeErsparnisAltEinkG;

        /// <summary>
        /// The order of steps matters. The pension type is stored first, the mapper and settings
        /// flags come next, and the two applicants are tagged last. The mapper has no customer at
        /// this point; getBasisrenteMapper attaches one later, on first access.
        /// </summary>
        public VersorgungsWegBasisrente()
        {
            Rententyp rt = Rententyp.BASISRENTE;
            // Calls base.setRententyp directly because this class's override of setRententyp
            // discards its argument. Going through the base is the only way BASISRENTE reaches the
            // stored type.
            base.setRententyp(rt);

            /// instantiate and set the rentenprodukte_Mapper according to the applied application settings the factory pattern way 
            basisrenteMapper = (Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper)Common_Base.Application.ClassReference.instantiate(
                                Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBasisrenteMapper());

            /// Initialization of static values
            this.setSupported(Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBasisrenteSupported());
            // Reads the setting once, at construction. A later change to the application setting
            // does not reach an existing object unless setBerechneMitZukuenftigeErsparnisAltEinkG
            // is called.
            this.setBerechneMitZukuenftigeErsparnisAltEinkG(Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isBasisrenteMitZukuenftigeErsparnisAltEinkG());
            
            /// Rententyp initialization, after initialization
            getAntragstellerVI().setRententyp(rt);
            // The VI applicant is tagged V and the PA applicant P. This matches how a VIPA
            // argument picks the person elsewhere, for example getPerson(vipa) in
            // getValidateRentengarantiezeit.
            getAntragstellerVI().setVIPA(VIPA.V);

            getAntragstellerPA().setRententyp(rt);
            getAntragstellerPA().setVIPA(VIPA.P);
        }

        /// <summary>
        /// setKunde runs only when the mapper's customer differs from getKunde() under !=, so
        /// repeated reads with an unchanged customer do not set it again. If the path has no
        /// customer, null is handed on to the mapper as well.
        /// </summary>
        public Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper getBasisrenteMapper()
        {
            // The customer is attached to the mapper on each access, because the mapper is
            // created in the constructor before any customer is set and the customer may change.
            if (basisrenteMapper.getKunde() != getKunde())
            {
                basisrenteMapper.setKunde(getKunde());
            }
            return basisrenteMapper;
        }

        /// <summary>
        /// Replaces the mapper without attaching a customer. The next getBasisrenteMapper call
        /// compares the customers and attaches the current one.
        /// </summary>
        public void setBasisrenteMapper(Common_Core.Model.Calc_Mapper.Calc_VersorgungswegBasisrente_Mapper value)
        {
            this.basisrenteMapper = value;
        }

        /// <summary>
        /// Ignores every value. Callers of setRententyp cannot move this object off the BASISRENTE
        /// type that the constructor stores through the base class.
        /// </summary>
        public override void setRententyp(Rententyp value)
        {
            // overwrite set-method for that value is not to be set; always RENTE for Rente
        }

        #region ignore

        /// <summary>
        /// Only forwards to the base. The isIgnore override below never reads the stored flag, so a
        /// value set here does not change what isIgnore returns.
        /// </summary>
        public override void setIgnore([XmlIgnore] bool value)
        {
            base.setIgnore(value);
        }

        /// <summary>
        /// Works out the flag from the data each time. The path is ignored in three cases: the
        /// years from the interested person's current age to V's retirement age are fewer than the
        /// configured minimum Basisrente term; that retirement age is below the earliest subsidised
        /// Basisrente start age; or the path is not supported. Example: age 60, retirement at 62,
        /// minimum term 5 gives 2 &lt; 5, so the path is ignored even if the age rule would pass.
        /// getKunde() must not be null here.
        /// </summary>
        public override bool isIgnore()
        {
            var rentenbeginnAlter = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V);
            if(rentenbeginnAlter - getKunde().getInteressent().getAlter() < Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getMinLaufzeitBasisrente())
            {
                return true;
            }
            // Only V's retirement age is checked. The partner's age plays no part in this
            // decision.
            return rentenbeginnAlter < getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente() || !isSupported();
        }

        /// <summary>
        /// Applies the same age rule as the second clause of isIgnore, without the minimum-term or
        /// supported checks. A path can therefore be selectable in principle and still be ignored.
        /// </summary>
        public override bool isVersorgungswegPrinzipiellAuswaehlbar()
        {
            decimal alter = getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.V);
            decimal fruehestesAlter = getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBasisrente();

            if (alter >= fruehestesAlter)
                return true;

            return false;
        }

        /// <summary>
        /// Always true for this path, whatever contribution has been entered.
        /// </summary>
        public override bool isHatSparleistungMaximalFoerderbar()
        {
            return true;
        }

        /// <summary>
        /// In NETTOAUFWAND mode this getter has a side effect. It first overwrites the current-year
        /// contribution with getSchnittSparleistung, then returns the base value, so the stored
        /// amount follows getSchnittSparleistung on every read. In other modes it only returns the
        /// stored value.
        /// </summary>
        public override decimal getSparleistungAktuellesJahr()
        {
            if (getBeitragsvorgabe() == Common_Base_Calc.Types.Enums.Beitragsvorgabe.NETTOAUFWAND)
            {
                setSparleistungAktuellesJahr(getSchnittSparleistung());
            }

            return base.getSparleistungAktuellesJahr();
        }

        #endregion

        #region getter/setter

        /// <summary>
        /// Runs cleanUp before handing out the output stored by berechneVersorgungsweg. Reading
        /// getVersorgungswegeOutput directly skips that step.
        /// </summary>
        public ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput getVersorgungswegBasisrente()
        {
            cleanUp();
            return getVersorgungswegeOutput();
        }

        /// <summary>
        /// The limit for the regular contribution is the subsidy ceiling for the VI insurance start
        /// year minus the single premium of the given person. Without a customer no ceiling is
        /// computed and the current contribution is returned. Example: ceiling 20000 and single
        /// premium 5000 give 15000. If the maximum-contribution flag is on and the current
        /// contribution is 18000, it is cut to 15000.
        /// </summary>
        public override decimal getMaximalFoerderbareSparleistung(VIPA vipa)
        {
            decimal maximalFoerderbareSparleistung = getmSparleistungAktuellesJahr(vipa);

            if (getKunde() != null)
            {
                // The ceiling is always taken for the VI insurance start year, also when vipa is
                // P.
                maximalFoerderbareSparleistung = getBasisrenteMapper().berechneSparleistungMaximalFoerderbar(getVersicherungsbeginnVI().getYear()) - getEinmalBeitrag(vipa);

                if (isHatMaximaleSparleistung() && getmSparleistungAktuellesJahr(vipa) > maximalFoerderbareSparleistung)
                {
                    setmSparleistungAktuellesJahr(vipa, maximalFoerderbareSparleistung);
                    // setDirty is called only when a value was actually cut. Returning a limit
                    // without cutting leaves the dirty state unchanged.
                    setDirty(true);
                }
            }
            return maximalFoerderbareSparleistung;
        }

        /// <summary>
        /// Mirrors getMaximalFoerderbareSparleistung with the roles swapped: the single-premium
        /// limit is the ceiling minus the person's current-year contribution. The result can be
        /// negative if that contribution is already above the ceiling. Example: ceiling 20000 and
        /// contribution 22000 give -2000, and with the flag on any positive single premium is cut
        /// to -2000.
        /// </summary>
        public override decimal getMaximalFoerderbarerEinmalBeitrag(VIPA vipa)
        {
            decimal maximalFoerderbarerEinmalBeitrag = getmEinmalBeitrag(vipa);

            if (getKunde() != null)
            {
                maximalFoerderbarerEinmalBeitrag = getBasisrenteMapper().berechneSparleistungMaximalFoerderbar(getVersicherungsbeginnVI().getYear()) - getmSparleistungAktuellesJahr(vipa);

                if (isHatMaximaleSparleistung() && getmEinmalBeitrag(vipa) > maximalFoerderbarerEinmalBeitrag)
                {
                    setmEinmalBeitrag(vipa, maximalFoerderbarerEinmalBeitrag);
                    setDirty(true);
                }
            }
            return maximalFoerderbarerEinmalBeitrag;
        }

        #endregion

        /// <summary>
        /// Fills the stored output. Without a customer it returns at once, leaving the output of
        /// any earlier run in place.
        /// </summary>
        protected override void berechneVersorgungsweg()
        {
            // Brutto- und Netto-Berechnung
            if (getKunde() == null)
            {
                return;
            }

            // A net-effort target takes the separate path below and never reaches the gross
            // calculation.
            if (getBeitragsvorgabe() == Common_Base_Calc.Types.Enums.Beitragsvorgabe.NETTOAUFWAND)
            {
                berechneVersorgungswegFuerNettoaufwand();
                return;
            }

            // Without Rentenprodukte parameters nothing is calculated, and the previous output
            // stays.
            if (getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
            {
                // Tax savings depend only on the customer. Their yearly total at insurance start
                // and their average values are passed to the mapper.
                ZaldeNor.Steuerersparnis.Input.IInputSteuerersparnis steuerersparnisInput = new InputSteuerersparnis(getKunde());
                SteuerersparnisService steuerersparnisService = new SteuerersparnisService(steuerersparnisInput);

                // Time data runs from the VI insurance start to the retirement start year with
                // yearly payments. Its end-year start date and payment count turn the current-year
                // contribution into the Betrag passed to the mapper.
                ZaldeNor.Zeitdaten.Input.IInputZeitdaten zeitdatenInput = new InputZeitdaten(getVersicherungsbeginnVI(), getRentenbeginnJahr(), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAHRLICH);
                ZeitdatenService zeitdatenService = new ZeitdatenService(zeitdatenInput);

                // The gross path passes isBerechnungViaOBVARA() in the flag position after
                // isFENTATIAFondsVorhanden. Every call in the net-effort paths passes true there
                // instead.
                setVersorgungswegeOutput(getBasisrenteMapper().berechneBasisrente(
                    VIPA.V,
                    getSparleistungAktuellesJahrAsBetrag(zeitdatenService.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenService.getOutputZeitdaten().getAnzahlZahlungenEndjahr()),
                    getZinsAnsparphase(), getZinsLeistungsphase(), getRentensteigerung(), (int)FondsempfehlungTyp.KEINEEMPFEHLUNG, getRentenbeginnJahr(),
                    isIstBruttoRenteEingegeben(), getBruttorenteEingegeben(), isIstKapitalwertRentenBeginnjahrEingegeben(), getKapitalwertRentenBeginnjahrBekannt(),
                    getVerwaltungskostenSatz(), getAbschlusskostenSatz(), getAnzahlVerteiljahre(), getZahlungsweise(), getAusgabeaufschlagSatz(),
                    getProduktVariante(), getBeitragsZahlungsdauerVI(), getEinmalBeitrag(), getBeitragsvariante(), getAnteilFENTATIAFonds(), isFENTATIAFondsVorhanden(),
                    isBerechnungViaOBVARA(), getVersicherungsbeginnVI(), getCustomerParameterVI(), isBeitragsZahlungsdauerKuerzenVI(),
                    Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), zeitdatenService.getOutputZeitdaten(), false,
                    new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>(), isBerechneMitZukuenftigeErsparnisAltEinkG(),
                    ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                    steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                    steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                    steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getFendeDor(), getValberelCustomFondSelection(), getVeryDirtyHackVALBEREL()
               ));
            }
        }

        /// <summary>
        /// Net-effort calculation for V. It returns without a customer, and each branch calculates
        /// only when Rentenprodukte parameters exist.
        /// </summary>
        protected void berechneVersorgungswegFuerNettoaufwand()
        {
            if (getKunde() == null)
            {
                return;
            }
            // Resets the dynamic start rate to 0 before either branch runs. Only the net-to-gross
            // branch sets it again, with the rate its search finds.
            setBeitragsDynamikBeginnJahr(0);

            // calc the time input for calculation class
            ZaldeNor.Zeitdaten.Input.IInputZeitdaten zeitdatenInput1 = new InputZeitdaten(getVersicherungsbeginnVI(), getRentenbeginnJahr(), Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAHRLICH);
            // One time-data object serves every mapper call in this method, so all passes share
            // the same savings years.
            ZeitdatenService zeitdatenService1 = new ZeitdatenService(zeitdatenInput1);

            // calc the Steuerersparnis
            ZaldeNor.Steuerersparnis.Input.IInputSteuerersparnis steuerersparnisInput = new InputSteuerersparnis(getKunde());
            // The tax savings are computed once here and reused by all mapper calls below.
            SteuerersparnisService steuerersparnisService = new SteuerersparnisService(steuerersparnisInput);

            // BRUTTO_ZU_NETTO makes a single mapper call. It uses the start amount from
            // getSparleistungBeginnJahrBerechnung with no dynamic and passes 0 for the average
            // total saving.
            if (getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.BRUTTO_ZU_NETTO)
            {
                if (getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
                {
                    // The Betrag runs from the insurance start year to the last paying year. With
                    // start year Y and a payment duration of 10 it covers Y to Y+9.
                    Common_Base_Calc.Types.Finance.Betrag maximalFoerderbareSparleistung = new Common_Base_Calc.Types.Finance.Betrag(getSparleistungBeginnJahrBerechnung(), 0, getVersicherungsbeginnVI().getYear(), getVersicherungsbeginnVI().addYears(getBeitragsZahlungsdauerVI() - 1).getYear());
                    setVersorgungswegeOutput(getBasisrenteMapper().berechneBasisrente(
                        VIPA.V,
                        maximalFoerderbareSparleistung,
                        getZinsAnsparphase(), getZinsLeistungsphase(), getRentensteigerung(), (int)FondsempfehlungTyp.KEINEEMPFEHLUNG, getRentenbeginnJahr(),
                        isIstBruttoRenteEingegeben(), getBruttorenteEingegeben(), isIstKapitalwertRentenBeginnjahrEingegeben(), getKapitalwertRentenBeginnjahrBekannt(),
                        getVerwaltungskostenSatz(), getAbschlusskostenSatz(), getAnzahlVerteiljahre(), getZahlungsweise(), getAusgabeaufschlagSatz(),
                        getProduktVariante(), getBeitragsZahlungsdauerVI(), getEinmalBeitrag(), getBeitragsvariante(), getAnteilFENTATIAFonds(), isFENTATIAFondsVorhanden(),
                        true, getVersicherungsbeginnVI(), getCustomerParameterVI(), isBeitragsZahlungsdauerKuerzenVI(),
                        Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), zeitdatenService1.getOutputZeitdaten(), false,
                        new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>(), isBerechneMitZukuenftigeErsparnisAltEinkG(),
                        ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                        steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), 0,
                        steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getFendeDor(), getValberelCustomFondSelection(), getVeryDirtyHackVALBEREL()
                   ));
                }
            }
            else
            {
                // Every mode other than BRUTTO_ZU_NETTO works from net to gross in four steps. A
                // first pass at the full ceiling reads the subsidy quota. The tax saving then caps
                // the start amount. A search picks the dynamic rate, and a final call stores the
                // result.
                if (getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
                {
                    #region Netto zu Brutto - Nettoaufwand

                    // The ceiling for the insurance start year. It is the upper bound for the
                    // start amount in this branch.
                    decimal max = getBasisrenteMapper().berechneSparleistungMaximalFoerderbar(getVersicherungsbeginnVI().getYear());

                    // Unlike the other Betrag values here, this one is built from the insurance
                    // start date and the date of the last paying year rather than year numbers.
                    Common_Base_Calc.Types.Finance.Betrag maximalFoerderbareSparleistung = new Common_Base_Calc.Types.Finance.Betrag(max, 0.0m,
                        getVersicherungsbeginnVI(), getVersicherungsbeginnVI().addYears(getBeitragsZahlungsdauerVI() - 1));

                    // This first pass is used only to read the subsidy quota of V's first
                    // savings-phase entry. Its result is overwritten by the search loop below.
                    ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput maximalResult =
                        getBasisrenteMapper().berechneBasisrente(VIPA.V,
                                                                 maximalFoerderbareSparleistung,
                                                                 getZinsAnsparphase(),
                                                                 getZinsLeistungsphase(),
                                                                 getRentensteigerung(),
                                                                 (int)FondsempfehlungTyp.KEINEEMPFEHLUNG,
                                                                 getRentenbeginnJahr(),
                                                                 isIstBruttoRenteEingegeben(),
                                                                 getBruttorenteEingegeben(),
                                                                 isIstKapitalwertRentenBeginnjahrEingegeben(),
                                                                 getKapitalwertRentenBeginnjahrBekannt(),
                                                                 getVerwaltungskostenSatz(),
                                                                 getAbschlusskostenSatz(),
                                                                 getAnzahlVerteiljahre(),
                                                                 getZahlungsweise(),
                                                                 getAusgabeaufschlagSatz(),
                                                                 getProduktVariante(),
                                                                 getBeitragsZahlungsdauerVI(),
                                                                 getEinmalBeitrag(),
                                                                 getBeitragsvariante(),
                                                                 getAnteilFENTATIAFonds(),
                                                                 isFENTATIAFondsVorhanden(),
                                                                 true,
                                                                 getVersicherungsbeginnVI(),
                                                                 getCustomerParameterVI(),
                                                                 isBeitragsZahlungsdauerKuerzenVI(),
                                                                 Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                                                                 zeitdatenService1.getOutputZeitdaten(),
                                                                 false,
                                                                 new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>(),
                                                                 isBerechneMitZukuenftigeErsparnisAltEinkG(),
                       ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                       steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                       0.0m,
                       0.0m, getFendeDor(), getValberelCustomFondSelection(), getVeryDirtyHackVALBEREL()
                   );

                    // Ermittelung von BeitragsDynamikebeginnJahr fuer Netto-Aufwand
                    // neuanfang
                    decimal BeitragsDynamikBeginnJahr = 0;
                    decimal fQuote = 0;
                    // If the savings phase is empty, the quota stays 0.
                    if (maximalResult.getVersorgungVI().getAnsparphase().size() > 0)
                    {
                        // Only the quota of the first savings-phase entry is used.
                        fQuote = maximalResult.getVersorgungVI().getAnsparphase().get(0).getFoerderQuote();
                    }
                    decimal maxSparleistung = 0m;
                    // A quota of exactly 1 leaves maxSparleistung at 0, so the search and the
                    // stored amount start from nothing.
                    if (fQuote != 1)
                    {
                        decimal c = 1 - fQuote;
                        // The yearly total tax saving at the insurance start is the amount that
                        // gets grossed up.
                        decimal a = ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI());
                        if (a != 0)
                        {
                            // Divides the saving by the part not covered by the subsidy. Example:
                            // saving 3000 and quota 0.7 give 3000 / 0.3 = 10000, which is then
                            // capped at the ceiling.
                            decimal b = a / c;

                            maxSparleistung = Math.Min(max, b);
                        }
                        else
                        {
                            // With no tax saving, the full ceiling is used as the start amount.
                            maxSparleistung = max;
                        }
                    }
                    // neu ende

                    bool rueckBeitragsvarianteEmpirisch = false;
                    decimal BeitragsDynamikBeginnJahrEmpirisch = 0;
                    // Raises the dynamic rate from 0 in steps of 0.01. It stops when the summed
                    // net contributions of the savings phase reach the total tax saving, or once
                    // the rate passes 0.20. Each step is a full mapper calculation, so there are
                    // at most 21 of them, for rates 0.00 to 0.20.
                    do
                    {
                        // Each pass rebuilds the Betrag with the same start amount and years,
                        // changing only the rate.
                        maximalFoerderbareSparleistung = new Common_Base_Calc.Types.Finance.Betrag(maxSparleistung, BeitragsDynamikBeginnJahrEmpirisch, getVersicherungsbeginnVI().getYear(),
                            getVersicherungsbeginnVI().addYears(getBeitragsZahlungsdauerVI() - 1).getYear());

                        maximalResult =
                            getBasisrenteMapper().berechneBasisrente(VIPA.V,
                                                                 maximalFoerderbareSparleistung,
                                                                 getZinsAnsparphase(),
                                                                 getZinsLeistungsphase(),
                                                                 getRentensteigerung(),
                                                                 (int)FondsempfehlungTyp.KEINEEMPFEHLUNG,
                                                                 getRentenbeginnJahr(),
                                                                 isIstBruttoRenteEingegeben(),
                                                                 getBruttorenteEingegeben(),
                                                                 isIstKapitalwertRentenBeginnjahrEingegeben(),
                                                                 getKapitalwertRentenBeginnjahrBekannt(),
                                                                 getVerwaltungskostenSatz(),
                                                                 getAbschlusskostenSatz(),
                                                                 getAnzahlVerteiljahre(),
                                                                 getZahlungsweise(),
                                                                 getAusgabeaufschlagSatz(),
                                                                 getProduktVariante(),
                                                                 getBeitragsZahlungsdauerVI(),
                                                                 getEinmalBeitrag(),
                                                                 getBeitragsvariante(),
                                                                 getAnteilFENTATIAFonds(),
                                                                 isFENTATIAFondsVorhanden(),
                                                                 true,
                                                                 getVersicherungsbeginnVI(),
                                                                 getCustomerParameterVI(),
                                                                 isBeitragsZahlungsdauerKuerzenVI(),
                                                                 Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(),
                                                                 zeitdatenService1.getOutputZeitdaten(),
                                                                 false,
                                                                 new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>(),
                                                                 isBerechneMitZukuenftigeErsparnisAltEinkG(),
                       ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                       steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                       steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                       steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getFendeDor(), getValberelCustomFondSelection(), getVeryDirtyHackVALBEREL()
                        );

                        // Netto/Brutto - Nettoaufwand Schnittsteuersatz
                        if (maximalResult.getVersorgungGesamt().getAnsparphasesummen().getSummeNettobeitrag() >= steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnisGesamt())
                        {
                            rueckBeitragsvarianteEmpirisch = true;
                        }
                        else
                        {
                            BeitragsDynamikBeginnJahrEmpirisch += 0.01M;
                        }

                        if (BeitragsDynamikBeginnJahrEmpirisch > 0.20M)
                        {
                            rueckBeitragsvarianteEmpirisch = true;
                        }
                    } while (rueckBeitragsvarianteEmpirisch == false);

                    // If the last pass met the target, the rate steps back one increment. Example:
                    // the target is first met at 0.05, so the stored rate is 0.04.
                    if (maximalResult.getVersorgungGesamt().getAnsparphasesummen().getSummeNettobeitrag() >= steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnisGesamt())
                    {
                        BeitragsDynamikBeginnJahrEmpirisch -= 0.01M;
                    }

                    // neu
                    BeitragsDynamikBeginnJahrEmpirisch = Math.Min(0.20m, Math.Max(0, BeitragsDynamikBeginnJahrEmpirisch));

                    // The same rate is stored as the dynamic and as the dynamic start year value.
                    setBeitragsDynamik(BeitragsDynamikBeginnJahrEmpirisch);
                    setBeitragsDynamikBeginnJahr(BeitragsDynamikBeginnJahrEmpirisch);

                    // die korrekte Ermittlung der Sparleistung in aktuellem_jahr ist im Netto_zu_brutto_Modus der BeitragsDynamikbeginn_Jahr
                    setSparleistungRealBeitragNullAktuellesJahr(maxSparleistung);
                    // neu ende

                    maximalFoerderbareSparleistung = new Common_Base_Calc.Types.Finance.Betrag(getSparleistungBeginnJahrBerechnung(), BeitragsDynamikBeginnJahrEmpirisch, getVersicherungsbeginnVI().getYear(),
                        getVersicherungsbeginnVI().addYears(getBeitragsZahlungsdauerVI() - 1).getYear());

                    // The final start amount comes from getSparleistungBeginnJahrBerechnung. In
                    // NETTO_ZU_BRUTTO mode it is capped by the maxSparleistung stored just above,
                    // so that value must be set before this call, together with the rate found by
                    // the search.
                    setVersorgungswegeOutput(getBasisrenteMapper().berechneBasisrente(
                        VIPA.V,
                        maximalFoerderbareSparleistung,
                        getZinsAnsparphase(), getZinsLeistungsphase(), getRentensteigerung(), (int)FondsempfehlungTyp.KEINEEMPFEHLUNG, getRentenbeginnJahr(),
                        isIstBruttoRenteEingegeben(), getBruttorenteEingegeben(), isIstKapitalwertRentenBeginnjahrEingegeben(), getKapitalwertRentenBeginnjahrBekannt(),
                        getVerwaltungskostenSatz(), getAbschlusskostenSatz(), getAnzahlVerteiljahre(), getZahlungsweise(), getAusgabeaufschlagSatz(),
                        getProduktVariante(), getBeitragsZahlungsdauerVI(), getEinmalBeitrag(), getBeitragsvariante(), getAnteilFENTATIAFonds(), isFENTATIAFondsVorhanden(),
                        true, getVersicherungsbeginnVI(), getCustomerParameterVI(), isBeitragsZahlungsdauerKuerzenVI(),
                        Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), zeitdatenService1.getOutputZeitdaten(), false,
                        new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>(), isBerechneMitZukuenftigeErsparnisAltEinkG(),
                        ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                        steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                        steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(),
                        steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(), getFendeDor(), getValberelCustomFondSelection(), getVeryDirtyHackVALBEREL()
                   ));
                    #endregion
                }
            }
        }

        /// <summary>
        /// Diese Funktion liefert den Startbeitrag im Beitragsvorgabe-Nettoaufwand-Modus bei der Berechnung vom Netto- zu Brutto-Wert.
        /// </summary>
        /// <returns>Beitrag, Förderimit maximal (wohlgemerkt Gesamt und nicht Einmalbeitrag)</returns>
        protected decimal getSparleistungBeginnJahrBerechnung()
        {
            // Starts from 0 and the ceiling for the insurance start year. Tax savings are computed
            // again from the customer on every call, so this method does not depend on a service
            // built by its caller.
            decimal sparleistungBeginnjahrBerechnung = 0;
            decimal foerdergrenzeRuerup = getBasisrenteMapper().berechneSparleistungMaximalFoerderbar(getVersicherungsbeginnVI().getYear());

            ZaldeNor.Steuerersparnis.Input.IInputSteuerersparnis require = new InputSteuerersparnis(getKunde());
            SteuerersparnisService requireService = new SteuerersparnisService(require);
            ZaldeNor.Steuerersparnis.Output.IOutputSteuerersparnis requireOutput = requireService.getOutputSteuerersparnis();

            // In NETTO_ZU_BRUTTO mode a zero relevant VI saving returns the ceiling. Otherwise the
            // start amount is the smaller of the ceiling and the value stored by the net-to-gross
            // search.
            if (getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.NETTO_ZU_BRUTTO)
            {
                if (getRelevanteErparnis_Versorgungsweg_VI(requireOutput.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(requireOutput.getGesamtersparnis(), getVersicherungsbeginnVI())) == 0)
                {
                    return foerdergrenzeRuerup;
                }

                // Ermittlung von steuerlich relevanter_ersparnis_versorgungsweg_aktuelles_jahr
                // also die Anbindung der BeitragsDynamikbeginn_Jahr
                sparleistungBeginnjahrBerechnung = Math.Min(foerdergrenzeRuerup, getSparleistungRealBeitragNullAktuellesJahr());
            }

            // In BRUTTO_ZU_NETTO mode the start amount is the gross contribution whose net matches
            // a tax saving. The setting decides whether the relevant VI saving or the average
            // saving is used.
            if (getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.BRUTTO_ZU_NETTO)
            {
                // zuerst muss der SteuerersparnisGesamt ermittelt wreden, über die jeweiligen Steu
                decimal relevanterErsparnisVersorgungswegVIAktuellesJahr;

                if (Common_Base.Config.ConfigManager.getInstance().getApplicationSettings()
                .getBerechnungsVariante() == BerechnungsVariante.SCHNITTBETRAG)
                {
                    relevanterErsparnisVersorgungswegVIAktuellesJahr = getRelevanteErparnis_Versorgungsweg_VI(requireOutput.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), ListHelper.getJahresWertBetragDatum(requireOutput.getGesamtersparnis(), getVersicherungsbeginnVI()));

                    if (relevanterErsparnisVersorgungswegVIAktuellesJahr == 0)
                    {
                        return foerdergrenzeRuerup;
                    }

                    // This value is returned directly, without the 600 floor or the final ceiling
                    // cap. getBruttoAusNettobeitrag caps at the ceiling only when its maximum flag
                    // is on.
                    return getBruttoAusNettobeitrag(relevanterErsparnisVersorgungswegVIAktuellesJahr, VIPA.V);
                }

                // Ermittlung von steuerlich relevanter_ersparnis_versorgungsweg_aktuelles_jahr
                // also die Anbindung der BeitragsDynamikbeginn_Jahr
                decimal steuerersparnisSchnitt = requireOutput.getSteuerersparnisAlterseinkuenftegesetzSchnitt();

                // A zero average saving returns the full ceiling instead of converting zero.
                if (steuerersparnisSchnitt == 0)
                {
                    return foerdergrenzeRuerup;
                }

                decimal sparleistungAusSchnitSteuerersparnis = getBruttoAusNettobeitrag(steuerersparnisSchnitt, VIPA.V);
                // Applies a floor of 600 before the final cap. Example: a gross result of 400
                // becomes 600, then min(ceiling, 600).
                sparleistungBeginnjahrBerechnung = Math.Max(sparleistungAusSchnitSteuerersparnis, 600);
            }

            // For a mode that matches neither branch, the starting value 0 reaches this line
            // unchanged.
            return Math.Min(foerdergrenzeRuerup, sparleistungBeginnjahrBerechnung);
        }

        /// <summary>
        /// Finds the gross yearly contribution whose one-year net contribution matches the target.
        /// Each pass runs a single-payment Basisrente calculation for one year from the insurance
        /// start, then scales the gross amount by target / net. Calculations always use VIPA.V; the
        /// vipa argument is not read.
        /// </summary>
        public override decimal getBruttoAusNettobeitrag(decimal nettobeitragVorgegeben, VIPA vipa)
        {
            // maximal möglicher Bruttobetrag zur Anfangsinitialisierung holen
            decimal foerderImitMaximal = getBasisrenteMapper().berechneSparleistungMaximalFoerderbar(getVersicherungsbeginnVI().getYear());

            // The time data covers one year from the insurance start with SetzungAnsparjahre.ANF,
            // regardless of the savings-year setting used in the other calculations.
            ZaldeNor.Zeitdaten.Input.IInputZeitdaten zeitdatenInput1 = new InputZeitdaten(getVersicherungsbeginnVI(), getVersicherungsbeginnVI().addYears(1), Common_Base_Calc.Types.Enums.SetzungAnsparjahre.ANF, Zahlungsweise.JAHRLICH);
            ZeitdatenService zeitdatenService1 = new ZeitdatenService(zeitdatenInput1);

            // The first guess is the full ceiling, starting and ending at the insurance start.
            Common_Base_Calc.Types.Finance.Betrag foerderImitJahreswertBeitrag = new Common_Base_Calc.Types.Finance.Betrag(foerderImitMaximal, 0.0M, getVersicherungsbeginnVI(), getVersicherungsbeginnVI());

            var rueckFelder = false;
            decimal bruttobeitragVorgegeben = 0;
            // loop counter to break endless loop
            int i = 0;
            do
            {
                // Start and end year are set again to the insurance start year on each pass, so
                // only the amount changes between passes.
                foerderImitJahreswertBeitrag.setStartJahr(getVersicherungsbeginnVI().getYear());
                foerderImitJahreswertBeitrag.setEndeJahr(getVersicherungsbeginnVI().getYear());

                // Tax savings are built again from the same customer on every pass.
                ZaldeNor.Steuerersparnis.Input.IInputSteuerersparnis require = new InputSteuerersparnis(getKunde());
                SteuerersparnisService requireService = new SteuerersparnisService(require);

                // A separate mapper instance runs the trial calculations. The customer is attached
                // through the base mapper type.
                ZaldeNor.Calc_Base_Versorgungswege.IVersorgungswegRuerup calcRuerup = new Calc_VersorgungswegBasisrente_Mapper();
                ((Calc_VersorgungswegBase_Mapper)calcRuerup).setKunde(getKunde());
                ZaldeNor.Calc_Base_Versorgungswege.OutPut.VersorgungswegeOutput calcResultErsteSichtung = calcRuerup.berechneBasisrente(
                                                                                        VIPA.V,
                                                                                        foerderImitJahreswertBeitrag,
                                                                                        getZinsAnsparphase(),
                                                                                        getZinsLeistungsphase(),
                                                                                        getRentensteigerung(),
                                                                                        (int)FondsempfehlungTyp.KEINEEMPFEHLUNG,
                                                                                        getVersicherungsbeginnVI().addYears(1),
                                                                                        isIstBruttoRenteEingegeben(),
                                                                                        getBruttorenteEingegeben(),
                                                                                        isIstKapitalwertRentenBeginnjahrEingegeben(),
                                                                                        getKapitalwertRentenBeginnjahrBekannt(),
                                                                                        getVerwaltungskostenSatz(),
                                                                                        getAbschlusskostenSatz(),
                                                                                        getAnzahlVerteiljahre(),
                                                                                        Zahlungsweise.EINMAL,
                                                                                        getAusgabeaufschlagSatz(),
                                                                                        getProduktVariante(),
                                                                                        getBeitragsZahlungsdauerVI(),
                                                                                        getEinmalBeitrag(),
                                                                                        getBeitragsvariante(),
                                                                                        getAnteilFENTATIAFonds(),
                                                                                        isFENTATIAFondsVorhanden(),
                                                                                        true,
                                                                                        getVersicherungsbeginnVI(),
                                                                                        getCustomerParameterVI(),
                                                                                        isBeitragsZahlungsdauerKuerzenVI(),
                                                                                        Common_Base_Calc.Types.Enums.SetzungAnsparjahre.ANF,
                                                                                        zeitdatenService1.getOutputZeitdaten(),
                                                                                        false,
                                                                                        new EvraRia.Collection.ListJN<Common_Base_Calc.Types.Finance.BetragDatum>(),
                                                                                        isBerechneMitZukuenftigeErsparnisAltEinkG(),
                                                                                        ListHelper.getJahresWertBetragDatum(requireService.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
                                                                                        requireService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(),
                                                                                        0.0m,
                                                                                        0.0m, getFendeDor(), getValberelCustomFondSelection(), getVeryDirtyHackVALBEREL()
                    );

                // als Format für das NettoBeitrag wird kein gerundeter Betrag benötigt
                decimal nettobeitrag = 0.00m;
                // The net contribution is read from the first entry of the total savings phase. If
                // that phase is empty it stays 0.
                if (calcResultErsteSichtung.getVersorgungGesamt().getAnsparphase().size() > 0)
                {
                    nettobeitrag = calcResultErsteSichtung.getVersorgungGesamt().getAnsparphase().get(0).getNettobeitrag();
                }

                // Stops once the net value is within 0.02 of the target. It also stops on the pass
                // where i exceeds 20, which is the 22nd calculation, and returns the amount
                // reached so far.
                if (Math.Abs(nettobeitragVorgegeben - nettobeitrag) < 0.02M || i > 20)
                {
                    bruttobeitragVorgegeben = foerderImitJahreswertBeitrag.getBetragswert();
                    rueckFelder = true;
                }
                else if (isUseHatMaximaleSparleistungBasisrente() && foerderImitJahreswertBeitrag.getBetragswert() > foerderImitMaximal)
                {
                    // With the maximum-contribution flag on, an amount scaled above the ceiling
                    // returns the ceiling.
                    bruttobeitragVorgegeben = foerderImitMaximal;
                    rueckFelder = true;
                }
                else if (nettobeitrag == 0)
                {
                    // A zero net result returns 0, which also keeps the division below from
                    // dividing by zero.
                    bruttobeitragVorgegeben = 0;
                    rueckFelder = true;
                }
                else
                {
                    // Proportional step: target 800 and net 1000 give a factor of 0.8, so a gross
                    // amount of 2000 becomes 1600 for the next pass.
                    decimal schnittVonNettoUndNettobeitragVorgegeben = nettobeitragVorgegeben / nettobeitrag;

                    foerderImitJahreswertBeitrag.setBetragswert(foerderImitJahreswertBeitrag.getBetragswert() * schnittVonNettoUndNettobeitragVorgegeben);
                }

                i++;
            } while (rueckFelder == false);

            return bruttobeitragVorgegeben;
        }

        /// <summary>
        /// Without a customer, or for P when the customer is not married, the value passes through
        /// unchanged. Otherwise a negative value becomes 5, and the result is capped at 85 minus
        /// that person's retirement age. Example: retirement at 67 caps the guarantee at 18, so 20
        /// becomes 18 and 10 stays 10.
        /// </summary>
        protected override int getValidateRentengarantiezeit(VIPA vipa, int rentengarantiezeit)
        {
            if (getKunde() == null || vipa == VIPA.P && !getKunde().isVerheiratet())
            {
                return rentengarantiezeit;
            }

            if (rentengarantiezeit < 0)
            {
                rentengarantiezeit = 5;
            }

            int maxGarantiezeit = 85 - getKunde().getPerson(vipa).getGrunddaten().getRentenbeginnAlter();
            if (rentengarantiezeit > maxGarantiezeit)
            {
                rentengarantiezeit = maxGarantiezeit;
            }

            return rentengarantiezeit;
        }

        /// <summary>
        /// Passed unchanged to every berechneBasisrente call in this class.
        /// </summary>
        public Boolean isBerechneMitZukuenftigeErsparnisAltEinkG()
        {
            return berechneMitZukuenftigeErsparnisAltEinkG;
        }

        /// <summary>
        /// Overrides the value copied from the settings in the constructor. Only later calculations
        /// see the new value.
        /// </summary>
        public void setBerechneMitZukuenftigeErsparnisAltEinkG(Boolean berechneMitZukuenftigeErsparnisAltEinkG1)
        {
            this.berechneMitZukuenftigeErsparnisAltEinkG = berechneMitZukuenftigeErsparnisAltEinkG1;
        }
    }
}
