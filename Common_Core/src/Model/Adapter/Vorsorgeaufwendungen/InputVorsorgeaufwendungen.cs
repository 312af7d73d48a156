/*
 * Builds the per-year input for the tax-deductible provision expense (Vorsorgeaufwendungen)
 * calculations from a customer (Kunde) and a calculation year. One instance serves the 2010, 2009,
 * 2004 and base input interfaces. The constructor stores the settings and then runs initData.
 * initData fills the annual social-insurance gross for the insured person (VI), and for the
 * partner (PA) when the customer is married. It also builds the core-parameter helper and creates
 * any missing SozialversicherungService. The public getters read these shared fields: each
 * per-person amount is computed for VI and is added for PA only when getKunde().isVerheiratet() is
 * true. The partner values are only filled for married customers.
 */
using System;
using System.Linq;
using Common_Base;
using Common_Base.Config;
using Common_Base.Application;
using Common_Base_Calc;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core.Model.Adapter.Sozialversicherung;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Module;
using Common_Core.UserConfig;
using Common_Core.Util;
using ZaldeNor.Vorsorgeaufwendungen;
using ZaldeNor.Vorsorgeaufwendungen.AD2010;
using ZaldeNor.Vorsorgeaufwendungen.AD2009;
using ZaldeNor.Vorsorgeaufwendungen.AD2004;
using ZaldeNor.Vorsorgeaufwendungen.Base;
using ZaldeNor.Sozialversicherung.Input.Base;



namespace Common_Core.Model.Adapter.Vorsorgeaufwendungen
{
    /// <summary>
    /// The partner-side fields (svBruttoPA, and svServicePA unless it was passed in) are only set
    /// for married customers, so any PA-based call relies on that.
    /// </summary>
    public class InputVorsorgeaufwendungen : IInputVorsorgeaufwendungen2010, IInputVorsorgeaufwendungen2009, IInputVorsorgeaufwendungen2004, IInputVorsorgeaufwendungenBase
    {
        private readonly Kunde kunde;
        /// <summary>
        /// Annual social-insurance gross per person, in the same yearly unit as the monthly
        /// parameters multiplied by 12 elsewhere; set by initData for the current year.
        /// </summary>
        private decimal svBruttoPA;
        private decimal svBruttoVI;
        /// <summary>
        /// Either injected by the caller or created in initData when null; setYear clears both so
        /// they are rebuilt for the new year.
        /// </summary>
        private SozialversicherungService svServicePA;
        private SozialversicherungService svServiceVI;
        private int year;
        private readonly VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege;
        private readonly VorsorgeaufwendungenVarianten vorsorgeaufwendungenVarianten;
        /// <summary>
        /// Created in initData for the current year; getMaximalbeitragAltersvorsorgeaufwendungen
        /// and the Ost contribution ceiling read it, so it must exist before those calls.
        /// </summary>
        private KernparameterSVUtil kernparameterSVUtil;

        /// <summary>
        /// Uses actual contributions (BEITRAEGE_IST) and the own-share variant (EIGENANTEIL), while
        /// reusing the caller's social-insurance services instead of building new ones.
        /// </summary>
        public InputVorsorgeaufwendungen(Kunde kunde, int year, SozialversicherungService svServiceVI,
                                         SozialversicherungService svServicePA)
            : this(kunde, year, VorsorgeaufwendungenBeitraege.BEITRAEGE_IST, VorsorgeaufwendungenVarianten.EIGENANTEIL, svServiceVI, svServicePA)
        {
        }

        /// <summary>
        /// Passes null services, so initData builds them from the customer for this year.
        /// </summary>
        public InputVorsorgeaufwendungen(Kunde kunde, int year) :
            this(kunde, year, VorsorgeaufwendungenBeitraege.BEITRAEGE_IST, VorsorgeaufwendungenVarianten.EIGENANTEIL, null, null)
        {
        }

