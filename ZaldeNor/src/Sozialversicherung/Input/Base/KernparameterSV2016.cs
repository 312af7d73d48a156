/*
 * Supplies fixed contribution parameters through IKernparameterSV for base year 2016, month 1.
 * Every getter returns a literal and the class holds no state, so calls need no order and any
 * instance gives the same values. Integer literals such as 175, 325 and 3868 are converted
 * implicitly to decimal.
 */
namespace ZaldeNor.Sozialversicherung.Input.Base
{
    public class KernparameterSV2016 : IKernparameterSV
    {

        public int getBasisJahr() { return 2016; }

        public int getBasisMonat() { return 1; }

        public decimal getMinijobgrenze() { return 450M; }

        public decimal getMidijobgrenze() { return 850M; }

        public decimal getBBGGKV() { return 4237.50M; }

        public decimal getBBGGRV_West() { return 6200.00M; }

        public decimal getBBGGRV_Ost() { return 5400.00M; }

        public decimal getBezugsgroesse_AVRV_West() { return 2905.00M; }

        public decimal getBezugsgroesse_AVRV_Ost() { return 2520.00M; }

        public decimal getBezugsgroesse_GKVPV_West() { return 2905.00M; }

        /// <summary>
        /// The GKVPV Ost value repeats the West value 2905, while the AVRV pair above differs
        /// between West and Ost.
        /// </summary>
        public decimal getBezugsgroesse_GKVPV_Ost() { return 2905.00M; }

        public decimal getSteigerungBezugsgroesse_GKVPV_West() { return 0.00M; }

        public decimal getSteigerungBezugsgroesse_GKVPV_Ost() { return 0.00M; }

        /// <summary>
        /// 0.06M / 2 is decimal division and yields exactly 0.03, the same value the 2017 class
        /// returns as a plain literal.
        /// </summary>
        public decimal getBeitragssatzAV() { return 0.06M / 2; }

        public decimal getBeitragssatzRV() { return 0.187M; }

        public decimal getBeitragssatzAGMinijobRV() { return 0.15M; }

        public decimal getMBGMinijobRV() { return 175; }

        public decimal getBeitragssatzAGMinijobKV() { return 0.13M; }

        public decimal getBeitragssatzPV() { return 0.0235M; }

        public decimal getBeitragssatzGKV() { return 0.146M; }

        /// <summary>
        /// The AN and AG shares are 0.073 each and add up to getBeitragssatzGKV(); the reduced pair
        /// below (0.07 + 0.07) likewise adds up to getBeitragssatzGKVErmaessigt().
        /// </summary>
        public decimal getBeitragssatzGKV_AN() { return 0.146M / 2; }

        public decimal getBeitragssatzGKV_AG() { return 0.146M / 2; }

        public decimal getGeringverdienergrenze() { return 325; }

        public decimal getAnteilGKVBasistarif() { return 0.96M; }

        public decimal getBeitragssatzPVZusatzkinderlos() { return 0.0025M; }
        
        public decimal getBeitragssatzGKVErmaessigt() { return 0.140M; }

        public decimal getBeitragssatzGKVErmaessigt_AN() { return 0.07M; }

        public decimal getBeitragssatzGKVErmaessigt_AG() { return 0.07M; }

        /// <summary>
        /// These three values numerically equal one half, three quarters and one third (968.333
        /// rounded to 968.33) of the GKVPV Bezugsgroesse 2905.
        /// </summary>
        public decimal getMBG_GKVExistenzgruender() { return 1452.5M; }

        public decimal getMBG_GKVSelbstaendig() { return 2178.75M; }

        public decimal getMBG_GKVAllgemein() { return 968.33M; }

        public decimal getZusatzBeitragGKV() { return 0.011M; }

        public decimal getGleitzonenfaktor() { return 0.7547M; }

        public decimal getUmlageU3() { return 0.0012M; }
        
        public decimal getBBGGRVKnappschaft_West(){ return 7650.00M; }

        public decimal getBBGGRVKnappschaft_Ost() { return 6650.00M; }

        public decimal getBeitragssatzKnappschaftRV() { return 0.248M; }

        public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert() { return 3868; }
    }
}
