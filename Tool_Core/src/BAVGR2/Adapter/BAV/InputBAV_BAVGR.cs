/*
 * Collects every input of one BAV calculation for one person (vipa) of a Kunde and serves it
 * through IInputBAV. The constructor stores the passed values, casts the customer's scenario to
 * BAVGRSzenario2, and picks one BAVDaten set and one BAVVorschlag by the scenario variant and
 * vorschlag. The getters then combine these with the person's Lohndaten, yearly ModulBAV amounts
 * turned into monthly ones, and social-insurance parameters. Most branching depends on the
 * BAVGR2Variante (VL or ZA) and on vorschlag; vorschlag 2 under ZA uses the passed svbrutto and
 * steuerbrutto and zeroes or lowers several VL amounts.
 */
using System;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using EvraRia.Util;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.UserConfig;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base.Config;

namespace Tool_Core.BAVGR2.Adapter.BAV
{
    /// <summary>
    /// Die Klasse repraesentiert die Schnittstelle der Input-Daten
    /// </summary>
    public class InputBAV_BAVGR : IInputBAV
    {
        private readonly Kunde kunde;
        private readonly VIPA vipa;
        private readonly DateTimeJN berechnungsdatum;
        private readonly Beitragsvorgabe? beitragsvorgabe;
        private readonly Rententyp rententyp;
        private readonly decimal produktbeitragVorgegeben;
        private readonly decimal nettoVorgegeben;
        private readonly int vorschlag;
        /// <summary>
        /// Proposal chosen in the constructor; vorschlag 0 falls back to proposal 1.
        /// </summary>
        private readonly BAVVorschlag bavVorschlag;
        /// <summary>
        /// BAV data set chosen in the constructor: set 1, except under variant ZA with
        /// isUseAGZuschuss2, where the set numbered by vorschlag is used.
        /// </summary>
        private readonly BAVDaten bavDaten;
        private readonly BAVGRSzenario2 szenario;
        /// <summary>
        /// The four extra amounts are added on top of the monthly ModulBAV Bestand values in the
        /// matching getBAVBeitrag…Bestand getters.
        /// </summary>
        private readonly decimal zusatzDVAN;
        private readonly decimal zusatzDVAG;
        private readonly decimal zusatzUKAN;
        private readonly decimal zusatzUKAG;
        /// <summary>
        /// Both brutto values are returned only for vorschlag 2 under variant ZA; otherwise the
        /// Lohndaten values apply.
        /// </summary>
        private readonly decimal steuerbrutto;
        private readonly decimal svbrutto;


        /// <summary>
        /// Konstruktor
        /// </summary>
        public InputBAV_BAVGR(Kunde kunde, VIPA vipa, DateTimeJN berechnungsdatum, Beitragsvorgabe? beitragsvorgabe, Rententyp rententyp, decimal produktbeitragVorgegeben, decimal nettoVorgegeben, int vorschlag, decimal zusatzDVAN, decimal zusatzDVAG, decimal zusatzUKAN, decimal zusatzUKAG, decimal steuerbrutto, decimal svbrutto)
        {
            this.kunde = kunde;
            this.vipa = vipa;
            this.berechnungsdatum = berechnungsdatum;
            this.beitragsvorgabe = beitragsvorgabe;
            this.rententyp = rententyp;
            this.produktbeitragVorgegeben = produktbeitragVorgegeben;
            this.nettoVorgegeben = nettoVorgegeben;
            this.vorschlag = vorschlag;
            this.zusatzDVAN = zusatzDVAN;
            this.zusatzDVAG = zusatzDVAG;
            this.zusatzUKAN = zusatzUKAN;
            this.zusatzUKAG = zusatzUKAG;
            this.steuerbrutto = steuerbrutto;
            this.svbrutto = svbrutto;

            // The cast throws InvalidCastException if the customer's scenario is not a
            // BAVGRSzenario2, so the constructor needs that scenario type.
            szenario = (BAVGRSzenario2)kunde.getSzenario();

            // Variants other than ZA always read BAV data set 1; only ZA can switch sets, and only
            // when isUseAGZuschuss2 is set.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.ZA)
            {
                bavDaten = szenario.getPersonBAVGR(vipa).getBAVDaten(1);
            }
            else
            {
                if (szenario.getPersonBAVGR(vipa).isUseAGZuschuss2())
                {
                    bavDaten = szenario.getPersonBAVGR(vipa).getBAVDaten(vorschlag);
                }
                else
                {
                    bavDaten = szenario.getPersonBAVGR(vipa).getBAVDaten(1);
                }
            }

            // Proposal numbers start at 1, so vorschlag 0 is mapped to proposal 1; any other value
            // is passed on unchanged.
            if (vorschlag == 0)
            {
                bavVorschlag = szenario.getPersonBAVGR(vipa).getBAVVorschlag(1);
            }
            else
            {
                bavVorschlag = szenario.getPersonBAVGR(vipa).getBAVVorschlag(vorschlag);
            }
        }

