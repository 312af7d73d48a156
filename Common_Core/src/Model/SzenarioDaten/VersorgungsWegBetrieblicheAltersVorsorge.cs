/*
 * Models the company pension (BAV) savings path as a subclass of VersorgungswegRente, for the
 * insured person (VI) and, where allowed, the spouse (PA). The constructor gives the BAV pension
 * type to this object, to a mapper built from a configured class name, and to both applicant
 * objects. Eligibility checks on retirement age, minimum term and BAV capability drive isIgnore,
 * isUmsetzung and the savings getters. berechneVersorgungsweg feeds tax-savings and time-data
 * services into the mapper, which replaces the stored VersorgungswegeOutput; the per-person
 * getters then read the first savings-phase entry of that output. getBruttoAusNettobeitrag
 * searches for the gross amount that matches a target net, and getSparleistungBeginnJahr uses it
 * to pick a starting yearly savings amount.
 */
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Steuerersparnis.Output;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Base_Calc.Util;
using Common_Core.Model.Adapter.BAV;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Calc_Mapper;
using EvraRia.Collection;
using EvraRia.Util;
using System;

namespace Common_Core.Model.SzenarioDaten
{
    [Serializable()]
    public class VersorgungsWegBetrieblicheAltersVorsorge : VersorgungswegRente
    {
        /// <summary>
        /// Built in the constructor and replaceable through setBAVMapper; the calculations reach it
        /// through getBAVMapper so that the current customer is attached first.
        /// </summary>
        private Calc_VersorgungswegBAV_Mapper bAVMapper;

        /// <summary>
        /// The same Rententyp.BAV value is set on this object, on the mapper and on both applicant
        /// objects; the VI applicant gets the VERSICHERUNGSNEHMER role and the PA applicant the
        /// PARTNER role.
        /// </summary>
        public VersorgungsWegBetrieblicheAltersVorsorge() 
        {
            Rententyp rententyp = Rententyp.BAV;
            this.setRententyp(rententyp);
            // The mapper class is read from the application settings, and the explicit cast throws
            // if the created object is not a Calc_VersorgungswegBAV_Mapper.
            Calc_VersorgungswegBAV_Mapper mapper = (Calc_VersorgungswegBAV_Mapper)ClassReference.instantiate(ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegBavMapper());
            mapper.setRententyp(rententyp);
            this.bAVMapper = mapper;
            // This stores only the configured flag; the isSupported override below also requires
            // isAusgewaehlt and isSelektiert.
            this.setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege().isVersorgungswegBAVDirektversicherungSupported());
            this.getAntragstellerVI().setRententyp(rententyp);
            this.getAntragstellerVI().setVIPA(VIPA.VERSICHERUNGSNEHMER);
            this.getAntragstellerPA().setRententyp(rententyp);
            this.getAntragstellerPA().setVIPA(VIPA.PARTNER);
        }

        /// <summary>
        /// The customer is attached to the mapper on each access, because the mapper is created in
        /// the constructor, before any customer is known, and the customer may be replaced later.
        /// </summary>
        public Calc_VersorgungswegBAV_Mapper getBAVMapper()
        {
            if (this.bAVMapper.getKunde() != this.getKunde())
            {
                this.bAVMapper.setKunde(this.getKunde());
            }
            return this.bAVMapper;
        }

        /// <summary>
        /// A mapper set here keeps whatever Rententyp it already has, because the constructor's
        /// setRententyp call is not repeated; the customer is attached on the next getBAVMapper
        /// call.
        /// </summary>
        public void setBAVMapper(Calc_VersorgungswegBAV_Mapper value)
        {
            this.bAVMapper = value;
        }

        /// <summary>
        /// True when neither the insured person nor the spouse passes the eligibility checks, or
        /// when the path is not supported, in which case eligibility no longer matters.
        /// </summary>
        public override bool isIgnore()
        {
            return (!this.istInteressentBAVFoerderfaehig() && !this.istEhegatteBAVFoerderfaehig()) || !this.isSupported();
        }

        /// <summary>
        /// At least one eligible person is required in addition to the base class condition;
        /// support is not checked here.
        /// </summary>
        public override bool isUmsetzung()
        {
            return (this.istInteressentBAVFoerderfaehig() || this.istEhegatteBAVFoerderfaehig()) && base.isUmsetzung();
        }

        public override bool isSupported()
        {
            return base.isSupported() && (this.isAusgewaehlt() && this.isSelektiert());
        }

