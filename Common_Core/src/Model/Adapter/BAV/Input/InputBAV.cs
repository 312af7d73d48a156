/*
 * Supplies the inputs of a company pension calculation for one person of a customer, chosen by
 * vipa, through the IInputBAV getters. The constructor keeps the caller's fixed values and fetches
 * the existing contributions for the calculation year once from ModulBAV. It also builds a
 * KernparameterSVUtil from that year and three growth rates in the user's new-customer defaults.
 * Most other getters read the customer's scenario, person, wage and social-insurance data again on
 * every call, so they reflect later changes to the customer, while the cached contributions and
 * caller values do not. The employer subsidy getters return a value only for pension types in the
 * scenario's subsidy list, and the VL getters depend on the scenario's VLUmwidmung setting.
 */
using System;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using Common_Core.UserConfig;
using EvraRia.Util;
using ZaldeNor.Lohnsteuer.Input;
using ZaldeNor.Sozialversicherung.Input;
using Common_Core.Model.Adapter.Lohnsteuer;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;
using Common_Core.Module;
using ZaldeNor.Sozialversicherung.Input.Base;



namespace Common_Core.Model.Adapter.BAV.Input
{
    public class InputBAV : IInputBAV
    {

        /// <summary>
        /// Fixed employer subsidy from the caller; getAGBeitragFix returns it only for pension
        /// types in the scenario's subsidy list.
        /// </summary>
        private readonly decimal agZuschuss;
        /// <summary>
        /// Caller's amount returned by getAGBeitragParagraph100, under the same pension-type check
        /// as agZuschuss.
        /// </summary>
        private readonly decimal agZuschussParagraph100;
        private readonly Common_Base_Calc.Types.Enums.Beitragsvorgabe? beitragsvorgabe;
        private readonly DateTimeJN berechnungsdatum;
        private readonly Kunde kunde;
        /// <summary>
        /// This and produktbeitragVorgegeben are returned unchanged by their getters, whereas
        /// getBruttoumwandlungVorgabe divides its scenario value by 12.
        /// </summary>
        private readonly decimal nettoVorgegeben;
        private readonly decimal produktbeitragVorgegeben;
        private readonly Common_Base_Calc.Types.Enums.Rententyp rententyp;
        private readonly VIPA vipa;

        // gesetzte Werte
        private readonly decimal bavBeitrag40b;
        /// <summary>
        /// These five fields hold a twelfth of the value ModulBAV returns for the calculation year,
        /// while bavBeitrag40b above is kept undivided.
        /// </summary>
        private readonly decimal bavBeitragAG363Bestand;
        private readonly decimal bavBeitragAG100Bestand;
        private readonly decimal bavBeitragAGUKDZBestand;
        private readonly decimal bavBeitragAN363Bestand;
        private readonly decimal bavBeitragANUKDZBestand;

        /// <summary>
        /// Built once in the constructor; supplies the contribution ceilings and the allowance used
        /// by getBBGGKV, getBBGGRV, getFreibetragSV and getFreibetragSteuer.
        /// </summary>
        private readonly KernparameterSVUtil kernparameterSVUtil;

