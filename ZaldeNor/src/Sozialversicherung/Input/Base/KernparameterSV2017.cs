/*
 * Supplies the 2017 set of fixed contribution parameters through IKernparameterSV, base year 2017,
 * month 1, and BaseCalculatorGKVPV2017 creates an instance of it directly. Each getter returns a
 * literal and there is no state. The layout matches the 2016 class, so the two can be compared
 * line by line.
 */
namespace ZaldeNor.Sozialversicherung.Input.Base
{
    public class KernparameterSV2017 : IKernparameterSV
    {

        public int getBasisJahr() { return 2017; }

        public int getBasisMonat() { return 1; }

        /// <summary>
        /// BaseCalculatorGKVPV2017 compares the gross with &lt;= against 450 and then 850, so 450
        /// itself still falls in the lowest band and 850 in the middle one.
        /// </summary>
        public decimal getMinijobgrenze() { return 450M; }

        public decimal getMidijobgrenze() { return 850M; }

        public decimal getBBGGKV() { return 4350; }

        public decimal getBBGGRV_West() { return 6350.00M; }

        public decimal getBBGGRV_Ost() { return 5700.00M; }

        public decimal getBezugsgroesse_AVRV_West() { return 2975.00M; }

        public decimal getBezugsgroesse_AVRV_Ost() { return 2660.00M; }

        public decimal getBezugsgroesse_GKVPV_West() { return 2975.00M; }

        public decimal getBezugsgroesse_GKVPV_Ost() { return 2975.00M; }

        public decimal getSteigerungBezugsgroesse_GKVPV_West() { return 0.00M; }

        public decimal getSteigerungBezugsgroesse_GKVPV_Ost() { return 0.00M; }

        public decimal getBeitragssatzAV() { return 0.03M; }

        public decimal getBeitragssatzRV() { return 0.187M; }

        public decimal getBeitragssatzAGMinijobRV() { return 0.15M; }

        public decimal getMBGMinijobRV() { return 175; }

        public decimal getBeitragssatzAGMinijobKV() { return 0.13M; }

        public decimal getBeitragssatzPV() { return 0.0255M; }

        public decimal getBeitragssatzGKV() { return 0.146M; }

        public decimal getBeitragssatzGKV_AN() { return 0.146M / 2; }

        public decimal getBeitragssatzGKV_AG() { return 0.146M / 2; }

        /// <summary>
        /// Both 2017 berechneAzubi methods test gross &lt;= 325, so exactly 325 still takes the
        /// low-earner branch.
        /// </summary>
        public decimal getGeringverdienergrenze() { return 325; }

        public decimal getAnteilGKVBasistarif() { return 0.96M; }

        public decimal getBeitragssatzPVZusatzkinderlos() { return 0.0025M; }
        
        public decimal getBeitragssatzGKVErmaessigt() { return 0.14M; }

        public decimal getBeitragssatzGKVErmaessigt_AN() { return 0.07M; }

        public decimal getBeitragssatzGKVErmaessigt_AG() { return 0.07M; }

        /// <summary>
        /// Numerically half, three quarters and one third (991.666 rounded to 991.67) of the GKVPV
        /// Bezugsgroesse 2975.
        /// </summary>
        public decimal getMBG_GKVExistenzgruender() { return 1487.5M; }

        public decimal getMBG_GKVSelbstaendig() { return 2231.25M; }

        public decimal getMBG_GKVAllgemein() { return 991.67M; }

        /// <summary>
        /// In BaseCalculatorGKVPV2017 this value is read only in the low-earner branch of
        /// berechneAzubi; every other KV branch uses input.getZusatzBeitrag() instead.
        /// </summary>
        public decimal getZusatzBeitragGKV() { return 0.011M; }

        public decimal getGleitzonenfaktor() { return 0.7509M; }

        public decimal getUmlageU3() { return 0.0009M; }
        
        public decimal getBBGGRVKnappschaft_West(){ return 7850.00M; }

        public decimal getBBGGRVKnappschaft_Ost() { return 7000.00M; }

        public decimal getBeitragssatzKnappschaftRV() { return 0.248M; }

        public decimal getBeitragSonstigeVorsorgeaufwendungenKritischerWert() { return 3568; }
    }
}