        /// <summary>
        /// The &amp;&amp; binds tighter than the ||, so this reads (retirement age at least the
        /// earliest funded BAV age and the insured person is BAV-capable) or the spouse is
        /// eligible. The insured-person part omits the minimum-term check that
        /// istInteressentBAVFoerderfaehig applies, while the spouse part reuses
        /// istEhegatteBAVFoerderfaehig, which includes it.
        /// </summary>
        public override bool isVersorgungswegPrinzipiellAuswaehlbar()
        {
            return this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERUNGSNEHMER) >= this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV() && this.getKunde().getInteressent().isBAVfaehig() || this.istEhegatteBAVFoerderfaehig();
        }

        public override bool isHatSparleistungMaximalFoerderbar()
        {
            return true;
        }

        /// <summary>
        /// Runs cleanUp and then returns the stored output.
        /// </summary>
        public VersorgungswegeOutput getVersorgungswegBAV()
        {
            this.cleanUp();
            return this.getVersorgungswegeOutput();
        }

        public override string getSchichtBezeichnung()
        {
            return "Schicht 2";
        }

        /// <summary>
        /// Gives 0 for the insured person when they are not BAV-capable or retire before the
        /// earliest funded BAV age; the minimum term is not checked here.
        /// </summary>
        public override decimal getSparleistungAktuellesJahr()
        {
            if (!this.getKunde().getInteressent().isBAVfaehig() || this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERUNGSNEHMER) < this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
            {
                return new decimal(0);
            }
            return base.getSparleistungAktuellesJahr();
        }

        /// <summary>
        /// The spouse check runs only for married customers; an unmarried customer always gets the
        /// base class value.
        /// </summary>
        public override decimal getSparleistungAktuellesJahrPA()
        {
            if (this.getKunde().isVerheiratet())
            {
                if (!this.getKunde().getEhegatte().isBAVfaehig() || this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PARTNER) < this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV())
                {
                    return new decimal(0);
                }
            }
            return base.getSparleistungAktuellesJahrPA();
        }

        /// <summary>
        /// The remaining term is the retirement age minus the current age, and it must reach the
        /// configured minimum BAV term. Example: retirement at 67, current age 60 and a minimum of
        /// 12 give 7 &lt; 12, so the result is false. Otherwise the person must also retire no
        /// earlier than the earliest funded BAV age and be BAV-capable.
        /// </summary>
        private bool istInteressentBAVFoerderfaehig()
        {
            if (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERUNGSNEHMER) - this.getKunde().getInteressent().getAlter() < ConfigManager.getInstance().getApplicationSettings().getMinLaufzeitBAV())
            {
                return false;
            }
            return this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VERSICHERUNGSNEHMER) >= this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV() && this.getKunde().getInteressent().isBAVfaehig();
        }

        /// <summary>
        /// Spouse funding is considered only when the settings enable spouse BAV advice and the
        /// customer is married; otherwise the result is false. The checks then mirror the insured
        /// person's, using the PARTNER retirement age and the spouse's age.
        /// </summary>
        private bool istEhegatteBAVFoerderfaehig()
        {
            if (ConfigManager.getInstance().getApplicationSettings().isHatBAVEheGattenBeratung() && this.getKunde().isVerheiratet())
            {
                if (this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PARTNER) - this.getKunde().getEhegatte().getAlter() < ConfigManager.getInstance().getApplicationSettings().getMinLaufzeitBAV())
                {
                    return false;
                }
                return this.getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.PARTNER) >= this.getKunde().getGrunddatenOutputs().getFruehestesGefoerdertesRentenbeginnAlterBAV() && this.getKunde().getEhegatte().isBAVfaehig();
            }
            return false;
        }

        /// <summary>
        /// Without a customer nothing is calculated. Without Rentenprodukte parameters the stored
        /// output is left as it is.
        /// </summary>
        protected override void berechneVersorgungsweg()
        {
            if (this.getKunde() == null)
            {
                return;
            }
            if (this.getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
            {
                if (this.getKunde().isVerheiratet() && this.getVersorgungswegeOutput() == null)
                {
                    this.setVersorgungswegeOutput(new VersorgungswegeOutput());
                }
                // The tax savings are computed from the whole customer, and only the last four
                // mapper arguments use them: yearly totals keyed to the VI insurance-start year,
                // the savings under the Alterseinkünftegesetz, and the two average values.
                IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.getKunde());
                SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
                // Each person gets separate time data, running from their own insurance start to
                // their own retirement year with yearly payments. The start date and payment count
                // of the last year from this data set the current-year contribution amounts passed
                // to the mapper.
                IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnVI(), this.getRentenbeginnJahr(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAHRLICH);
                ZeitdatenService zeitdatenServiceVI = new ZeitdatenService(inputZeitdaten);
                inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnPA(), this.getRentenbeginnJahrPA(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.JAHRLICH);
                ZeitdatenService zeitdatenServicePA = new ZeitdatenService(inputZeitdaten);
                // The mapper result replaces the stored output, so every getter that reads the
                // output sees this calculation.
                this.setVersorgungswegeOutput(this.getBAVMapper().berechneBetrieblicheAltersvorsorge(this.getSparleistungAktuellesJahrAsBetrag(zeitdatenServiceVI.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenServiceVI.getOutputZeitdaten().getAnzahlZahlungenEndjahr()), this.getSparleistungAktuellesJahrAsBetragPA(zeitdatenServicePA.getOutputZeitdaten().getStartdatumAnsparphaseEndjahr(), zeitdatenServicePA.getOutputZeitdaten().getAnzahlZahlungenEndjahr()), this.getZinsAnsparphase(), this.getZinsLeistungsphase(), 0, this.getRentenbeginnJahr(), this.getRentenbeginnJahrPA(), true, new decimal(0), this.getVerwaltungskostenSatz(), this.getAbschlusskostenSatz(), this.getAnzahlVerteiljahre(), this.getZahlungsweise(), this.getAusgabeaufschlagSatz(), this, this.getProduktVariante(), this.getBeitragsZahlungsdauerVI(), this.getEinmalBeitrag(), this.getBeitragsZahlungsdauerPA(), this.getEinmalBeitragPA(), this.isBerechnungViaOBVARA(), this.getVersicherungsbeginnVI(), this.getVersicherungsbeginnPA(), this.getCustomerParameterVI(), this.getCustomerParameterPA(), this.isBeitragsZahlungsdauerKuerzenVI(), this.isBeitragsZahlungsdauerKuerzenPA(), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), zeitdatenServiceVI.getOutputZeitdaten(), zeitdatenServicePA.getOutputZeitdaten(), false, new ListJN<BetragDatum>(), false, new decimal(0), false, ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), this.getVersicherungsbeginnVI().getYear()), steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), steuerersparnisService.getOutputSteuerersparnis().getGesamtErsparnisSchnitt(), steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt()));
            }
        }

        /// <summary>
        /// Finds the yearly gross contribution whose first-year net, as calculated by the mapper
        /// for person vipa, matches nettobeitragVorgegeben. Each pass runs a one-year mapper
        /// calculation and reads the net contribution and the funding rate from the first
        /// savings-phase entry. The gross amount is then corrected by addition or by scaling until
        /// one of the exit conditions is met.
        /// </summary>
        public override decimal getBruttoAusNettobeitrag(decimal nettobeitragVorgegeben, VIPA vipa)
        {
            decimal maximaleSparleistungJahr = new decimal(1200);
            // The search starts at the maximum savings amount. For the two salary-conversion types
            // it starts at the target net plus twelve monthly fixed employer subsidies, plus
            // twelve monthly employer VL contributions when VL conversion is on. Example: target
            // 1000 and a subsidy of 20 a month give a start of 1000 + 240 = 1240.
            decimal bruttoStartwert = getMaximaleSparleistung(vipa);
            if (getRententyp() == Rententyp.BAV_ENTGELTUMWANDLUNG_BIS_TARIFLICHESENTGELT || getRententyp() == Rententyp.BAV_ENTGELTUMWANDLUNG_UEBER_TARIFLICHESENTGELT)
            {
                bruttoStartwert = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12);
                if (getKunde().getSzenario().getBAVAGDaten(vipa).isVLUmwandlung())
                {
                    bruttoStartwert += getKunde().getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberGesamt() * new decimal(12);
                }
            }
            // Only the amount of this Betrag is read and updated by the loop; the loop builds a
            // fresh Betrag from it on each pass.
            Betrag input = new Betrag(bruttoStartwert, new decimal(0), getVersicherungsbeginn(vipa).getYear(), getVersicherungsbeginn(vipa).addYears(getBeitragsZahlungsdauer(vipa)).getYear());
            // Both time-data sets cover just one year from the insurance start and use
            // AUS_VORJAHR, so the mapper output describes the first contribution year only.
            IInputZeitdaten inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnVI(), this.getVersicherungsbeginnVI().addYears(1), SetzungAnsparjahre.AUS_VORJAHR, Zahlungsweise.JAHRLICH);
            ZeitdatenService zeitdatenServiceVI = new ZeitdatenService(inputZeitdaten);
            inputZeitdaten = new InputZeitdaten(this.getVersicherungsbeginnPA(), this.getVersicherungsbeginnPA().addYears(1), SetzungAnsparjahre.AUS_VORJAHR, Zahlungsweise.JAHRLICH);
            ZeitdatenService zeitdatenServicePA = new ZeitdatenService(inputZeitdaten);
            Betrag betragVI = new Betrag();
            Betrag betragPA = new Betrag();
            bool fertig = false;
            int durchlauf = 0;
            int maxDurchlauf = 20;
            // The loop ends in three ways: the calculated net is zero (korrektur is returned as it
            // stands), the net is within 0.02 of the target, or the pass counter durchlauf passes maxDurchlauf.
            // maxDurchlauf starts at 20 and is raised to 200 once an additive correction step is taken, so
            // the loop always stops after a bounded number of passes.
            do
            {
                // Only the Betrag for the requested person carries the trial amount; the other
                // person's stays an empty Betrag.
                if (vipa == VIPA.VERSICHERUNGSNEHMER)
                {
                    betragVI = new Betrag(input.getBetragswert(), 0.0m, getVersicherungsbeginnVI(), getVersicherungsbeginnVI().addYears(getBeitragsZahlungsdauer(vipa)));
                }
                else
                {
                    betragPA = new Betrag(input.getBetragswert(), 0.0m, getVersicherungsbeginnPA(), getVersicherungsbeginnPA().addYears(getBeitragsZahlungsdauer(vipa)));
                }
                // The tax-savings service is rebuilt from the customer on every pass.
                IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.getKunde());
                SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
                // Unlike the call in berechneVersorgungsweg, retirement is set one year after each
                // insurance start, the argument that receives isBerechnungViaOBVARA there is fixed
                // to true here, the flag after the zero amount is also true, and both average tax
                // savings are passed as 0.
                VersorgungswegeOutput versorgungswegeOutput = this.getBAVMapper().berechneBetrieblicheAltersvorsorge(betragVI, betragPA, this.getZinsAnsparphase(), this.getZinsLeistungsphase(), 0, this.getVersicherungsbeginnVI().addYears(1), this.getVersicherungsbeginnPA().addYears(1), true, new decimal(0), this.getVerwaltungskostenSatz(), this.getAbschlusskostenSatz(), this.getAnzahlVerteiljahre(), this.getZahlungsweise(), this.getAusgabeaufschlagSatz(), this, this.getProduktVariante(), this.getBeitragsZahlungsdauerVI(), this.getEinmalBeitrag(), this.getBeitragsZahlungsdauerPA(), this.getEinmalBeitragPA(), true, this.getVersicherungsbeginnVI(), this.getVersicherungsbeginnPA(), this.getCustomerParameterVI(), this.getCustomerParameterPA(), this.isBeitragsZahlungsdauerKuerzenVI(), this.isBeitragsZahlungsdauerKuerzenPA(), SetzungAnsparjahre.AUS_VORJAHR, zeitdatenServiceVI.getOutputZeitdaten(), zeitdatenServicePA.getOutputZeitdaten(), false, new ListJN<BetragDatum>(), false, new decimal(0), true, ListHelper.getJahresWertBetragDatum(steuerersparnisService.getOutputSteuerersparnis().getGesamtersparnis(), this.getVersicherungsbeginnVI().getYear()), steuerersparnisService.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), new decimal(0), new decimal(0));
                decimal nettobeitrag = new decimal(0);
                decimal foerderQuote = new decimal(0);
                // When the mapper returns no savings-phase entries, the net and the rate both stay
                // 0, so the zero-net exit below ends the loop on this pass.
                if (versorgungswegeOutput.getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    nettobeitrag = versorgungswegeOutput.getVersorgung(vipa).getAnsparphase().get(0).getNettobeitrag();
                    foerderQuote = versorgungswegeOutput.getVersorgung(vipa).getAnsparphase().get(0).getFoerderQuote();
                }
                decimal korrektur;
                // korrektur is the correction added to the current gross amount, and it depends on the
                // first year's funding rate foerderQuote. Rates above 1 bring the employer subsidy, and the
                // converted benefit where it applies, into the correction. A rate of exactly 1
                // with a non-zero net gives a correction of 0.
                if (foerderQuote != new decimal(1))
                {
                    if (foerderQuote > new decimal(1))
                    {
                        if (nettobeitrag > new decimal(0))
                        {
                            if (getKunde().getSzenario().getBAVAGDaten(vipa).isVLUmwandlung())
                            {
                                korrektur = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12) + getKunde().getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberGesamt() * new decimal(12) - nettobeitrag;
                            }
                            else
                            {
                                korrektur = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12) - nettobeitrag;
                            }
                        }
                        else if (getKunde().getSzenario().getBAVAGDaten(vipa).isVLUmwandlung())
                        {
                            korrektur = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12) + getKunde().getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberGesamt() * new decimal(12);
                        }
                        else
                        {
                            korrektur = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12);
                        }
                    }
                    else if (nettobeitrag > new decimal(0))
                    {
                        korrektur = nettobeitragVorgegeben - nettobeitrag;
                    }
                    else
                    {
                        korrektur = nettobeitragVorgegeben;
                    }
                }
                else if (nettobeitrag == new decimal(0))
                {
                    if (getKunde().getSzenario().getBAVAGDaten(vipa).isVLUmwandlung())
                    {
                        korrektur = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12) + getKunde().getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberGesamt() * new decimal(12);
                    }
                    else
                    {
                        korrektur = nettobeitragVorgegeben + getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() * new decimal(12);
                    }
                }
                else
                {
                    korrektur = new decimal(0);
                }
                // With a zero net the result is korrektur alone and is not added to the current
                // gross amount. Example: rate 0 and net 0 make korrektur equal to the target, so
                // the target itself is returned, rounded.
                if (nettobeitrag == new decimal(0))
                {
                    maximaleSparleistungJahr = korrektur;
                    fertig = true;
                }
                else if (Math.Abs(nettobeitragVorgegeben - nettobeitrag) < new decimal(0.02) || durchlauf > maxDurchlauf)
                {
                    maximaleSparleistungJahr = input.getBetragswert() + korrektur;
                    fertig = true;
                }
                else if (getKunde().getSzenario().getBAVAGDaten(vipa).getFixerArbeitgeberZuschuss() > new decimal(0) || getKunde().getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberGesamt() > new decimal(0))
                {
                    maxDurchlauf = 200;
                    input.setBetragswert(input.getBetragswert() + korrektur);
                }
                else
                {
                    // Without employer amounts, the gross amount is scaled by target / net.
                    // Example: a gross of 1200 that yields a net of 800 against a target of 1000
                    // becomes 1200 * 1000 / 800 = 1500. nettobeitrag is non-zero here because the zero case
                    // was handled above.
                    decimal skalierungsfaktor = nettobeitragVorgegeben / nettobeitrag;
                    input.setBetragswert(input.getBetragswert() * skalierungsfaktor);
                }
                // The counter is compared with > before it is incremented, so with a limit of 20
                // the counter exit fires on the 22nd pass, when durchlauf is 21.
                durchlauf++;
            }
            while (!fertig);
            return MathUtilsJN.roundDefault(maximaleSparleistungJahr);
        }

        /// <summary>
        /// For a married couple where both are eligible, the insured person gets only their own
        /// saving. If only the insured person is eligible, they get both persons' savings added
        /// together. If only the spouse is eligible, or neither is, the result is 0. An unmarried
        /// insured person always gets their own saving.
        /// </summary>
        public override decimal getRelevanteErparnis_Versorgungsweg_VI(decimal steuerersparnisAlterseinkuenftegesetzSchnitt, decimal gesamtersparnisZuVersicherungsbeginn)
        {
            if (this.getKunde().isVerheiratet())
            {
                if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VERSICHERUNGSNEHMER) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PARTNER))
                {
                    return this.getRelevanteErparnis(VIPA.VERSICHERUNGSNEHMER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
                }
                if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VERSICHERUNGSNEHMER))
                {
                    return this.getRelevanteErparnis(VIPA.VERSICHERUNGSNEHMER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn) + this.getRelevanteErparnis(VIPA.PARTNER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
                }
                return new decimal(0);
            }
            else
            {
                return this.getRelevanteErparnis(VIPA.VERSICHERUNGSNEHMER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
            }
        }

        /// <summary>
        /// Mirrors the VI method: both eligible gives the spouse's own saving, only the spouse
        /// eligible gives the sum of both, and otherwise 0. Unmarried customers always get 0 here.
        /// </summary>
        public override decimal getRelevanteErparnis_Versorgungsweg_PA(decimal steuerersparnisAlterseinkuenftegesetzSchnitt, decimal gesamtersparnisZuVersicherungsbeginn)
        {
            if (this.getKunde().isVerheiratet())
            {
                if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VERSICHERUNGSNEHMER) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PARTNER))
                {
                    return this.getRelevanteErparnis(VIPA.PARTNER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
                }
                if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PARTNER))
                {
                    return this.getRelevanteErparnis(VIPA.VERSICHERUNGSNEHMER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn) + this.getRelevanteErparnis(VIPA.PARTNER, steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
                }
                return new decimal(0);
            }
            else
            {
                return new decimal(0);
            }
        }

        /// <summary>
        /// Sends VERSICHERUNGSNEHMER to the VI method; every other VIPA value goes to the PA
        /// method.
        /// </summary>
        public decimal getRelevanteErsparnis_BAV(VIPA vipa, decimal steuerersparnisAlterseinkuenftegesetzSchnitt, decimal gesamtersparnisZuVersicherungsbeginn)
        {
            if (vipa == VIPA.VERSICHERUNGSNEHMER)
            {
                return this.getRelevanteErparnis_Versorgungsweg_VI(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
            }
            return this.getRelevanteErparnis_Versorgungsweg_PA(steuerersparnisAlterseinkuenftegesetzSchnitt, gesamtersparnisZuVersicherungsbeginn);
        }

        /// <summary>
        /// Picks the starting yearly savings amount for one person. The choice depends on the
        /// Nettoaufwand calculation mode, the relevant tax saving, the base pension path passed in,
        /// and the yearly cap alterseinkuenftegesetz. That cap is twelve times the monthly maximum
        /// fundable amount from BAVService; it is computed only when isHatMaximaleSparleistung is
        /// set and is used only under that same flag.
        /// </summary>
        protected decimal getSparleistungBeginnJahr(VIPA vipa, VersorgungsWegBasisrente versorgungsWegBasisrente, decimal gesamtErsparnisZuVersicherungsbeginn)
        {
            decimal alterseinkuenftegesetz = new decimal(0);
            if (this.isHatMaximaleSparleistung())
            {
                IInputBAV inputBAV = new InputBAV(this.getKunde(), vipa, this.getVersicherungsbeginn(vipa), Common_Base_Calc.Types.Enums.Beitragsvorgabe.MAXIMALEN_FOERDERBETRAG_AUSSCHOEPFEN, Rententyp.BAV, new decimal(0), new decimal(0), new decimal(0), new decimal(0));
                BAVService bavService = new BAVService(inputBAV, true);
                alterseinkuenftegesetz = bavService.getSparleistungMaximalFoerderbar() * new decimal(12);
            }
            // freibetrag is twelve times the monthly Freibetrag363 for the insurance-start year.
            // It is returned only in the GESAMTBETRACHTUNG branch when there is no relevant saving
            // and the person is eligible.
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(this.getVersicherungsbeginn(vipa).getYear(), new decimal(0), new decimal(0), new decimal(0));
            decimal freibetrag = kernparameterSVUtil.getFreibetrag363() * new decimal(12);
            IInputSteuerersparnis inputSteuerersparnis = new InputSteuerersparnis(this.getKunde());
            SteuerersparnisService steuerersparnisService = new SteuerersparnisService(inputSteuerersparnis);
            IOutputSteuerersparnis outputSteuerersparnis = steuerersparnisService.getOutputSteuerersparnis();
            if (this.getKunde().getBerechnungsparameter().getNettoaufwand().getNettoaufwandBerechnung() == NettoaufwandBerechnung.INTERNE_BERECHNUNG)
            {
                // With no relevant saving, the amount comes from the base pension: an ignored base
                // pension gives 20000, returned without the cap and without rounding. An empty
                // savings phase gives 0. Otherwise the result is the base pension's first-year
                // maximum fundable amount, capped when the flag is set.
                if (this.getRelevanteErsparnis_BAV(vipa, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), gesamtErsparnisZuVersicherungsbeginn) == new decimal(0))
                {
                    if (versorgungsWegBasisrente.isIgnore())
                    {
                        return new decimal(20000);
                    }
                    EvraRia.Collection.Interfaces.IListJN<Ansparphase> ansparphase = versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgung(VIPA.VIPA_GESAMT).getAnsparphase();
                    if (ansparphase.size() <= 0)
                    {
                        return new decimal(0);
                    }
                    if (this.isHatMaximaleSparleistung())
                    {
                        return MathUtilsJN.round(Math.Min(ansparphase.get(0).getSparleistungMaximalFoerderbar(), alterseinkuenftegesetz), 2);
                    }
                    return MathUtilsJN.round(ansparphase.get(0).getSparleistungMaximalFoerderbar(), 2);
                }
                else
                {
                    // The base pension's monthly net times 12 becomes the net target for
                    // getBruttoAusNettobeitrag, so the result is the BAV gross amount that costs
                    // the same net.
                    decimal bruttobeitrag = new decimal(0);
                    if (this.getKunde().isVerheiratet())
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.VERSICHERUNGSNEHMER) && this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(VIPA.PARTNER))
                        {
                            // When both spouses are eligible for company pension funding, the base
                            // pension's yearly net is split in half between them. When only this
                            // person is eligible, it takes the full amount. If neither is
                            // eligible, bruttobeitrag stays 0.
                            bruttobeitrag = this.getBruttoAusNettobeitrag(versorgungsWegBasisrente.getNettobeitrag() * new decimal(12) / new decimal(2), vipa);
                        }
                        else if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(vipa))
                        {
                            bruttobeitrag = this.getBruttoAusNettobeitrag(versorgungsWegBasisrente.getNettobeitrag() * new decimal(12), vipa);
                        }
                    }
                    else
                    {
                        bruttobeitrag = this.getBruttoAusNettobeitrag(versorgungsWegBasisrente.getNettobeitrag() * new decimal(12), vipa);
                    }
                    // The capped result is returned without the two-decimal rounding that the
                    // uncapped result gets.
                    if (this.isHatMaximaleSparleistung())
                    {
                        return Math.Min(bruttobeitrag, alterseinkuenftegesetz);
                    }
                    return MathUtilsJN.round(bruttobeitrag, 2);
                }
            }
            else
            {
                decimal value;
                // In this mode the relevant saving itself is the net target passed to
                // getBruttoAusNettobeitrag. With no relevant saving, the Freibetrag amount is
                // returned for an eligible person and 0 for everyone else.
                if (ConfigManager.getInstance().getApplicationSettings().getBerechnungsVariante() == BerechnungsVariante.GESAMTBETRACHTUNG_STEUERERSPARNIS)
                {
                    if (this.getRelevanteErsparnis_BAV(vipa, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), gesamtErsparnisZuVersicherungsbeginn) == new decimal(0))
                    {
                        if (this.getKunde().getGrunddatenOutputs().isBAVFoerderfaehig(vipa))
                        {
                            return freibetrag;
                        }
                        return new decimal(0);
                    }
                    else
                    {
                        value = MathUtilsJN.roundDefault(this.getBruttoAusNettobeitrag(this.getRelevanteErsparnis_BAV(vipa, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), gesamtErsparnisZuVersicherungsbeginn), vipa));
                        if (this.isHatMaximaleSparleistung())
                        {
                            return Math.Min(value, alterseinkuenftegesetz);
                        }
                        return value;
                    }
                }
                else if (outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt() == new decimal(0))
                {
                    if (versorgungsWegBasisrente.isIgnore())
                    {
                        return new decimal(20000);
                    }
                    if (versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().size() > 0)
                    {
                        return MathUtilsJN.round(versorgungsWegBasisrente.getVersorgungswegBasisrente().getVersorgungGesamt().getAnsparphase().get(0).getSparleistungMaximalFoerderbar(), 2);
                    }
                    return new decimal(0);
                }
                else
                {
                    // This branch uses the base class getRelevanteErparnis rather than
                    // getRelevanteErsparnis_BAV, and applies a floor of 2592. With the cap flag
                    // the floor is applied before the cap, so the result can fall below 2592.
                    // Example: gross 2000 and cap 1800 give Min(1800, Max(2000, 2592)) = 1800.
                    // Without the flag, gross 2000 gives Max(2000, 2592) = 2592.
                    if (this.isHatMaximaleSparleistung())
                    {
                        return MathUtilsJN.round(Math.Min(alterseinkuenftegesetz, Math.Max(this.getBruttoAusNettobeitrag(this.getRelevanteErparnis(vipa, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), gesamtErsparnisZuVersicherungsbeginn), vipa), 2592.0m)), 2);
                    }
                    decimal bruttobeitrag = MathUtilsJN.roundDefault(this.getBruttoAusNettobeitrag(this.getRelevanteErparnis(vipa, outputSteuerersparnis.getSteuerersparnisAlterseinkuenftegesetzSchnitt(), gesamtErsparnisZuVersicherungsbeginn), vipa));
                    if (this.isHatMaximaleSparleistung())
                    {
                        bruttobeitrag = Math.Min(bruttobeitrag, alterseinkuenftegesetz);
                    }
                    return MathUtilsJN.round(Math.Max(bruttobeitrag, 2592.0m), 2);
                }
            }
        }

        /// <summary>
        /// Applies only when there is a customer and the person is the insured person or a married
        /// spouse; otherwise the value passes through unchanged. A negative value becomes 5, and
        /// the result is capped at 85 minus the retirement age. Example: retirement at 67 allows at
        /// most 18, so 20 becomes 18; retirement at 82 allows 3, so even the default 5 becomes 3.
        /// </summary>
        protected override int getValidateRentengarantiezeit(VIPA vipa, int rentengarantiezeit)
        {
            if (this.getKunde() != null && (vipa != VIPA.PARTNER || this.getKunde().isVerheiratet()))
            {
                if (rentengarantiezeit < 0)
                {
                    rentengarantiezeit = 5;
                }
                int maxRentengarantiezeit = 85 - this.getKunde().getPerson(vipa).getGrunddaten().getRentenbeginnAlter();
                if (rentengarantiezeit > maxRentengarantiezeit)
                {
                    return maxRentengarantiezeit;
                }
                return rentengarantiezeit;
            }
            return rentengarantiezeit;
        }

        /// <summary>
        /// Runs cleanUp and then reads the social-insurance saving from the person's first
        /// savings-phase entry. The result is 0 when there is no customer or the savings phase is
        /// empty.
        /// </summary>
        public override decimal getSozialVersicherungsersparnis(VIPA vipa)
        {
            decimal sozialversicherungsersparnis = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    sozialversicherungsersparnis = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getSozialversicherungsersparnis();
                }
            }
            return sozialversicherungsersparnis;
        }

        /// <summary>
        /// Reads the same figure from getAnsparphaseWerte, choosing the value set by isMonatswerte,
        /// instead of from the entry itself. The result is 0 when there is no customer or the
        /// savings phase is empty.
        /// </summary>
        public override decimal getSozialVersicherungsersparnisFaktor(VIPA vipa)
        {
            decimal sozialversicherungsersparnis = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    sozialversicherungsersparnis = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getAnsparphaseWerte(this.isMonatswerte()).getSozialversicherungsersparnis();
                }
            }
            return sozialversicherungsersparnis;
        }

        /// <summary>
        /// The employer funding is read from the first savings-phase entry after cleanUp, with 0
        /// when there is no customer or the savings phase is empty.
        /// </summary>
        public override decimal getArbeitgeberFoerderung(VIPA vipa)
        {
            decimal arbeitgeberFoerderung = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    arbeitgeberFoerderung = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getArbeitgeberFoerderung();
                }
            }
            return arbeitgeberFoerderung;
        }

        /// <summary>
        /// The employer funding is read from the isMonatswerte value set of the first entry, with
        /// the same zero fallbacks.
        /// </summary>
        public override decimal getArbeitgeberFoerderungFaktor(VIPA vipa)
        {
            decimal arbeitgeberFoerderung = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    arbeitgeberFoerderung = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getAnsparphaseWerte(this.isMonatswerte()).getArbeitgeberFoerderung();
                }
            }
            return arbeitgeberFoerderung;
        }

        /// <summary>
        /// The converted salary amount is read from the first savings-phase entry after cleanUp,
        /// and is 0 without a customer or entries.
        /// </summary>
        public override decimal getEntgeltumwandlung(VIPA vipa)
        {
            decimal entgeltumwandlung = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    entgeltumwandlung = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getEntgeltumwandlung();
                }
            }
            return entgeltumwandlung;
        }

        /// <summary>
        /// The converted salary amount is read from the isMonatswerte value set of the first entry,
        /// with the same zero fallbacks.
        /// </summary>
        public override decimal getEntgeltumwandlungFaktor(VIPA vipa)
        {
            decimal entgeltumwandlung = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    entgeltumwandlung = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getAnsparphaseWerte(this.isMonatswerte()).getEntgeltumwandlung();
                }
            }
            return entgeltumwandlung;
        }

        /// <summary>
        /// The percentage employer subsidy is read from the first savings-phase entry after
        /// cleanUp, and is 0 without a customer or entries.
        /// </summary>
        public override decimal getProzentualerArbeitgeberZuschuss(VIPA vipa)
        {
            decimal prozentualerArbeitgeberZuschuss = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    prozentualerArbeitgeberZuschuss = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getProzentualerArbeitgeberZuschuss();
                }
            }
            return prozentualerArbeitgeberZuschuss;
        }

        /// <summary>
        /// The maximum contribution is read from the first savings-phase entry after cleanUp, and
        /// is 0 without a customer or entries.
        /// </summary>
        public override decimal getHoechstbeitrag(VIPA vipa)
        {
            decimal hoechstbeitrag = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    hoechstbeitrag = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getHoechstbeitrag();
                }
            }
            return hoechstbeitrag;
        }

        /// <summary>
        /// The employer's social-insurance saving is read from the first savings-phase entry after
        /// cleanUp, and is 0 without a customer or entries.
        /// </summary>
        public override decimal getAGBeitragSVErsparnis(VIPA vipa)
        {
            decimal aGBeitragSVErsparnis = new decimal(0);
            if (this.getKunde() != null)
            {
                this.cleanUp();
                if (this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() > 0)
                {
                    aGBeitragSVErsparnis = this.getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getAGBeitragSVErsparnis();
                }
            }
            return aGBeitragSVErsparnis;
        }
    }
}
