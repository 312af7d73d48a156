/*
 * Gathers the private health insurance inputs for one person and year. The entered annual private
 * premium is turned into a monthly amount and split into a KV share and a PV share, in the ratio
 * of the statutory rates taken from KernparameterSV for getYear(). The PV share is whatever
 * remains after the KV share. Pension inputs are 0, and the zuschussfähig getters return the full
 * split amounts.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
    public class InputPKVBAVGR : InputSVBAVGR, IInputPKV
    {
        public InputPKVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto)
            : base(kunde1, vipa1, year1, useDefaultBrutto)
        {
            
        }
        /// <summary>
        /// True only for these four Berufsgruppen; null and every other group give false.
        /// </summary>
        public bool isIstZuschussFaehig()
        {
            Berufsgruppe? bg = getKunde().getPerson(getVipa()).getBerufsgruppe();
            if (bg == Berufsgruppe.GewerblicheWirtschaft ||
                bg == Berufsgruppe.OeffentlicherDienstOhneVersorgung ||
                bg == Berufsgruppe.ArbeitnehmerSV ||
                bg == Berufsgruppe.Rentner)
            {
                return true;
            }
            return false;
        }

        public decimal getBeitragKV()
        {
            IKernparameterSV para = KernparameterSV.getKernparameter(getYear());

            decimal basis = para.getBeitragssatzGKV() + para.getZusatzBeitragGKV()
                            + para.getBeitragssatzPV();
            decimal zaehler = para.getBeitragssatzGKV() + para.getZusatzBeitragGKV();

            // Worked example with rates GKV 14.6, Zusatz 1.3 and PV 3.0: 15.9 / 18.9 = 0.84127,
            // rounded to 0.8413. The summed rates must not be zero.
            decimal divisor = MathUtilsJN.round(zaehler / basis, 4);

            decimal beitragPKV = MathUtilsJN.roundDefault(
                getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben() / 12);

            // Continuing the example, an annual premium of 6,000 gives 500 per month, and 500 ×
            // 0.8413 = 420.65, which rounds to a whole 421.
            decimal tempBeitragGKV = MathUtilsJN.round(beitragPKV * divisor, 0);

            return tempBeitragGKV;
        }

        public decimal getBeitragPV()
        {
            decimal beitragPKV = MathUtilsJN.roundDefault(
                getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getBeitragKPVPrivatEingegeben() / 12);

            // PV is the remainder, so KV and PV add up to the monthly premium: 500 − 421 = 79.
            decimal tempBeitragPV = beitragPKV - getBeitragKV();

            // Rounding KV to whole units can push it above a premium that has cents, e.g. 100.60 ×
            // 0.9999 rounds to 101. The negative remainder is then clamped to 0.
            if (tempBeitragPV < 0)
            {
                return 0;
            }
            return tempBeitragPV;
        }

        /// <summary>
        /// Rentner counts as retired at all times. The three employee groups count as retired from
        /// the Rentenbeginn year on, that year included, and all other groups never do.
        /// </summary>
        public bool isIstRentner()
        {
            if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.Rentner)
            {
                return true;
            }
            if (getYear() >= getKunde().getGrunddatenOutputs().getRentenbeginnDatum(getVipa()).getYear())
            {
                if (getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.OeffentlicherDienstOhneVersorgung ||
                    getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.GewerblicheWirtschaft ||
                    getKunde().getPerson(getVipa()).getBerufsgruppe() == Berufsgruppe.ArbeitnehmerSV)
                {
                    return true;
                }
            }
            return false;
        }

        public decimal getZusatzBeitrag()
        {
            return getKunde().getPerson(getVipa()).getSozialversicherungsdaten().getZusatzBeitragGKV();
        }

        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getRente()
        {
            //Nicht belegt im BAV Tool, weil nur bis Rentenbeginn:
            return 0;
        }
        /// <summary>
        /// Monatsbeträge!
        /// </summary>
        /// <returns></returns>
        public decimal getLAK()
        {
            //Nicht belegt im BAV Tool, weil nur bis Rentenbeginn:
            return 0;
        }
       
        /// <summary>
        /// Monatsbetrag!
        /// </summary>
        /// <returns></returns>
        public decimal getBeitragKVZuschussfaehig()
        {
            // The whole KV share is treated as eligible for the subsidy; no capping is applied
            // here.
            return getBeitragKV();
        }

        /// <summary>
        /// Monatsbetrag!
        /// </summary>
        /// <returns></returns>
        public decimal getBeitragPVZuschussfaehig()
        {
            return getBeitragPV();
        }
    }
}
