/*
 * Supplies the bAV calculation with its inputs for one employee and one calculation target, mostly
 * by reading the IMitarbeiter and its Lohndaten. Annual salary and conversion amounts are
 * converted to monthly ones by dividing by 12. The berechnungsTarget decides which of the three
 * proposals' settings is read, and for ANGEBOT the employee's chosen proposal decides.
 * Social-insurance and wage-tax inputs are created as new adapter objects over the same employee
 * on every request. Limits and allowances are looked up for the year of the application's
 * calculation date, with growth rates taken from the user's new-customer presets.
 * Existing-contract contributions and several employer amounts are fixed at 0.
 */
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using EvraRia.Util;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Types;

namespace Tool_Core.VALNENO.Service.Input
{
    public class InputVALNENO : IInputBAV
    {
        readonly IMitarbeiter mitarbeiter;
        readonly Rententyp rententyp;
        /// <summary>
        /// Selects which proposal's Beitragsvorgabe and conversion amount the switch statements
        /// below return.
        /// </summary>
        readonly BerechnungsTarget berechnungsTarget;

        public InputVALNENO(IMitarbeiter mitarbeiter, Rententyp rententyp, BerechnungsTarget berechnungsTarget)
        {
            this.mitarbeiter = mitarbeiter;
            this.rententyp = rententyp;
            this.berechnungsTarget = berechnungsTarget;
        }

        /// <summary>
        /// Read from the application context on every call, and all year-based lookups in this
        /// class use it. The wage-tax adapter uses the insurance start date instead.
        /// </summary>
        public DateTimeJN getBerechnungsDatum()
        {
            return AppContextProvider.getApplicationContext().getBerechnungsdatum();
        }

        public Beitragsvorgabe? getBeitragsvorgabe()
        {
            // VORSCHLAG1 to VORSCHLAG3 map straight to the matching proposal. ANGEBOT follows the
            // employee's chosen proposal, and any unlisted choice is treated as proposal 1. A
            // target outside these four yields BONUS_IN_EUR rather than null.
            switch (berechnungsTarget)
            {
                case BerechnungsTarget.VORSCHLAG1:
                    return mitarbeiter.getBeitragsvorgabeV1();
                case BerechnungsTarget.VORSCHLAG2:
                    return mitarbeiter.getBeitragsvorgabeV2();
                case BerechnungsTarget.VORSCHLAG3:
                    return mitarbeiter.getBeitragsvorgabeV3();
                case BerechnungsTarget.ANGEBOT:
                    switch (mitarbeiter.getVorgabeAngebot())
                    {
                        case VorgabeAngebote.VORSCHLAG1:
                            return mitarbeiter.getBeitragsvorgabeV1();
                        case VorgabeAngebote.VORSCHLAG2:
                            return mitarbeiter.getBeitragsvorgabeV2();
                        case VorgabeAngebote.VORSCHLAG3:
                            return mitarbeiter.getBeitragsvorgabeV3();
                        default:
                            return mitarbeiter.getBeitragsvorgabeV1();
                    }
                default:
                    return Beitragsvorgabe.BONUS_IN_EUR;
            }
        }

        public decimal getBruttoumwandlungVorgabe()
        {
            // Uses the same selection as getBeitragsvorgabe but returns the annual conversion
            // amount as a monthly one, e.g. 2,400 gives 200. An unlisted target yields 0.
            switch (berechnungsTarget)
            {
                case BerechnungsTarget.VORSCHLAG1:
                    return mitarbeiter.getEntgeltumwandlungV1() / 12;
                case BerechnungsTarget.VORSCHLAG2:
                    return mitarbeiter.getEntgeltumwandlungV2() / 12;
                case BerechnungsTarget.VORSCHLAG3:
                    return mitarbeiter.getEntgeltumwandlungV3() / 12;
                case BerechnungsTarget.ANGEBOT:
                    switch (mitarbeiter.getVorgabeAngebot())
                    {
                        case VorgabeAngebote.VORSCHLAG1:
                            return mitarbeiter.getEntgeltumwandlungV1() / 12;
                        case VorgabeAngebote.VORSCHLAG2:
                            return mitarbeiter.getEntgeltumwandlungV2() / 12;
                        case VorgabeAngebote.VORSCHLAG3:
                            return mitarbeiter.getEntgeltumwandlungV3() / 12;
                        default:
                            return mitarbeiter.getEntgeltumwandlungV1() / 12;
                    }
                default:
                    return 0M;
            }
        }

        public decimal getBAVGesamtbeitrag363Bestand()
        {
            // Both addends return 0M in this class, so the total is 0. The same holds for the UKDZ
            // total below.
            return getBAVBeitragAG363Bestand() + getBAVBeitragAN363Bestand();
        }