        public DateTimeJN getBerechnungsDatum()
        {
            return this.berechnungsdatum;
        }

        public Beitragsvorgabe? getBeitragsvorgabe()
        {
            return this.beitragsvorgabe;
        }

        public decimal getBruttoumwandlungVorgabe()
        {
            // Under variant VL only proposal 3 carries a Bruttoumwandlung; proposals 1 and 2 yield
            // 0. All other variants take the proposal's value.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VL)
            {
                if (vorschlag == 3)
                {
                    return this.bavVorschlag.getBruttoumwandlung();
                }
                else
                {
                    return 0;
                }
            }
            else
            {
                return this.bavVorschlag.getBruttoumwandlung();
            }
        }

        public decimal getBAVGesamtbeitrag363Bestand()
        {
            // Sum of the monthly AN and AG 363 Bestand amounts, each including its extra DV
            // amount; the AN part may already be lowered by the VL Erstbezug.
            return getBAVBeitragAN363Bestand() + getBAVBeitragAG363Bestand();
        }

        public decimal getBAVGesamtbeitragUKDZBestand()
        {
            // Monthly UKDZ Bestand sum, each part including its extra UK amount.
            return getBAVBeitragAGUKDZBestand() + getBAVBeitragANUKDZBestand();
        }

        public bool isInvestitionErsparnisVL()
        {
            // Under variant VL the answer depends only on the proposal: false for proposal 1, true
            // otherwise. Other variants read the flag from the chosen BAV data set.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VL)
            {
                if (vorschlag == 1)
                {
                    return false;
                }
                else
                {
                    return true;
                }
            }
            else
            {
                return this.bavDaten.isInvestitionErsparnisVL();
            }
        }

        public bool isAGBeitragSVErsparnis()
        {
            return this.bavDaten.isWeitergabeAGSVErsparnis();
        }

        public Common_Core.Model.Adapter.Sozialversicherung.Input.IInputSozialversicherung getInputSozialversicherung()
        {
            // Builds a new social-insurance input on each call, passing only the year of the
            // calculation date.
            return new Sozialversicherung.Input.InputSozialversicherungBAVGR(this.kunde, this.vipa, this.berechnungsdatum.getYear(), false);
        }

        public ILohnsteuerInput getInputLohnsteuer()
        {
            // Builds a new wage-tax input on each call from the same customer, person and full
            // calculation date.
            return new Lohnsteuer.InputLohnsteuerBAVGR(this.kunde, this.vipa, this.berechnungsdatum, false);
        }

        public bool isVLUmwandlung()
        {
            // Variant VL always counts as VL conversion.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VL)
            {
                return true;
            }
            else
            {
                // For proposal 2 under ZA the flag comes from data set 1, not from bavDaten, which
                // can be a different set when isUseAGZuschuss2 is set.
                if (vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA)
                {
                    return szenario.getPersonBAVGR(vipa).getBAVDaten(1).isVLUmwandlung();
                }
                return this.bavDaten.isVLUmwandlung();
            }
        }
        
        public decimal getVLBeitragANVorgabeVorUmwandlung()
        {
            // Proposal 2 under ZA with VL conversion gives no employee VL amount.
            if (vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA && isVLUmwandlung())
            {
                return 0;
            }
            else
            {
                // With Umwidmung AN_AG the employer's VL share is added to the employee's.
                // Example: AN 20 and AG 20 give 40.
                if (this.bavDaten.getVLUmwidmung() == VLUmwidmung.AN_AG)
                {
                    return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitnehmer() + getVLBeitragAGVorgabe();
                }
                else
                {
                    return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitnehmer();
                }
            }
        }

        public decimal getVLBeitragANVorgabeNachUmwandlung()
        {
            // Same rule as the amount before conversion, but the result can also include the
            // Erstbezug employer amount.
            if (vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA && isVLUmwandlung())
            {
                return 0;
            }
            else
            {
                if (this.bavDaten.getVLUmwidmung() == VLUmwidmung.AN_AG)
                {
                    // Example: AN 20, AG 20 and Erstbezug 6.65 give 46.65; the Erstbezug part is 0
                    // unless its own conditions in getVLBeitragAGVorgabeErstbezug hold.
                    return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitnehmer() + getVLBeitragAGVorgabe() + getVLBeitragAGVorgabeErstbezug();
                }
                else
                {
                    return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitnehmer();
                }   
            }
        }

