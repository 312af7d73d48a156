/*
 * Provides private health insurance input for a gross-to-net calculation by holding one combined
 * health and care contribution and splitting it using the year's statutory rates. The health share
 * is the general plus additional rate divided by that sum plus the care rate, rounded to four
 * places. This share times the contribution is rounded to whole units, and the care part is the
 * remainder. The subsidy-eligible getters return the same two parts.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;


namespace Common_Core.Model.Adapter.BruttoNetto.Sozialversicherung
{
    public class InputPKV_BruttoNetto : InputSV_BruttoNetto, IInputPKV
    {
        private readonly Berufsgruppe berufsgruppe;
        private readonly decimal beitragKVPV;

        public InputPKV_BruttoNetto(int year, Berufsgruppe berufsgruppe, Bundesland? bundesland, decimal beitragKVPV) : base(year, berufsgruppe, bundesland)
        {
            this.berufsgruppe = berufsgruppe;
            this.beitragKVPV = beitragKVPV;
        }

        /// <summary>
        /// True only for the ten listed employee-type groups; every other group, such as minijob or
        /// self-employed, gives false.
        /// </summary>
        public bool isIstZuschussFaehig()
        {
            return (berufsgruppe == Berufsgruppe.ARBEITNEHMER_VOLLZEIT) || (berufsgruppe == Berufsgruppe.ARBEITNEHMER_TEILZEIT)
                || (berufsgruppe == Berufsgruppe.EMPFAENGER_VORRUHESTANDSGELD) || (berufsgruppe == Berufsgruppe.EMPFAENGER_UEBERGANGSGELD)
                || (berufsgruppe == Berufsgruppe.ANGESTELLTER) || (berufsgruppe == Berufsgruppe.ARBEITER) || (berufsgruppe == Berufsgruppe.Angestellter_oeffentlicherDienst) || (berufsgruppe == Berufsgruppe.Manuell_taetig) || (berufsgruppe == Berufsgruppe.Nicht_manuell_taetig) || (berufsgruppe == Berufsgruppe.Temporaerarbeitnehmer);
        }

        public decimal getBeitragKV()
        {

            IKernparameterSV kernparameter = KernparameterSV.getKernparameter(getYear());

            // Zerlegung des PKV-Beitrags in GKV-Anteile und PV-Anteil
            decimal gkvplusPVsatz = kernparameter.getBeitragssatzGKV()
                + kernparameter.getZusatzBeitragGKV()
                + kernparameter.getBeitragssatzPV();

            decimal gkvsatz = kernparameter.getBeitragssatzGKV()
            + kernparameter.getZusatzBeitragGKV();

            // Example: general 14.6, additional 1.3 and care 3.4 give 15.9 / 19.3 = 0.82383…,
            // rounded to 0.8238; a contribution of 500 then yields 411.9, rounded to 412.
            decimal anteilGkvOhnePv = MathUtilsJN.round(gkvsatz / gkvplusPVsatz, 4);


            decimal beitrag = getBeitrag();
            decimal beitragKVOhnePV = MathUtilsJN.round(beitrag * anteilGkvOhnePv, 0);


            return beitragKVOhnePV;
        }

        public decimal getBeitragPV()
        {
            decimal beitrag = getBeitrag();
            // Taking care as the remainder keeps both parts summing exactly to the entered total
            // despite rounding: 500 - 412 = 88.
            decimal anteil = getBeitragKV();
            return beitrag - anteil;
        }

        public decimal getZusatzBeitrag()
        {
            return KernparameterSV.getKernparameter(getYear()).getZusatzBeitragGKV();
        }

        public decimal getAllgemeinerSatz()
        {
            return KernparameterSV.getKernparameter(getYear()).getBeitragssatzGKV();
        }

        private decimal getBeitrag()
        {
            decimal beitrag = beitragKVPV;

            return beitrag;
        }

        public decimal getBeitragKVZuschussfaehig()
        {
            return getBeitragKV();
        }

        public decimal getBeitragPVZuschussfaehig()
        {
            return getBeitragPV();
        }

    }
}