        public decimal getBAVGesamtbeitragUKDZBestand()
        {
            return getBAVBeitragAGUKDZBestand() + getBAVBeitragANUKDZBestand();
        }

        public bool isInvestitionErsparnisVL()
        {
            return mitarbeiter.isInvestitionErsparnisVL();
        }

        public bool isAGBeitragSVErsparnis()
        {
            return mitarbeiter.isAGBeitragSVErsparnis();
        }

        public IInputSozialversicherung getInputSozialversicherung()
        {
            // A new adapter is built on each call for the year of getBerechnungsDatum, so state
            // set on one returned object is not seen through the next call.
            return new Sozialversicherung.InputSozialversicherungVALNENO(mitarbeiter, getBerechnungsDatum().getYear(), false);
        }

        public ZaldeNor.Lohnsteuer.Input.ILohnsteuerInput getInputLohnsteuer()
        {
            // Passes false, so the returned adapter takes its gross from setBruttoeinkommen rather
            // than from the salary. Like the SV input, every call gives a fresh object.
            return new InputLohnsteuerVALNENO(mitarbeiter, false);
        }

        public bool isVLUmwandlung()
        {
            return mitarbeiter.isUmwandlungVL();
        }

        public decimal getVLBeitragANVorgabeVorUmwandlung()
        {
            // With NUTZE_VL_ZUSCHUSS_FUER_BAV, the employer VL amount is added to the employee's
            // own amount, e.g. 40 + 26 = 66. Any other setting returns the employee amount alone.
            if (mitarbeiter.getVLUmwidmung() == VLUmwidmung.NUTZE_VL_ZUSCHUSS_FUER_BAV)
            {
                return mitarbeiter.getLohndaten().getVLBeitragArbeitnehmer() + getVLBeitragAGVorgabe();
            }
            return mitarbeiter.getLohndaten().getVLBeitragArbeitnehmer();
        }

        public decimal getVLBeitragANVorgabeNachUmwandlung()
        {
            if (mitarbeiter.getVLUmwidmung() == VLUmwidmung.NUTZE_VL_ZUSCHUSS_FUER_BAV)
            {
                // After conversion, the first-time employer amount is added as well, e.g. 40 + 26
                // + 10 = 76, again only for NUTZE_VL_ZUSCHUSS_FUER_BAV.
                return mitarbeiter.getLohndaten().getVLBeitragArbeitnehmer() + getVLBeitragAGVorgabe() + getVLBeitragAGVorgabeErstbezug();
            }
            return mitarbeiter.getLohndaten().getVLBeitragArbeitnehmer();
        }

        public Rententyp getRententyp()
        {
            return this.rententyp;
        }

        public decimal getVLBeitragAGVorgabe()
        {
            return mitarbeiter.getLohndaten().getVLBeitragArbeitgeber();
        }

        public decimal getVLBeitragAGVorgabeErstbezug()
        {
            return mitarbeiter.getLohndaten().getVLBeitragArbeitgeberErstbezug();
        }

        public bool isBestehendeVL()
        {
            return mitarbeiter.getLohndaten().isBestehendeVL();
        }

        /// <summary>
        /// This and the following virtual members can be overridden by a derived class. Here the
        /// four PG100 and instead-of-VL amounts are fixed at 0.
        /// </summary>
        public virtual decimal getAGBeitragFix()
        {
            return mitarbeiter.getFixerArbeitgeberzuschuss();
        }

        public virtual decimal getArbeitgeberBeitragStattVL()
        {
            return 0M;
        }

        public virtual decimal getArbeitgeberBeitragStattVLErstbezug()
        {
            return 0M;
        }

        public virtual decimal getUebertragBeitragAGAufPG100()
        {
            return 0M;
        }

        public virtual decimal getUebertragVLBeitragAGAufPG100()
        {
            return 0M;
        }

        public virtual decimal getUebertragVLBeitragAGErstbezugAufPG100()
        {
            return 0M;
        }

        public ProzentAGZuschussArt getAGBeitragProzentArt()
        {
            return mitarbeiter.getProzentAGZuschussArt();
        }

        public decimal getAGBeitragProzentVorgabe()
        {
            return mitarbeiter.getArbeitgeberzuschussInProzent();
        }

        public decimal getAGBeitragParagraph100()
        {
            return 0M;
        }

        public bool isAzubi()
        {
            // Fixed false, so the trainee case never applies to inputs built by this class.
            return false;
        }

        public decimal getSVBruttoVorgabe()
        {
            return mitarbeiter.getLohndaten().getSVBrutto();
        }