        public Rententyp getRententyp()
        {
            return this.rententyp;
        }

        public decimal getVLBeitragAGVorgabe()
        {
            // The employer VL amount drops to 0 only for proposal 2 under ZA when VL is converted
            // and redirected to the employer. Umwidmung is read from bavDaten, while
            // isVLUmwandlung may read data set 1.
            if (vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA && isVLUmwandlung() && getVLUmwidmung() == VLUmwidmung.AG)
            {
                return 0;
            }
            return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();
        }

        public decimal getVLBeitragAGVorgabeErstbezug()
        {
            // The Erstbezug amount applies only with VL conversion, no existing VL contract, and a
            // Rententyp that is not one of the two Rentenwahlrecht capitalisation types; in every
            // other case it is 0.
            if (isVLUmwandlung() && !isBestehendeVL() && getRententyp() != Rententyp.Rentenwahlrecht_Teilkapitalisierung && getRententyp() != Rententyp.Rentenwahlrecht_Vollkapitalisierung)
            {
                return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeberErstbezug();
            }
            return 0;
        }

        public bool isBestehendeVL()
        {
            return kunde.getPerson(vipa).getLohndaten().isBestehendeVL();
        }

        public virtual decimal getAGBeitragFix()
        {
            // Fixed employer amount: fixed subsidy plus fixed contribution from the data set, plus
            // VL amounts the employer pays instead of VL. Example: 30 + 50 + 20 + 0 gives 100.
            return this.bavDaten.getFixerArbeitgeberZuschuss() + this.bavDaten.getFixerArbeitgeberBeitrag() + getArbeitgeberBeitragStattVL() + getArbeitgeberBeitragStattVLErstbezug();
        }

        public virtual decimal getArbeitgeberBeitragStattVL()
        {
            decimal vlAGBeitrag = 0;
            // Reads the conversion flag from bavDaten directly, unlike this class's
            // isVLUmwandlung.
            if (bavDaten.isVLUmwandlung() && bavDaten.getVLUmwidmung() == VLUmwidmung.AG)
            {
                // Because && binds before ||, this holds for every variant other than VL, and
                // under VL only for proposal 1.
                if (vorschlag == 1 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VL || szenario.getPersonBAVGR(vipa).getBAVGR2Variante() != BAVGR2Variante.VL)
                {
                    vlAGBeitrag = kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();
                }
            }
            
            return vlAGBeitrag;
        }

        public virtual decimal getArbeitgeberBeitragStattVLErstbezug()
        {
            decimal vlAGBeitrag = 0;
            // No proposal or variant check here, but getVLBeitragAGVorgabeErstbezug applies its
            // own isVLUmwandlung and Rententyp conditions.
            if (bavDaten.isVLUmwandlung() && bavDaten.getVLUmwidmung() == VLUmwidmung.AG)
            {
                vlAGBeitrag = getVLBeitragAGVorgabeErstbezug();
            }
            return vlAGBeitrag;
        }

        public ProzentAGZuschussArt getAGBeitragProzentArt()
        {
            return this.bavDaten.getProzentAGZuschussArt();
        }

        public decimal getAGBeitragProzentVorgabe()
        {
            return this.bavDaten.getProzentualerArbeitgeberZuschussEntgeltumwandlung();
        }

        public virtual decimal getAGBeitragParagraph100()
        {
            return this.bavDaten.getArbeitgeberZuschussNachParagraph100();
        }

        public virtual decimal getUebertragBeitragAGAufPG100()
        {
            if (bavDaten.isCheckFoerderungAGParagraph100())
            {
                // x - max(x - y, 0) equals the smaller of x and y, so the fixed employer
                // contribution moved to §100 is capped by the §100 subsidy. Example: fixed 150 and
                // §100 100 give 100; fixed 50 gives 50.
                return this.bavDaten.getFixerArbeitgeberBeitrag() - Math.Max(this.bavDaten.getFixerArbeitgeberBeitrag() - this.bavDaten.getArbeitgeberZuschussNachParagraph100(), 0);
            }
            return 0;
        }

        public virtual decimal getUebertragVLBeitragAGAufPG100()
        {
            if (bavDaten.isCheckFoerderungAGParagraph100())
            {
                // Moves at most the §100 room left after the fixed contribution. Example: §100
                // 100, fixed 60, room 40; an employer VL amount of 26 moves fully, one of 50 moves
                // only 40.
                return kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber() - Math.Max(kunde.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber() - getMinderungsbetragVLBeiParagraph100(), 0);
            }
            return 0;
        }