        /// <summary>
        /// Only the contribution mode differs from the defaults; both services are built in
        /// initData.
        /// </summary>
        public InputVorsorgeaufwendungen(Kunde kunde, int year, VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege)
            : this(kunde, year, vorsorgeaufwendungenBeitraege, VorsorgeaufwendungenVarianten.EIGENANTEIL, null, null)
        {
        }

        /// <summary>
        /// Every other constructor chains here, so initData always runs once during construction.
        /// </summary>
        public InputVorsorgeaufwendungen(Kunde kunde, int year, VorsorgeaufwendungenBeitraege vorsorgeaufwendungenBeitraege, VorsorgeaufwendungenVarianten vorsorgeaufwendungenVarianten, SozialversicherungService svServiceVI, SozialversicherungService svServicePA)
        {
            this.kunde = kunde;
            this.vorsorgeaufwendungenBeitraege = vorsorgeaufwendungenBeitraege;
            this.vorsorgeaufwendungenVarianten = vorsorgeaufwendungenVarianten;
            this.svServiceVI = svServiceVI;
            this.svServicePA = svServicePA;
            this.year = year;

            // Must run after all fields are assigned, because initData reads year and kunde and
            // only builds a service when the injected one is null.
            initData();
        }

        public VorsorgeaufwendungenVarianten getVorsorgeaufwendungenVarianten()
        {
            return vorsorgeaufwendungenVarianten;
        }

        /// <summary>
        /// Extra Basisrente saving added on top of existing contracts; it is only used when the
        /// mode is BEITRAEGE_PLUS_BASISRENTE, and starts as a new Betrag until
        /// setSparleistungBasisrente replaces it.
        /// </summary>
        Betrag sparleistungBasisrente = new Betrag();

        /// <summary>
        /// Adds the reduction for VI and, for married customers, for PA; each person contributes 16
        /// % of their annual gross or nothing, see calculateKuerzungVorwegabzug.
        /// </summary>
        public decimal getKuerzungVorwegabzug()
        {
            decimal kuerzung = new Decimal(0);
            kuerzung += calculateKuerzungVorwegabzug(VIPA.VERSICHERTE_PERSON_VI);

            if (getKunde().isVerheiratet())
            {
                kuerzung += calculateKuerzungVorwegabzug(VIPA.VERSICHERTE_PERSON_PA);
            }

            return kuerzung;
        }

        /// <summary>
        /// Sums the 2009 maximum for other provision expenses per person. Each person's call gets
        /// their own occupational group, health-insurance status, pension-insurer and employer
        /// subsidies, and also the other spouse's employer subsidy.
        /// </summary>
        public decimal getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen2009()
        {
            decimal zuschussArbeitgeber_PA = 0;

            if (getKunde().isVerheiratet())
            {
                // Monthly subsidy times 12 gives the annual value; it stays 0 for single
                // customers, which is what the VI call below then receives as the partner subsidy.
                zuschussArbeitgeber_PA = svServicePA.getZuschussPrivateKrankenPflegeArbeitgeber() * 12;
            }

            decimal result = 0;
            if (getKunde().isVerheiratet())
            {
                decimal zuschussRentenversicherung = svServicePA.getZuschussPrivateKrankenPflegeRentenversicherungstraeger() * 12;
                // Partner side: the fifth argument is the VI employer subsidy, mirroring how the
                // VI call below gets the PA employer subsidy.
                result += VorsorgeaufwendungenUtils.getHoechstbeitragSonstigeVorsorgeaufwendungen2009(
                    getKunde().getEhegatte().getBerufsgruppe(),
                                                               svServicePA.getInput().getStatusKrankenversicherung(),
                                                               zuschussRentenversicherung,
                                                               zuschussArbeitgeber_PA,
                                                               svServiceVI.getZuschussPrivateKrankenPflegeArbeitgeber() * 12,
                                                               svServicePA.getInput().getInputGKV().isEinnahmenUnterhalbBezugsgroesse(0m),
                                                               svServicePA.getInput().getInputGKV().getVersicherungsstatus());
            }

            // VI side is always added; for a single customer the partner employer subsidy argument
            // is 0.
            result += VorsorgeaufwendungenUtils.getHoechstbeitragSonstigeVorsorgeaufwendungen2009(
                getKunde().getInteressent().getBerufsgruppe(),
                                                               svServiceVI.getInput().getStatusKrankenversicherung(),
                                                               svServiceVI.getZuschussPrivateKrankenPflegeRentenversicherungstraeger() * 12,
                                                               svServiceVI.getZuschussPrivateKrankenPflegeArbeitgeber() * 12,
                                                               zuschussArbeitgeber_PA,
                                                               svServiceVI.getInput().getInputGKV().isEinnahmenUnterhalbBezugsgroesse(0m),
                                                               svServiceVI.getInput().getInputGKV().getVersicherungsstatus());

            return result;
        }