        public InputBAV(Kunde kunde, VIPA vipa, DateTimeJN berechnungsdatum,
                        Common_Base_Calc.Types.Enums.Beitragsvorgabe? beitragsvorgabe,
                        Common_Base_Calc.Types.Enums.Rententyp rententyp,
                        decimal produktbeitragVorgegeben, decimal nettoVorgegeben, decimal agZuschuss, decimal agZuschussParagraph100)
        {
            this.kunde = kunde;
            this.vipa = vipa;
            this.berechnungsdatum = berechnungsdatum;
            this.beitragsvorgabe = beitragsvorgabe;
            this.rententyp = rententyp;
            this.produktbeitragVorgegeben = produktbeitragVorgegeben;
            this.nettoVorgegeben = nettoVorgegeben;
            this.agZuschuss = agZuschuss;
            this.agZuschussParagraph100 = agZuschussParagraph100;


            // Each call receives the calculation year and its result is divided by 12, e.g. 2400
            // becomes 200; later changes to the customer's pension data are not picked up by this
            // instance.
            bavBeitragAG363Bestand = ModulBAV.getBAVBeitrag363_AG(kunde, vipa, berechnungsdatum.getYear()) / 12;
            bavBeitragAG100Bestand = ModulBAV.getBAVBeitrag100_AG(kunde, vipa, berechnungsdatum.getYear()) / 12;
            bavBeitragAN363Bestand = ModulBAV.getBAVBeitrag363_AN(kunde, vipa, berechnungsdatum.getYear()) / 12;
            bavBeitragAGUKDZBestand = ModulBAV.getBAVBeitragUKDZ_AG(kunde, vipa, berechnungsdatum.getYear()) / 12;
            bavBeitragANUKDZBestand = ModulBAV.getBAVBeitragUKDZ_AN(kunde, vipa, berechnungsdatum.getYear()) / 12;
            // Not divided by 12: getFreibetragSteuer subtracts it from twelve times the allowance,
            // so it has to stay on that scale.
            bavBeitrag40b = ModulBAV.getBAVBeitrag40b(kunde, vipa, berechnungsdatum.getYear());

            // Must run after berechnungsdatum is assigned, because getBerechnungsDatum reads that
            // field; the three growth rates are read from the UserConfigManager singleton once, at
            // construction.
            kernparameterSVUtil = new KernparameterSVUtil(getBerechnungsDatum().getYear(),
                                                          UserConfigManager.getInstance()
                                                                           .getVoreinstellungenNeuKunden()
                                                                           .getAllgemeineDaten()
                                                                           .getSteigerungBBGGRVWest(),
                                                          UserConfigManager.getInstance()
                                                                           .getVoreinstellungenNeuKunden()
                                                                           .getAllgemeineDaten()
                                                                           .getSteigerungBBGGRVOst(),
                                                          UserConfigManager.getInstance()
                                                                           .getVoreinstellungenNeuKunden()
                                                                           .getAllgemeineDaten()
                                                                           .getSteigerungBezugsgroesseGKVWest());
        }


        public DateTimeJN getBerechnungsDatum()
        {
            return berechnungsdatum;
        }

        public Common_Base_Calc.Types.Enums.Beitragsvorgabe? getBeitragsvorgabe()
        {
            return beitragsvorgabe;
        }

        public decimal getBruttoumwandlungVorgabe()
        {
            // Divides the scenario's conversion amount by 12 on every call, e.g. 1200 gives 100.
            return kunde.getSzenario().getBAVAGDaten(vipa).getEntgeltumwandlungVorgegeben() / 12;
        }

        public decimal getBAVGesamtbeitrag363Bestand()
        {
            // Sums the two cached amounts, so the total stays fixed for the life of the object;
            // the UKDZ total below works the same way.
            return getBAVBeitragAG363Bestand() + getBAVBeitragAN363Bestand();
        }

        public decimal getBAVGesamtbeitragUKDZBestand()
        {
            return getBAVBeitragAGUKDZBestand() + getBAVBeitragANUKDZBestand();
        }

        public bool isInvestitionErsparnisVL()
        {
            return kunde.getSzenario().getBAVAGDaten(vipa).isInvestitionErsparnisVL();
        }

        public bool isAGBeitragSVErsparnis()
        {
            return kunde.getSzenario().getBAVAGDaten(vipa).isWeitergabeAGSVErsparnis();
        }

        public IInputSozialversicherung getInputSozialversicherung()
        {
            // A new instance is built on each call, given only the calculation year rather than
            // the full date.
            return new InputSozialversicherung(kunde, vipa, berechnungsdatum.getYear(), 0);
        }


        public ILohnsteuerInput getInputLohnsteuer()
        {
            // New instance per call, built with the full calculation date and monthly payment
            // mode.
            return new InputLohnsteuer(kunde, vipa, berechnungsdatum, Zahlungsweise.MONATLICH, false);
        }

        public bool isVLUmwandlung()
        {
            return kunde.getSzenario().getBAVAGDaten(vipa).isVLUmwandlung();
        }

        public decimal getVLBeitragANVorgabeVorUmwandlung()
        {
            // Only when the scenario sets VLUmwidmung to UMGEWIDMET_IN_BAV is the employer VL
            // amount taken as the employee's amount; any other setting yields 0.
            if (kunde.getSzenario().getBAVAGDaten(vipa).getVLUmwidmung() == VLUmwidmung.UMGEWIDMET_IN_BAV)
            {
                return getVLBeitragAGVorgabe();
            }

            return 0;
        }