        public virtual decimal getUebertragVLBeitragAGErstbezugAufPG100()
        {
            if (bavDaten.isCheckFoerderungAGParagraph100())
            {
                // Same capping as the employer VL transfer, applied to the Erstbezug amount.
                return getVLBeitragAGVorgabeErstbezug() - Math.Max(getVLBeitragAGVorgabeErstbezug() - getMinderungsbetragVLBeiParagraph100(), 0);
            }
            return 0;
        }

        private decimal getMinderungsbetragVLBeiParagraph100()
        {
            // Part of the §100 subsidy not used up by the fixed employer contribution, never below
            // 0.
            return Math.Max(this.bavDaten.getArbeitgeberZuschussNachParagraph100() - this.bavDaten.getFixerArbeitgeberBeitrag(), 0);
        }

        public bool isAzubi()
        {
            return (kunde.getPerson(vipa).getBerufsgruppe() == Berufsgruppe.Auszubildender);
        }

        public virtual decimal getSVBruttoVorgabe()
        {
            // Proposal 2 under ZA uses the brutto passed to the constructor; all other cases use
            // the person's Lohndaten.
            if (vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA)
            {
                return this.svbrutto;
            }
            else
            {
                return kunde.getPerson(vipa).getLohndaten().getSVBrutto();
            }
        }

        public virtual decimal getSteuerBruttoVorgabe()
        {
            // Same selection as for the SV brutto, applied to the tax brutto.
            if (vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA)
            {
                return this.steuerbrutto;
            }
            else
            {
                return kunde.getPerson(vipa).getLohndaten().getSteuerBrutto();
            }
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return kunde.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung();
        }

        public decimal getProduktbeitragVorgabe()
        {
            return this.produktbeitragVorgegeben;
        }

        public decimal getNettoumwandlungVorgabe()
        {
            return this.nettoVorgegeben;
        }

        public virtual decimal getBruttogehalt()
        {
            // Monthly gross salary is the yearly amount divided by the number of monthly salaries.
            // Example: 52000 over 13 gives 4000; a count of 0 throws DivideByZeroException.
            return kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert() / kunde.getPerson(vipa).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter();
        }

        public decimal getSonstigeBruttoBezuegeSteuer()
        {
            return kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuegeSteuer();
        }

        public decimal getSonstigeBruttoBezuegeSV()
        {
            return kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuegeSV();
        }

        public decimal getSonstigeBruttoBezuege()
        {
            return kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuege();
        }

        public decimal getSonstigeBruttoBezuegeGB()
        {
            return kunde.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuegeGB();
        }

        public decimal getSonstigeNettoAbzuege()
        {
            return kunde.getPerson(vipa).getLohndaten().getSonstigeNettoAbzuege();
        }

        public decimal getSonstigeNettoBezuege()
        {
            return kunde.getPerson(vipa).getLohndaten().getSonstigeNettoBezuege();
        }

        //BAV-Beitrag AG 40b + DVAG-Bestand
        public decimal getBAVBeitragAG363Bestand()
        {
            // The yearly ModulBAV amount for the calculation year becomes monthly before the extra
            // amount is added. Example: 2400 / 12 + 50 gives 250.
            return Common_Core.Module.ModulBAV.getBAVBeitrag363_AG(this.kunde, this.vipa, this.berechnungsdatum.getYear()) / 12 + this.zusatzDVAG;
        }

        //BAV-Beitrag AG 100 % GR-SV-Pflicht +BU-RB-Bestand (PUK-AG)
        public decimal getBAVBeitragAG100Bestand()
        {
            return Common_Core.Module.ModulBAV.getBAVBeitrag100_AG(this.kunde, this.vipa, this.berechnungsdatum.getYear()) / 12;
        }

        //BAV-Beitrag AN 40b + DVAN-Bestand
        public decimal getBAVBeitragAN363Bestand()
        {
            // Same monthly conversion, plus the extra employee DV amount.
            decimal ubrige = Common_Core.Module.ModulBAV.getBAVBeitrag363_AN(this.kunde, this.vipa, this.berechnungsdatum.getYear()) / 12 + this.zusatzDVAN;

            // Only for proposal 2 under ZA with VL conversion is the Erstbezug amount taken off
            // the employee Bestand.
            if (!(vorschlag == 2 && szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.ZA && isVLUmwandlung()))
            {
                return ubrige;
            }
            else
            {
                return ubrige - getVLBeitragAGVorgabeErstbezug();
            }
            
        }