        public int getYear()
        {
            return year;
        }

        public bool isVerheiratet()
        {
            return getKunde().isVerheiratet();
        }

        public decimal getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent()
        {
            // The percentage depends only on the calculation year, not on the customer.
            return VorsorgeaufwendungenUtils.calculateAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent(getYear());
        }

        public decimal getMaximalbeitragAltersvorsorgeaufwendungen()
        {
            // Up to and including 2014 the maximum is a fixed amount. From 2015 it is derived from
            // the miner's pension insurance ceiling (West) and its contribution rate.
            if (getYear() <= 2014)
            {
                return 20000m;
            }
            else
            {
                decimal bbggrvKnappschaft = kernparameterSVUtil.getBBGGRVKnappschaft_West() * 12;
                decimal beitragssatzKnappschaftsrentenversicherung = kernparameterSVUtil.getKernparameter().getBeitragssatzKnappschaftRV();
                // Example: a monthly ceiling of 7000 gives 84000 a year; at a rate of 0.2473 that
                // is 20773.2, rounded up to 20774.
                return Math.Ceiling(bbggrvKnappschaft * beitragssatzKnappschaftsrentenversicherung);
            }
        }

        public virtual decimal getNichtAbzugsfaehigeKrankenPflegeVersicherung()
        {
            // Monthly non-deductible part times 12, rounded down per person before the partner's
            // part is added.
            decimal result = Math.Floor(svServiceVI.getOutputBasisKV().getNichtabzugsfaehig() * 12);
            if (getKunde().isVerheiratet())
            {
                result += Math.Floor(svServicePA.getOutputBasisKV().getNichtabzugsfaehig() * 12);
            }
            return result;
        }

        /// <summary>
        /// Same structure as the 2009 variant but uses the 2010 maximum; virtual so derived classes
        /// can replace it.
        /// </summary>
        public virtual decimal getMaximalAbzugsfaehigeSonstigeVorsorgeaufwendungen()
        {
            decimal zuschussArbeitgeber_PA = 0;

            if (getKunde().isVerheiratet())
            {
                zuschussArbeitgeber_PA = svServicePA.getZuschussPrivateKrankenPflegeArbeitgeber() * 12;
            }

            decimal result = 0;
            if (getKunde().isVerheiratet())
            {
                decimal zuschussRentenversicherung_PA = svServicePA.getZuschussPrivateKrankenPflegeRentenversicherungstraeger() * 12;
                result += VorsorgeaufwendungenUtils.getHoechstbeitragSonstigeVorsorgeaufwendungen2010(
                    getKunde().getEhegatte().getBerufsgruppe(),
                                                               svServicePA.getInput().getStatusKrankenversicherung(),
                                                               zuschussRentenversicherung_PA,
                                                               zuschussArbeitgeber_PA,
                                                               svServiceVI.getZuschussPrivateKrankenPflegeArbeitgeber() * 12,
                                                               svServicePA.getInput().getInputGKV().isEinnahmenUnterhalbBezugsgroesse(0m),
                                                               svServicePA.getInput().getInputGKV().getVersicherungsstatus());
            }
            // VI is always included; zuschussArbeitgeber_PA is 0 unless the customer is married.
            result += VorsorgeaufwendungenUtils.getHoechstbeitragSonstigeVorsorgeaufwendungen2010(
                getKunde().getInteressent().getBerufsgruppe(),
                                                               svServiceVI.getInput().getStatusKrankenversicherung(),
                                                               svServiceVI.getZuschussPrivateKrankenPflegeRentenversicherungstraeger() * 12,
                                                               svServiceVI.getZuschussPrivateKrankenPflegeArbeitgeber() * 12,
                                                               zuschussArbeitgeber_PA,
                                                               svServiceVI.getInput().getInputGKV().isEinnahmenUnterhalbBezugsgroesse(0m),
                                                               svServiceVI.getInput().getInputGKV().getVersicherungsstatus());

            return result;
        }