        public decimal getVLBeitragANVorgabeNachUmwandlung()
        {
            if (kunde.getSzenario().getBAVAGDaten(vipa).getVLUmwidmung() == VLUmwidmung.UMGEWIDMET_IN_BAV)
            {
                // Adds the first-time amount, which getVLBeitragAGVorgabeErstbezug sets to 0
                // unless its own conditions hold; e.g. with existing VL this is 40 plus 0, so 40.
                return getVLBeitragAGVorgabe() + getVLBeitragAGVorgabeErstbezug();
            }

            return 0;
        }

        public Common_Base_Calc.Types.Enums.Rententyp getRententyp()
        {
            return rententyp;
        }

        public decimal getVLBeitragAGVorgabe()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getVLBeitragArbeitgeber();
        }

        public decimal getVLBeitragAGVorgabeErstbezug()
        {
            // The first-time amount applies only when VL conversion is on, no VL exists yet and
            // the pension type is neither AAN nor PAN; every other case returns 0.
            if (isVLUmwandlung() && !isBestehendeVL() && getRententyp() != Common_Base_Calc.Types.Enums.Rententyp.AAN &&
                getRententyp() != Common_Base_Calc.Types.Enums.Rententyp.PAN)
            {
                return kunde.getPerson(vipa)
                            .getLohndaten()
                            .getVLBeitragArbeitgeberErstbezug();
            }

            return 0;
        }

