/*
 * Supplies the `IInputBAV` values for one representative employee group in the employer-side
 * calculation. The constructor captures amounts and flags once. Getters either return those
 * values, return fixed constants (zero, false or a fixed enum member), or derive amounts from the
 * two VL flags. `beitragANAusVL` and `beitragAGStattVL` decide whether VL money is rededicated,
 * and that choice feeds both the employee VL amounts and the fixed employer contribution.
 * Social-insurance and wage-tax inputs are built anew on each call from the customer, the stored
 * gross and the calculation date. Contribution ceilings and allowances come from a
 * `KernparameterSVUtil` built per call from the new-customer presets.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Input;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;
using ZaldeNor.Lohnsteuer.Input;
using Common_Base.Config;
using Common_Core.UserConfig;
using ZaldeNor.Sozialversicherung.Input.Base;


namespace Tool_Core.BAVArbG.Service.Input.BAV
{
    public class InputBAV_BAVARGB : IInputBAV
    {

        private readonly decimal agBeitragFix;
        private readonly decimal agBeitragParagraph100;
        private readonly decimal agBeitragProzentVorgabe;
        private readonly decimal agZuschussFix;
        private readonly decimal bruttogehalt;
        private readonly decimal bruttoumwandlungVorgabe;
        private readonly Kunde kunde;
        private readonly decimal umlageU1;
        private readonly decimal umlageU2;
        private readonly decimal umlageU3;
        private readonly decimal vlArbeitgeber;
        private readonly decimal vlArbeitgeberErstbezug;
        private readonly decimal vlArbeitnehmer;
        private readonly bool beitragANAusVL;
        private readonly bool beitragAGStattVL;
        private readonly bool foerderungAGParagraph100;
        private readonly decimal uebertragVLBeitragAGAufPG100;
        /// <summary>
        /// The constructor is the only one and always assigns this field, so the `Bestehend`
        /// initializer never survives construction.
        /// </summary>
        private readonly Rententyp rententyp = Rententyp.Bestehend;

        /// <summary>
        /// Stores every argument unchanged, with no validation. Most parameters are decimals in a
        /// long positional list, so swapped arguments still compile; callers must keep this exact
        /// order.
        /// </summary>
        public InputBAV_BAVARGB(
            Kunde kunde1,
            decimal agBeitragProzentVorgabe1, 
            decimal bruttogehalt1,
            decimal bruttoumwandlungVorgabe1,
            decimal umlageU11,
            decimal umlageU21,
            decimal umlageU31,
            decimal vlArbeitnehmer1,
            decimal vlArbeitgeber1,
            decimal vlArbeitgeberErstbezug1,
            decimal agZuschussFix1,
            decimal agBeitragFix1,
            decimal agBeitragParagraph100_1,
            decimal uebertragVLBeitragAGAufPG100_1,
            bool beitragANAusVL1,
            bool beitragAGStattVL1,
            bool foerderungAGParagraph100_1,
            Rententyp rententyp1
            )
        {
            this.kunde = kunde1;
            this.agBeitragProzentVorgabe = agBeitragProzentVorgabe1;
            this.bruttogehalt = bruttogehalt1;
            this.bruttoumwandlungVorgabe = bruttoumwandlungVorgabe1;
            this.umlageU1 = umlageU11;
            this.umlageU2 = umlageU21;
            this.umlageU3 = umlageU31;
            this.vlArbeitnehmer = vlArbeitnehmer1;
            this.vlArbeitgeber = vlArbeitgeber1;
            this.vlArbeitgeberErstbezug = vlArbeitgeberErstbezug1;
            this.agZuschussFix = agZuschussFix1;
            this.agBeitragFix = agBeitragFix1;
            this.agBeitragParagraph100 = agBeitragParagraph100_1;
            this.uebertragVLBeitragAGAufPG100 = uebertragVLBeitragAGAufPG100_1;
            this.beitragANAusVL = beitragANAusVL1;
            this.beitragAGStattVL = beitragAGStattVL1;
            this.foerderungAGParagraph100 = foerderungAGParagraph100_1;
            this.rententyp = rententyp1;

        }

        /// <summary>
        /// Reads the date from the global application context on every call. Every year-dependent
        /// getter below goes through here, so they all follow the context's current date.
        /// </summary>
        public DateTimeJN getBerechnungsDatum()
        {
            Common_Base.Application.Interfaces.IAppContext applicationContext = AppContextProvider.getApplicationContext();
            return applicationContext.getBerechnungsdatum();
        }

        /// <summary>
        /// Always reports gross conversion, so the calculation takes its amount from
        /// `getBruttoumwandlungVorgabe` rather than from the net or product presets, which return
        /// zero.
        /// </summary>
        public Beitragsvorgabe? getBeitragsvorgabe()
        {
            return Beitragsvorgabe.Bruttoumwandlung;
        }

        public decimal getBruttoumwandlungVorgabe()
        {
            return bruttoumwandlungVorgabe;

        }

        public decimal getBAVGesamtbeitrag363Bestand()
        {
            return 0m;
        }

        public decimal getBAVGesamtbeitragUKDZBestand()
        {
            return 0m;
        }

        public bool isInvestitionErsparnisVL()
        {
            return false;
        }

        public bool isAGBeitragSVErsparnis()
        {
            return false;
        }

        public IInputSozialversicherung getInputSozialversicherung()
        {
           // Creates a new social-insurance input on each call, using the year of the calculation
           // date and passing false for the default-gross flag.
           return new Service.Input.Sozialversicherung.InputSozialversicherungBAVARGB( kunde, this.getBerechnungsDatum().getYear(), false, bruttogehalt, umlageU1, umlageU2, umlageU3 );
        }

        public ILohnsteuerInput getInputLohnsteuer()
        {
            // Passes false for `useDefaultBrutto`, so the wage-tax input returns whatever is given
            // to its `setBruttoeinkommen` rather than this stored gross.
            return new Service.Input.Lohnsteuer.InputLohnsteuerBAVARGB( kunde, getBerechnungsDatum(), false, bruttogehalt );
        }

        public bool isVLUmwandlung()
        {
            if ( beitragANAusVL)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// With rededication, the employer VL is added to the employee share. For example, employee
        /// 20 plus employer 6.65 gives 26.65; without rededication the result is 20.
        /// </summary>
        public decimal getVLBeitragANVorgabeVorUmwandlung()
        {
            if ( getVLUmwidmung() == VLUmwidmung.Umwidmung )
            {
                return vlArbeitnehmer + vlArbeitgeber;

            }
            return vlArbeitnehmer;

        }

        /// <summary>
        /// Adds the first-time employer VL on top of both VL amounts. That amount is nonzero only
        /// under the conditions checked in `getVLBeitragAGVorgabeErstbezug`.
        /// </summary>
        public decimal getVLBeitragANVorgabeNachUmwandlung()
        {
            if (getVLUmwidmung() == VLUmwidmung.Umwidmung)
            {
                return vlArbeitnehmer + vlArbeitgeber + getVLBeitragAGVorgabeErstbezug();

            }
            return vlArbeitnehmer;
        }

        public Rententyp getRententyp( )
        {
            return rententyp;
        }

        public decimal getVLBeitragAGVorgabe()
        {
            return vlArbeitgeber;
        }

        /// <summary>
        /// Returns the first-time amount only when all four conditions hold: `beitragANAusVL` is
        /// set, neither VL amount is positive, and the pension type is neither `Zahlend` nor
        /// `BestehendAlsZahlend`. For example, with both VL amounts 0, the flag set and type
        /// `Bestehend`, the result is `vlArbeitgeberErstbezug`; with employee VL 10, it is 0.
        /// </summary>
        public decimal getVLBeitragAGVorgabeErstbezug()
        {
            if (isVLUmwandlung() && !isBestehendeVL() && getRententyp() != Rententyp.Zahlend && getRententyp() != Rententyp.BestehendAlsZahlend)
            {
                return vlArbeitgeberErstbezug;
            }
            return 0m;
            
        }

        public bool isBestehendeVL()
        {
            // Only positive amounts count, so zero or negative VL values both mean no existing VL.
            if ( vlArbeitnehmer > 0m || vlArbeitgeber  > 0m)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

       


        public virtual decimal getAGBeitragFix()
        {
            // Sums five parts. Both first-time parts go through `getVLBeitragAGVorgabeErstbezug`,
            // so the first one is nonzero only when `beitragANAusVL` is set as well as
            // `beitragAGStattVL`. Example: fixed subsidy 10, fixed contribution 20,
            // `beitragAGStattVL` set, employee VL 40, percentage 0.15, no first-time amount: 10 +
            // 20 + 6 = 36.
            return agZuschussFix + agBeitragFix + getArbeitgeberBeitragStattVLErstbezug() + getArbeitnehmerBeitragAusVLErstbezug() + getArbeitgeberBeitragProzentAnteilVLArbeitnehmer();
        }

        public virtual decimal getArbeitgeberBeitragStattVL()
        {
            decimal result = 0m;
            // When the employer pays instead of VL, both VL amounts are returned as one sum;
            // otherwise the result stays 0.
            if ( beitragAGStattVL )
            {
                result = vlArbeitgeber + vlArbeitnehmer;

            }
            return result;
        }

        public virtual decimal getArbeitgeberBeitragStattVLErstbezug()
        {
            decimal result = 0m;
            if (beitragAGStattVL)
            {
                result = getVLBeitragAGVorgabeErstbezug();

            }
            return result;
        }

        private decimal getArbeitnehmerBeitragAusVLErstbezug()
        {
            decimal result = 0m;
            if (beitragANAusVL)
            {
                result = getVLBeitragAGVorgabeErstbezug();

            }
            return result;
        }

        private decimal getArbeitgeberBeitragProzentAnteilVLArbeitnehmer()
        {
            decimal result = 0m;
            if (beitragAGStattVL)
            {
                // The percentage is used as a plain multiplier, so a value of 0.15 on employee VL
                // 40 yields 6.
                result = vlArbeitnehmer * getAGBeitragProzentVorgabe();

            }
            return result;
        }

        public virtual decimal getAGBeitragProzentVorgabe()
        {
            return agBeitragProzentVorgabe;
        }

        public virtual decimal getAGBeitragParagraph100()
        {
            return agBeitragParagraph100;
        }

        public virtual decimal getUebertragBeitragAGAufPG100()
        {
            // Always zero here, while the VL-specific transfer below returns the amount handed in
            // by the constructor.
            return 0m;
        }

         public virtual decimal getUebertragVLBeitragAGAufPG100()
         {
             return uebertragVLBeitragAGAufPG100;
         }

         public virtual decimal getUebertragVLBeitragAGErstbezugAufPG100()
         {
             return 0m;
         }

        public ProzentAGZuschussArt getAGBeitragProzentArt()
        {
            return ProzentAGZuschussArt.VerdienstUnter363 ;
        }

        public bool isAzubi()
        {
            return false;
        }

        public  decimal getSVBruttoVorgabe()
        {
            return 0m;
        }

        public decimal getSteuerBruttoVorgabe()
        {
            return 0m;
        }

        public Krankenversicherung getStatusKrankenversicherung()
        {
            return Krankenversicherung.GKV;
        }

        public decimal getProduktbeitragVorgabe()
        {
            return 0m;
        }

        public decimal getNettoumwandlungVorgabe()
        {
            return 0;
        }

        

        public decimal getBruttogehalt()
        {
            return bruttogehalt;
        }

        public decimal getSonstigeBruttoBezuegeGB()
        {
            return 0m;
        }

        public decimal getSonstigeBruttoBezuegeSV()
        {
            return 0m;
        }

        public decimal getSonstigeBruttoBezuegeSteuer()
        {
            return 0m;
        }

        public decimal getSonstigeNettoAbzuege()
        {
            return 0m;
        }

        public decimal getSonstigeNettoBezuege()
        {
            return 0m;
        }

        public decimal getBAVBeitragAG363Bestand()
        {
            return 0m;
        }

        public decimal getBAVBeitragAG100Bestand()
        {
            return 0m;
        }

        public decimal getBAVBeitragAN363Bestand()
        {
            return 0m;
        }

        public decimal getBAVBeitragAGUKDZBestand()
        {
            return 0m;
        }

        public decimal getBAVBeitragANUKDZBestand()
        {
            return 0m;
        }



        public bool isSVBruttoAnpassen() 
        {
            return false;
        }

        public bool isSteuerBruttoAnpassen() {
            return false;
        }

        public bool isBegrenzungBAVAGZuschussProzent()
        {
            // Either the customer's scenario setting or the global application setting alone is
            // enough to turn the limit on.
            return kunde.getSzenario().getBAVAGDaten().isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag() || ConfigManager.getInstance().getApplicationSettings().isBegrenzungBAVAGZuschussProzentAufMaxSVBeitrag();
        }

        public decimal getBBGGKV()
        {
            
            // The same four-argument construction appears in the BBG GKV, BBG GRV and both
            // allowance getters, each time reading the growth rates from the new-customer presets.
            // A change to these arguments has to be made in all four places to keep the methods
            // consistent.
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getBerechnungsDatum().getYear(), 
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), 
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), 
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest() ) ;
            return kernparameterSVUtil.getBBGGKV();
        }

        public decimal getBBGGRV()
        {

            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getBerechnungsDatum().getYear(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // Unlike the GKV ceiling, this one depends on the customer's federal state.
            return kernparameterSVUtil.getBBGGRV(kunde.getBundesland());
        }


       public decimal getMinijobgrenze()
        {

            // Read straight from the year's core parameters, without the growth rates from the
            // user presets.
            return KernparameterSV.getKernparameter(getBerechnungsDatum().getYear()).getMinijobgrenze();
        }

       public decimal getFreibetragSV()
       {

           KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getBerechnungsDatum().getYear(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
           return kernparameterSVUtil.getFreibetrag363();
       }

       public decimal getFreibetragSteuer()
       {
           KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getBerechnungsDatum().getYear(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
           // Doubles the social-insurance allowance; an allowance of 100 gives 200.
           return kernparameterSVUtil.getFreibetrag363()*2m;
       }

       public decimal getSonstigeBruttoBezuege()
       {
           return 0m;
       }

       public VLUmwidmung getVLUmwidmung()
       {
           // Either flag alone turns on rededication, and that result changes the VL getters
           // above.
           if ( beitragAGStattVL  || beitragANAusVL)
           {
               return VLUmwidmung.Umwidmung;
           }
           else
           {
               return VLUmwidmung.Keine;
           }
       }


        /// <summary>
        /// Fixed for every customer, independent of any stored value.
        /// </summary>
        public Berufsgruppe? getBerufsgruppe()
        {
            return Berufsgruppe.Gewerblich;
        }

        public Pflichtversorgung? getPflichtversorgung()
        {
            return Pflichtversorgung.Anwalt;
        }




    }
}