        /// <summary> Da wir in einem Jahr auch Zahlungen aus der Zeit vor dem Versorgungsbeginn haben können werden diese in einem extra Betrag addiert,
        /// um somit auch die steigerung von Zahlungen vor Beginn der letzten zahlung bis nach beginn berücksichtigen zu können.
        /// </summary>
        public decimal getBeitragBasisrente()
        {
            decimal result = 0;
            // In BEITRAEGE_MOEGLICH mode existing Basisrente contracts are ignored; only the extra
            // saving below can count.
            if (vorsorgeaufwendungenBeitraege != VorsorgeaufwendungenBeitraege.BEITRAEGE_MOEGLICH)
            {
                // Uses the BASIS_VERI overload without a person argument, unlike
                // getBeitragBasisrente(VIPA), which filters by person.
                foreach (VersorgungswegBestand versorgungswegBestand in getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.BASIS_VERI))
                {
                    Betrag sparleistung = new Betrag();
                    sparleistung.setBetragswert(versorgungswegBestand.getSparleistung());
                    // The last paying year is the start year plus the payment duration minus one;
                    // a contract starting in year S with 5 payment years ends in S+4.
                    sparleistung.setEndeJahr(versorgungswegBestand.getAnsparStartDatum().addYears(versorgungswegBestand.getBeitragsZahlungsdauer() - 1).getYear());
                    sparleistung.setStartJahr(versorgungswegBestand.getAnsparStartDatum().getYear());
                    sparleistung.setSteigerung(versorgungswegBestand.getBeitragsdynamik());
                    // Each contract's Betrag, with its growth rate, is evaluated for the current
                    // calculation year.
                    result += sparleistung.getBetragJahrI(getYear());
                }
            }

            // Here the extra saving is added once for the household; the per-person overload adds
            // it only for VI.
            if (vorsorgeaufwendungenBeitraege == VorsorgeaufwendungenBeitraege.BEITRAEGE_PLUS_BASISRENTE)
            {
                result += getSparleistungBasisrente().getBetragJahrI(getYear());
            }

            return result;
        }

        /// <summary>
        /// Sum of employee and employer pension contributions for VI, plus PA when married.
        /// </summary>
        public decimal getSummePflichtBeitraege()
        {
            decimal beitrag = getBeitragPflichtversorgung(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += getBeitragPflichtversorgung(VIPA.VERSICHERTE_PERSON_PA);
            }
            return beitrag;
        }

        public decimal getSummeBeitragRentenversicherungArbeitnehmer()
        {
            decimal beitrag = getBeitragRentenversicherungArbeitnehmer(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += getBeitragRentenversicherungArbeitnehmer(VIPA.VERSICHERTE_PERSON_PA);
            }
            return beitrag;
        }