        public decimal getSteuerBruttoVorgabe()
        {
            return mitarbeiter.getLohndaten().getSteuerBrutto();
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return mitarbeiter.getKrankenversicherung();
        }

        public decimal getProduktbeitragVorgabe()
        {
            // The product contribution and the net conversion below both reuse the selected
            // monthly gross conversion amount.
            return this.getBruttoumwandlungVorgabe();
        }

        public decimal getNettoumwandlungVorgabe()
        {
            return this.getBruttoumwandlungVorgabe();
        }

        public decimal getBruttogehalt()
        {
            // Only the salary is divided by 12. The Lohndaten gross and other amounts below are
            // passed through without conversion.
            return mitarbeiter.getBruttogehalt() / 12;
        }

        public decimal getSonstigeBruttoBezuege()
        {
            return mitarbeiter.getLohndaten().getSonstigeBruttoBezuege();
        }

        public decimal getSonstigeBruttoBezuegeGB()
        {
            return mitarbeiter.getLohndaten().getSonstigeBruttoBezuegeGB();
        }

        public decimal getSonstigeBruttoBezuegeSV()
        {
            return mitarbeiter.getLohndaten().getSonstigeBruttoBezuegeSV();
        }

        public decimal getSonstigeBruttoBezuegeSteuer()
        {
            return mitarbeiter.getLohndaten().getSonstigeBruttoBezuegeSteuer();
        }

        public decimal getSonstigeNettoAbzuege()
        {
            return mitarbeiter.getLohndaten().getSonstigeNettoAbzuege();
        }

        public decimal getSonstigeNettoBezuege()
        {
            return mitarbeiter.getLohndaten().getSonstigeNettoBezuege();
        }

        public decimal getBAVBeitragAG363Bestand()
        {
            // All existing-contract contributions in this class are 0.
            return 0M;
        }

        public decimal getBAVBeitragAG100Bestand()
        {
            return 0M;
        }

        public decimal getBAVBeitragAN363Bestand()
        {
            return 0M;
        }

        public decimal getBAVBeitragAGUKDZBestand()
        {
            return 0M;
        }

        public decimal getBAVBeitragANUKDZBestand()
        {
            return 0M;
        }

        public bool isSVBruttoAnpassen()
        {
            return mitarbeiter.getLohndaten().isSVBruttoAnpassen();
        }

        public bool isSteuerBruttoAnpassen()
        {
            return mitarbeiter.getLohndaten().isSteuerBruttoAnpassen();
        }

        public bool isBegrenzungBAVAGZuschussProzent()
        {
            // Read from the global application settings on each call, not from the employee.
            return Common_Base.Config.ConfigManager.getInstance().getApplicationSettings().isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
        }

        public decimal getBBGGKV()
        {
            // A new KernparameterSVUtil is built on each call from the calculation year and three
            // growth rates from the user presets. The same construction is repeated in getBBGGRV
            // and in both allowance getters, so any change to its arguments must be made in all
            // four.
            ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil utils = new ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil(this.getBerechnungsDatum().getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return utils.getBBGGKV();
        }

        public decimal getBBGGRV()
        {
            ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil utils = new ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil(this.getBerechnungsDatum().getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // Unlike the GKV limit, this value is looked up for the employee's Bundesland.
            return utils.getBBGGRV(mitarbeiter.getBundesland());
        }

        public decimal getMinijobgrenze()
        {
            // Taken directly from the year's core parameters, without the user growth rates.
            return ZaldeNor.Sozialversicherung.Input.Base.KernparameterSV.getKernparameter(getBerechnungsDatum().getYear()).getMinijobgrenze();
        }

        public decimal getFreibetragSV()
        {
            ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil utils = new ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil(this.getBerechnungsDatum().getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return utils.getFreibetrag363();
        }

        public decimal getFreibetragSteuer()
        {
            ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil utils = new ZaldeNor.Sozialversicherung.Input.Base.KernparameterSVUtil(this.getBerechnungsDatum().getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            decimal freibetrag363 = utils.getFreibetrag363();
            // Adds a twelfth of the year's additional tax allowance to the SV amount, e.g. 100
            // from the helper plus 1,200 / 12 gives 200.
            freibetrag363 += ZaldeNor.Steuer.Input.Kernparameter.KernparameterST.getKernparameter(getBerechnungsDatum().getYear()).getZusaetzlicherFB363() / 12;
            return freibetrag363;
        }

        public VLUmwidmung getVLUmwidmung()
        {
            return mitarbeiter.getVLUmwidmung();
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            // Fixed values that do not depend on the employee, as is the mandatory-insurance value
            // below.
            return Berufsgruppe.NACH_STEUERN_BESTEUERT;
        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            return Pflichtversorgung.NICHTPFLICHTVERS_TARIF;
        }
    }
}