        public bool isBestehendeVL()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .isBestehendeVL();
        }

        public virtual decimal getAGBeitragFix()
        {
            // Returns agZuschuss only if the scenario's list of pension types with employer
            // subsidy contains this instance's rententyp, else 0; getAGBeitragProzentVorgabe and
            // getAGBeitragParagraph100 apply the same check.
            if (!kunde.getSzenario().getBAVAGDaten(vipa)
                      .getRententypenMitAGZuschuss()
                      .contains(rententyp))
            {
                return 0;
            }

            return agZuschuss;
        }

        /// <summary>
        /// Virtual so a derived class can supply an amount; here it and the following virtual
        /// transfer getters return 0.
        /// </summary>
        public virtual decimal getArbeitgeberBeitragStattVL()
        {
            return 0;
        }


        public virtual decimal getArbeitgeberBeitragStattVLErstbezug()
        {
            return 0;
        }

		public virtual decimal getUebertragBeitragAGAufPG100()
        {
            return 0;
        }

        public virtual decimal getUebertragVLBeitragAGAufPG100()
        {
            return 0;
        }

        public virtual decimal getUebertragVLBeitragAGErstbezugAufPG100()
        {
            return 0;
        }
            
        public ProzentAGZuschussArt getAGBeitragProzentArt()
        {
            // Reports the percentage as a share of the salary conversion in every case, regardless
            // of the scenario.
            return ProzentAGZuschussArt.PROZENTANTEIL_ENTGELTUMWANDLUNG;
        }

        public decimal getAGBeitragProzentVorgabe()
        {
            if (!kunde.getSzenario().getBAVAGDaten(vipa)
                      .getRententypenMitAGZuschuss()
                      .contains(rententyp))
            {
                return 0;
            }

            // The percentage is read from the scenario on each call, not taken from the
            // constructor arguments.
            return kunde.getSzenario().getBAVAGDaten(vipa)
                        .getProzentualerArbeitgeberZuschussEntgeltumwandlung();
        }

        public decimal getAGBeitragParagraph100()
        {
            if (!kunde.getSzenario().getBAVAGDaten(vipa)
                      .getRententypenMitAGZuschuss()
                      .contains(rententyp))
            {
                return 0;
            }

            return agZuschussParagraph100;
        }

        public bool isAzubi()
        {
            return kunde.getPerson(vipa)
                        .getBerufsgruppe() == Berufsgruppe.AZUBI;
        }

        public decimal getSVBruttoVorgabe()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSVBrutto();
        }

        public decimal getSteuerBruttoVorgabe()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSteuerBrutto();
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return kunde.getPerson(vipa)
                        .getSozialversicherungsdaten()
                        .getStatusKrankenversicherung();
        }

        public decimal getProduktbeitragVorgabe()
        {
            return produktbeitragVorgegeben;
        }

        public decimal getNettoumwandlungVorgabe()
        {
            return nettoVorgegeben;
        }

        public decimal getBruttogehalt()
        {
            // Reads salary income for the span from the application context's calculation year to
            // one year past this instance's year; the start year comes from the application
            // context, not from berechnungsdatum.
            Einkommen einkommen = ModulEinkommen.getEinkommen(Einkommensart.GEHALT,
                                                                          kunde.getPerson(vipa),
                                                                          AppContextProvider
                                                                              .getApplicationContext()
                                                                              .getBerechnungsdatum()
                                                                              .getYear(),
                                                                          getBerechnungsDatum().getYear() + 1);

            // Rounds the yearly amount for the calculation year, divides it by 12 and rounds
            // again, e.g. 36000 becomes 3000.
            return MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(einkommen.getBetragJahrI(getBerechnungsDatum()
                                                                                                      .getYear())) /
                                            (decimal)12.000);
        }

        public decimal getSonstigeBruttoBezuegeGB()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSonstigeBruttoBezuegeGB();
        }

        public decimal getSonstigeBruttoBezuegeSV()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSonstigeBruttoBezuegeSV();
        }

        public decimal getSonstigeBruttoBezuegeSteuer()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSonstigeBruttoBezuegeSteuer();
        }

        public decimal getSonstigeNettoAbzuege()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSonstigeNettoAbzuege();
        }

        public decimal getSonstigeNettoBezuege()
        {
            return kunde.getPerson(vipa)
                        .getLohndaten()
                        .getSonstigeNettoBezuege();
        }

        public decimal getBAVBeitragAG363Bestand()
        {
            return bavBeitragAG363Bestand;
        }

        public decimal getBAVBeitragAG100Bestand()
        {
            return bavBeitragAG100Bestand;
        }

        public decimal getBAVBeitragAN363Bestand()
        {
            return bavBeitragAN363Bestand;
        }

        public decimal getBAVBeitragAGUKDZBestand()
        {
            return bavBeitragAGUKDZBestand;
        }

        public decimal getBAVBeitragANUKDZBestand()
        {
            return bavBeitragANUKDZBestand;
        }


        /// <summary>
        /// Both adjust flags are fixed to false in this class.
        /// </summary>
        public bool isSVBruttoAnpassen()
        {
            return false;
        }

        public bool isSteuerBruttoAnpassen()
        {
            return false;
        }

        public bool isBegrenzungBAVAGZuschussProzent()
        {
            // Either the scenario flag or the application-wide setting is enough to switch the
            // limit on.
            return kunde.getSzenario().getBAVAGDaten(vipa).isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag() ||
                   ConfigManager.getInstance().getApplicationSettings().isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
        }

        public decimal getBBGGKV()
        {
            return kernparameterSVUtil.getBBGGKV();
        }

        public decimal getBBGGRV()
        {
            // Unlike getBBGGKV, this ceiling also depends on kunde.getBundesland().
            return kernparameterSVUtil.getBBGGRV(kunde.getBundesland());
        }

        public decimal getMinijobgrenze()
        {
            // Taken straight from KernparameterSV for the calculation year rather than through
            // kernparameterSVUtil.
            return KernparameterSV.getKernparameter(this.getBerechnungsDatum().getYear()).getMinijobgrenze();
        }

        public decimal getFreibetragSV()
        {
            return kernparameterSVUtil.getFreibetrag363();
        }

        public decimal getFreibetragSteuer()
        {
            // Monthly allowance minus a twelfth of the 40b amount, floored at 0; with allowance
            // 100 and bavBeitrag40b 600 this is (1200 - 600) / 12 = 50, while with 1500 the
            // negative result is clamped to 0.
            decimal uk40BStdRunden = Math.Max((kernparameterSVUtil.getFreibetrag363() * (decimal) 12.0 - bavBeitrag40b) / (decimal) 12.0,
                                              (decimal) 0.0);
            // Adds the remainder to the allowance, giving 150 and 100 in the two examples; since
            // the remainder is never negative, the result is never below the allowance.
            decimal freibetragSteuer = kernparameterSVUtil.getFreibetrag363() + uk40BStdRunden;

            return freibetragSteuer;
        }

        public decimal getSonstigeBruttoBezuege()
        {
            return kunde.getPerson(vipa)
                .getLohndaten()
                .getSonstigeBruttoBezuege();
        }

        public VLUmwidmung getVLUmwidmung()
        {
            return kunde.getSzenario().getBAVAGDaten(vipa).getVLUmwidmung(); ;
        }

        public Common_Base_Calc.Types.Enums.Berufsgruppe? getBerufsgruppe()
        {
            return kunde.getPerson(vipa).getBerufsgruppe();
        }

        public Common_Base_Calc.Types.Enums.Pflichtversorgung? getPflichtversorgung()
        {
            return kunde.getPerson(vipa).getPflichtversorgung();
        }
    }
}