        public decimal getSummeBeitragRentenversicherungArbeitgeber()
        {
            decimal beitrag = getBeitragRentenversicherungArbeitgeber(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += getBeitragRentenversicherungArbeitgeber(VIPA.VERSICHERTE_PERSON_PA);
            }
            return beitrag;
        }

        public decimal getMaximalSummeAltersvorsorgeaufwendungen()
        {
            decimal beitrag = calculateMaximalSummeAltersvorsorgeaufwendungen(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += calculateMaximalSummeAltersvorsorgeaufwendungen(VIPA.VERSICHERTE_PERSON_PA);
            }
            return beitrag;
        }

        /// <summary>
        /// Each person's amount is already rounded up to whole units by
        /// getBeitragKrankenPflegeVersicherung, so the sum of rounded values is returned.
        /// </summary>
        public decimal getBeitragKrankenPflegeVersicherungGerundet()
        {
            decimal beitrag = getBeitragKrankenPflegeVersicherung(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += getBeitragKrankenPflegeVersicherung(VIPA.VERSICHERTE_PERSON_PA);
            }
            return beitrag;
        }

        public decimal getBeitraegeAllerSonstigenVorsorgeaufwendungen()
        {
            decimal beitrag = getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA.VERSICHERTE_PERSON_PA);
            }
            return beitrag;
        }

        /// <summary>
        /// Combines the employee and employer pension contributions of both spouses with the
        /// Basisrente amount, which is added once for the household regardless of marital status.
        /// </summary>
        public decimal getSummeAltersvorsorgeBeitraege()
        {
            decimal beitrag = getBeitragRentenversicherungArbeitnehmer(VIPA.VERSICHERTE_PERSON_VI) +
                              getBeitragRentenversicherungArbeitgeber(VIPA.VERSICHERTE_PERSON_VI);
            if (getKunde().isVerheiratet())
            {
                beitrag += getBeitragRentenversicherungArbeitnehmer(VIPA.VERSICHERTE_PERSON_PA) +
                           getBeitragRentenversicherungArbeitgeber(VIPA.VERSICHERTE_PERSON_PA);
            }
            beitrag += getBeitragBasisrente();

            return beitrag;
        }

        /// <summary>
        /// Order matters: the gross values come first, then the parameter helper, then the
        /// services, which are built only when none were injected.
        /// </summary>
        private void initData()
        {
            // Default annual gross; for self-employed persons it is replaced below.
            svBruttoVI = ModulEinkommen.getSozialversicherungspflichtigesBrutto(getKunde(), VIPA.VERSICHERTE_PERSON_VI, getYear(), false);
            if (getKunde().getInteressent().getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIGER)
            {
                // For self-employed VI, the SV_BRUTTO income is taken as a series running from the
                // calculation-date year to the retirement year and evaluated at the current year.
                Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.SV_BRUTTO, getKunde().getInteressent(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                                                                  getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VERSICHERTE_PERSON_VI).getYear());
                svBruttoVI = einkommen.getBetragJahrI(getYear());
            }
            // The growth rates for the West and Ost pension ceilings and the GKV reference value
            // come from the new-customer defaults in the user configuration.
            kernparameterSVUtil = new KernparameterSVUtil(
                getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest()
                );

            if (svServiceVI == null)
            {
                IInputSozialversicherung inputVI = new InputSozialversicherung(getKunde(), VIPA.VERSICHERTE_PERSON_VI, getYear());
                svServiceVI = new SozialversicherungService(inputVI);
            }

            // Partner values are only set for married customers; otherwise svBruttoPA keeps its
            // previous value and svServicePA stays as injected or null.
            if (getKunde().isVerheiratet())
            {
                // Unlike the VI call, no extra flag argument is passed here.
                svBruttoPA = ModulEinkommen.getSozialversicherungspflichtigesBrutto(getKunde(), VIPA.VERSICHERTE_PERSON_PA, getYear());
                if (getKunde().getEhegatte().getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIGER)
                {
                    Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.SV_BRUTTO, getKunde().getEhegatte(),
                                                                      AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                                                                      getKunde().getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VERSICHERTE_PERSON_PA).getYear());
                    svBruttoPA = einkommen.getBetragJahrI(getYear());
                }
                if (svServicePA == null)
                {
                    IInputSozialversicherung inputPA = new InputSozialversicherung(getKunde(), VIPA.VERSICHERTE_PERSON_PA, getYear());
                    svServicePA = new SozialversicherungService(inputPA);
                }
            }
        }

        public Kunde getKunde()
        {
            return kunde;
        }


        public VorsorgeaufwendungenBeitraege getVorsorgeaufwendungenBeitraege()
        {
            return vorsorgeaufwendungenBeitraege;
        }

        /// <summary>
        /// Changes the year and rebuilds everything for it, discarding any injected services
        /// because initData would otherwise keep the old ones.
        /// </summary>
        public void setYear(int year)
        {
            this.year = year;
            svServiceVI = null;
            svServicePA = null;
            initData();
        }

        /// <summary>
        /// Changes only the year: gross values, services and the parameter helper stay those of the
        /// previous year, while year-based lookups such as the minijob limit use the new one.
        /// </summary>
        public void setOnlyYear(int year)
        {
            this.year = year;
        }

        /// <summary>
        /// Any value other than VERSICHERTE_PERSON_VI is treated as the partner.
        /// </summary>
        private decimal getSVBrutto(VIPA vipa)
        {
            if (vipa == VIPA.VERSICHERTE_PERSON_VI)
            {
                return svBruttoVI;
            }
            else
            {
                return svBruttoPA;
            }
        }

        private decimal getBeitragsbemessungsgrenzeOst()
        {
            // Monthly Ost ceiling times 12, so it compares directly with the annual gross values.
            return kernparameterSVUtil.getBBGGRV_Ost() * 12;
        }

        private decimal getBeitragssatzRentenversicherung()
        {
            return kernparameterSVUtil.getKernparameter().getBeitragssatzRV();
        }

        public decimal getGrenzsteuersatzGesamtHeute()
        {
            return SteuerUtil.getGrenzsteuersatzGesamtHeute(getKunde());
        }

        public bool isBeruecksichtigungSteuerersparnisKVPVBeitraege()
        {
            return getKunde().getSzenario().getSteuerErsparnis().isBeruecksichtigungSteuerersparnisKVPVBeitraege();
        }

        /// <summary> Da wir in einem Jahr auch Zahlungen aus der Zeit vor dem Versorgungsbeginn haben können werden diese in einem extra Betrag addiert,
        /// um somit auch die steigerung von Zahlungen vor Beginn der letzten zahlung bis nach beginn berücksichtigen zu können.
        /// </summary>
        public decimal getBeitragBasisrente(VIPA vipa)
        {
            decimal result = 0;
            if (vorsorgeaufwendungenBeitraege != VorsorgeaufwendungenBeitraege.BEITRAEGE_MOEGLICH)
            {
                foreach (VersorgungswegBestand versorgungswegBestand in getKunde().getVersorgungssituation().getVersorgungsweg(VersorgungswegType.BASIS_VERI, vipa))
                {
                    Betrag sparleistung = new Betrag();
                    sparleistung.setBetragswert(versorgungswegBestand.getSparleistung());
                    sparleistung.setEndeJahr(versorgungswegBestand.getAnsparStartDatum().addYears(versorgungswegBestand.getBeitragsZahlungsdauer() - 1).getYear());
                    sparleistung.setStartJahr(versorgungswegBestand.getAnsparStartDatum().getYear());
                    sparleistung.setSteigerung(versorgungswegBestand.getBeitragsdynamik());
                    result += sparleistung.getBetragJahrI(getYear());
                }
            }

            if (vipa == VIPA.VERSICHERTE_PERSON_VI && vorsorgeaufwendungenBeitraege == VorsorgeaufwendungenBeitraege.BEITRAEGE_PLUS_BASISRENTE)
            {
                result += getSparleistungBasisrente().getBetragJahrI(getYear());
            }

            return result;
        }

        /// <summary>
        /// Employee share, rounded up, plus employer share, rounded down, for one person.
        /// </summary>
        public decimal getBeitragPflichtversorgung(VIPA vipa)
        {
            decimal result = getBeitragRentenversicherungArbeitnehmer(vipa) +
                             getBeitragRentenversicherungArbeitgeber(vipa);
            return result;
        }

        public decimal getBeitragRentenversicherungArbeitnehmer(VIPA vipa)
        {
            // Contributions are counted when annual gross exceeds twelve times the monthly minijob
            // limit (a limit of 450 gives 5400), or always for trainees and self-employed persons.
            if (getSVBrutto(vipa) > KernparameterSV.getKernparameter(getYear()).getMinijobgrenze() * 12
                ||
                getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.AUSZUBILDENDER
                ||
                getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIGER)
            {
                // The monthly employee share times 12, plus the Versorgungswerk amount, rounded up
                // to whole units.
                return Math.Ceiling((getSVService(vipa).getOutputRV().getBeitragAN() * 12) + getBeitragVersorgungswerk(vipa));
            }

            return 0;
        }

        private decimal getBeitragVersorgungswerk(VIPA vipa)
        {
            if ((AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() <= getYear()) && (getYear() < getKunde().getGrunddatenOutputs().getRentenbeginnDatum(vipa).getYear()))
            {
                getKunde().getPerson(vipa).getSozialversicherungsdaten().getBeitragVersorgungswerk();
            }
            return 0;
        }

        private decimal getBeitragRentenversicherungArbeitgeber(VIPA vipa)
        {
            if (getSVBrutto(vipa) > KernparameterSV.getKernparameter(getYear()).getMinijobgrenze() * 12
                ||
                getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.AUSZUBILDENDER
                ||
                getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIGER)
            {
                // The employer share is rounded down, while the employee share is rounded up.
                return Math.Floor(getSVService(vipa).getOutputRV().getBeitragAG() * 12);
            }

            return 0;
        }

        /// <summary>
        /// Replaces the extra Basisrente saving; it only takes effect in BEITRAEGE_PLUS_BASISRENTE
        /// mode.
        /// </summary>
        public void setSparleistungBasisrente(Betrag value)
        {
            sparleistungBasisrente = value;
        }

        public Betrag getSparleistungBasisrente()
        {
            return sparleistungBasisrente;
        }

        /// <summary>
        /// Gives a notional pension contribution only for civil servants, pensioners, and
        /// self-employed persons with the reduction flag set; everyone else gets 0.
        /// </summary>
        private decimal calculateMaximalSummeAltersvorsorgeaufwendungen(VIPA vipa)
        {
            if ((getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.BEAMTER
                 || getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.RENTNER
                 || (getKunde().getPerson(vipa).getBerufsgruppe() == Berufsgruppe.SELBSTSTAENDIGER && getKunde().getPerson(vipa).getSozialversicherungsdaten().isKuerzungHoechstbetragBasisrenteGGF()))
                 )
            {
                if (vipa == VIPA.VERSICHERTE_PERSON_VI)
                {
                    // Gross at or below the annual minijob limit also yields 0.
                    if (svBruttoVI > KernparameterSV.getKernparameter(getYear()).getMinijobgrenze() * 12)
                    {
                        // Gross is capped at the Ost ceiling before applying the pension rate; for
                        // example, gross 90000, ceiling 80000 and rate 0.186 give 14880.
                        return Math.Min(svBruttoVI, getBeitragsbemessungsgrenzeOst()) * getBeitragssatzRentenversicherung();
                    }
                }
                else if (svBruttoPA > KernparameterSV.getKernparameter(getYear()).getMinijobgrenze() * 12)
                {
                    return Math.Min(svBruttoPA, getBeitragsbemessungsgrenzeOst()) * getBeitragssatzRentenversicherung();
                }
            }

            return 0;
        }

        protected virtual decimal getBeitragKrankenPflegeVersicherung(VIPA vipa)
        {
            // Monthly health and care contribution times 12, rounded up; virtual so derived
            // classes can change the per-person amount.
            return Math.Ceiling(getSVService(vipa).getBeitragKrankenPflegeVersicherung() * 12);
        }

        /// <summary>
        /// Passes the rounded health/care amount, the annual unemployment-insurance employee share,
        /// any manual override, the year's critical value and the application settings to the
        /// shared utility.
        /// </summary>
        public virtual decimal getBeitraegeAllerSonstigenVorsorgeaufwendungen(VIPA vipa)
        {
            decimal beitrag = VorsorgeaufwendungenUtils.getBeitragSonstigeVorsorgeaufwendungen(
                getBeitragKrankenPflegeVersicherung(vipa),
                getSVService(vipa).getOutputAV().getBeitragAN() * 12,
                kunde.getPerson(vipa).getSozialversicherungsdaten().isBeitragSonstigeVorsorgeaufwendungenManuell(),
                kunde.getPerson(vipa).getSozialversicherungsdaten().getBeitragSonstigeVorsorgeaufwendungen(),
                getYear(),
                ConfigManager.getInstance().getApplicationSettings().isBeruecksichtigungAbsenkungVorsorgeaufwendungen(),
                KernparameterSV.getKernparameter(getYear()).getBeitragSonstigeVorsorgeaufwendungenKritischerWert(),
                ConfigManager.getInstance().getApplicationSettings().isBeitragSonstigeVorsorgeaufwendungenBerufsgruppen(),
                getKunde().getPerson(vipa).getBerufsgruppe(),
                ConfigManager.getInstance().getApplicationSettings().isBeitragSonstigeVorsorgeaufwendungenMaximumIstKritischerWert());

            return beitrag;
        }

        /// <summary>
        /// Share of annual gross used as the reduction of the Vorwegabzug.
        /// </summary>
        private const decimal PROZENTUALER_VORWEGABZUG = 0.16m;

        private decimal calculateKuerzungVorwegabzug(VIPA vipa)
        {
            decimal kuerzung = new Decimal(0);
            // Non-self-employed persons always qualify; self-employed persons qualify only when
            // their tax data has the reduction flag set.
            if (getKunde().getPerson(vipa).getBerufsgruppe() != Berufsgruppe.SELBSTSTAENDIGER || getKunde().getPerson(vipa).getSteuerdaten().isKuerzungVorwegabzugGGF())
            {
                if (vipa == VIPA.VERSICHERTE_PERSON_VI)
                {
                    if (svBruttoVI > (KernparameterSV.getKernparameter(getYear()).getMinijobgrenze() * 12))
                    {
                        // Example: an annual gross of 50000 gives a reduction of 8000; gross at or
                        // below the annual minijob limit gives 0.
                        kuerzung = svBruttoVI * PROZENTUALER_VORWEGABZUG;
                    }
                }
                else if (svBruttoPA > (KernparameterSV.getKernparameter(getYear()).getMinijobgrenze() * 12))
                {
                    kuerzung = svBruttoPA * PROZENTUALER_VORWEGABZUG;
                }
            }
            return kuerzung;
        }

        /// <summary>
        /// Any value other than VERSICHERTE_PERSON_VI returns the partner service, which may be
        /// null for unmarried customers.
        /// </summary>
        private SozialversicherungService getSVService(VIPA vipa)
        {
            if (vipa == VIPA.VERSICHERTE_PERSON_VI)
            {
                return svServiceVI;
            }
            else
            {
                return svServicePA;
            }
        }
    }
}