        //BAV-Beitrag 40b Uerberschuss (Gesamtbeitrag) + UKuÜ-Bestand
        public decimal getBAVBeitragAGUKDZBestand()
        {
            // Yearly employer UKDZ amount made monthly, plus the extra employer UK amount.
            return Common_Core.Module.ModulBAV.getBAVBeitragUKDZ_AG(this.kunde, this.vipa, this.berechnungsdatum.getYear()) / 12 + this.zusatzUKAG;
        }

        //BAV-Beitrag 40b UE (AN-Anteil) + UKuÜ-AN-Bestand
        public decimal getBAVBeitragANUKDZBestand()
        {
            // Yearly employee UKDZ amount made monthly, plus the extra employee UK amount.
            return Common_Core.Module.ModulBAV.getBAVBeitragUKDZ_AN(this.kunde, this.vipa, this.berechnungsdatum.getYear()) / 12 + this.zusatzUKAN;
        }
        
        public virtual bool isSVBruttoAnpassen()
        {
            return kunde.getPerson(vipa).getLohndaten().isSVBruttoAnpassen();
        }

        public virtual bool isSteuerBruttoAnpassen()
        {
            return kunde.getPerson(vipa).getLohndaten().isSteuerBruttoAnpassen();
        }

        public bool isBegrenzungBAVAGZuschussProzent()
        {
            // The limit applies when either the BAV data set or the application settings enable
            // it.
            return bavDaten.isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag() || ConfigManager.getInstance().getApplicationSettings().isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
        }

        public decimal getBBGGKV()
        {
            // Each call builds a new KernparameterSVUtil from the calculation year and three
            // growth rates in the new-customer defaults of the user configuration; the other limit
            // and allowance getters do the same.
            KernparameterSVUtil util = new KernparameterSVUtil (
                    this.getBerechnungsDatum().getYear(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return util.getBBGGKV();
        }

        public decimal getBBGGRV()
        {
            KernparameterSVUtil util = new KernparameterSVUtil (
                    this.getBerechnungsDatum().getYear(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                    UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // The pension insurance limit also depends on the customer's Bundesland.
            return util.getBBGGRV(kunde.getBundesland());
        }

        public decimal getMinijobgrenze()
        {
            // The Minijob limit comes straight from the yearly Kernparameter, without the
            // configured growth rates.
            return KernparameterSV.getKernparameter(this.getBerechnungsDatum().getYear()).getMinijobgrenze();
        }

        public decimal getFreibetragSV()
        {
            KernparameterSVUtil util = new KernparameterSVUtil (
                        this.getBerechnungsDatum().getYear(),
                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // The SV allowance is the 363 allowance without any adjustment.
            return util.getFreibetrag363();
        }

        public decimal getFreibetragSteuer()
        {
            KernparameterSVUtil util = new KernparameterSVUtil (
                        this.getBerechnungsDatum().getYear(),
                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                        UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // Yearly 40b employer BAV contribution of the person for the calculation year.
            decimal bavAGGesamt4OB = Common_Core.Module.ModulBAV.getBAVBeitrag40b(this.kunde, this.vipa, this.berechnungsdatum.getYear());
            // Unused part of the yearly 363 allowance, made monthly again. Example: monthly
            // allowance 300, yearly 40b amount 2400 give (3600 - 2400) / 12 = 100; if 40b exceeds
            // 3600 this part is 0.
            decimal bav363Freibetrag = Math.Max(util.getFreibetrag363() * 12 - bavAGGesamt4OB, 0) / 12;
            // With the example values above the tax allowance is 300 + 100 = 400.
            decimal freibetragSteuer = util.getFreibetrag363() + bav363Freibetrag;

            return freibetragSteuer;
        }

        /// <summary>
        /// Protected accessors give subclasses the stored proposal, customer, person and brutto
        /// values used by the overridable getters.
        /// </summary>
        protected int getVorschlag()
        {
            return this.vorschlag;
        }

        protected Kunde getKunde()
        {
            return this.kunde;
        }

        protected VIPA getVipa()
        {
            return this.vipa;
        }

        protected decimal getSVBrutto()
        {
            return this.svbrutto;
        }

        protected decimal getSteuerBrutto()
        {
            return this.steuerbrutto;
        }

        public VLUmwidmung getVLUmwidmung()
        {
            // Read from bavDaten, which under ZA with proposal 2 may differ from the data set
            // checked by isVLUmwandlung.
            return this.bavDaten.getVLUmwidmung();
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return kunde.getPerson(vipa).getBerufsgruppe();
        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            return kunde.getPerson(vipa).getPflichtversorgung();
        }

    }
}
