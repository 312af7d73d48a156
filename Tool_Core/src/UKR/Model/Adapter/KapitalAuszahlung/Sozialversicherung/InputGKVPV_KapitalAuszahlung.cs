/*
 * Social insurance inputs for a capital payout: a GKV/PV base that adds a capital amount to each
 * pension income sum of InputGKVPV, and GKV and PV variants that split an entered statutory health
 * and care contribution into its health and care parts. InputSozialversicherung_KA builds these in
 * place of the normal inputs. Both variants compute the same health share, so the PV part is the
 * rounded monthly amount minus that share.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using EvraRia.Util;

namespace Tool_Core.UKR.Model.Adapter.KapitalAuszahlung.Sozialversicherung
{
    public class InputGKVPV_KapitalAuszahlung : InputGKVPV
    {
        private readonly decimal kapital;

        public InputGKVPV_KapitalAuszahlung(Kunde kunde, VIPA vipa, int Year, decimal rente, decimal bavBeitragUKDZ_AG, decimal brutto_Partner, decimal kapital) 
            : base(kunde, vipa, Year, rente, bavBeitragUKDZ_AG, brutto_Partner)
        {
            this.kapital = kapital;
        }

        /// <summary>
        /// The combined sum adds the capital only once, so with 1000 without BAV, 200 BAV only and
        /// capital 100 the three getters return 1300, 1100 and 300.
        /// </summary>
        public override decimal getVBEZ()
        {
            return summeVBEZ_OhneBAV + summeVBEZ_NurBAV + kapital;
        }

        public override decimal getVBEZ_OhneBAV()
        {
            return summeVBEZ_OhneBAV + kapital;
        }

        public override decimal getVBEZ_NurBAV()
        {
            return summeVBEZ_NurBAV + kapital;
        }
    }

    public class InputGKV_KapitalAuszahlung : InputGKVPV_KapitalAuszahlung
    {
        public InputGKV_KapitalAuszahlung(Kunde kunde, VIPA vipa, int Year, decimal rente, decimal bavBeitragUKDZ_AG, decimal brutto_Partner, decimal kapital)
            : base(kunde, vipa, Year, rente, bavBeitragUKDZ_AG, brutto_Partner, kapital)
        {
        }
        /// <summary>
        /// Returns the monthly health part of the entered annual contribution for years before the
        /// person's death year, and 0 from that year on.
        /// </summary>
        public override decimal getBeitragVorgegeben()
        {
            if (getYear() < getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear())
            {
                IKernparameterSV kernParameter = KernparameterSV.getKernparameter(getYear());

                decimal gesamtSatz = kernParameter.getBeitragssatzGKV() + kernParameter.getZusatzBeitragGKV()
                        + kernParameter.getBeitragssatzPV();
                decimal satzKV = kernParameter.getBeitragssatzGKV() + kernParameter.getZusatzBeitragGKV();
                // Health share of the total rate, rounded to 4 places; e.g. rates 14.6, 1.7 and
                // 3.4 give 16.3 / 19.7 = 0.8274.
                decimal teilSatzKV = MathUtilsJN.round(satzKV / gesamtSatz, 4);
                // The annual amount is divided by 12 and rounded first, then multiplied by the
                // share; e.g. 2400 gives 200, and 200 × 0.8274 = 165.48.
                decimal beitragKV = MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(getKunde().getPerson(getVipa()).getSozialversicherungsdaten()
                        .getBeitragKPVGesetzlichEingegeben() / 12) * teilSatzKV);

                return beitragKV;
            }
            return 0;
        }
    }

    public class InputPV_KapitalAuszahlung : InputGKVPV_KapitalAuszahlung
    {
        public InputPV_KapitalAuszahlung(Kunde kunde, VIPA vipa, int Year, decimal rente, decimal bavBeitragUKDZ_AG, decimal brutto_Partner, decimal kapital)
            : base(kunde, vipa, Year, rente, bavBeitragUKDZ_AG, brutto_Partner, kapital)
        {
        }

        /// <summary>
        /// Uses the same guard and health share as the GKV variant; the care part is the rounded
        /// monthly amount minus the health part, so the two parts add up to it exactly, e.g. 200 −
        /// 165.48 = 34.52.
        /// </summary>
        public override decimal getBeitragVorgegeben()
        {
            if (getYear() < getKunde().getGrunddatenOutputs().getTodesDatum(getVipa()).getYear())
            {
                IKernparameterSV kernParameter = KernparameterSV.getKernparameter(getYear());

                decimal gesamtSatz = kernParameter.getBeitragssatzGKV() + kernParameter.getZusatzBeitragGKV()
                        + kernParameter.getBeitragssatzPV();
                decimal satzKV = kernParameter.getBeitragssatzGKV() + kernParameter.getZusatzBeitragGKV();
                decimal teilSatzKV = MathUtilsJN.round(satzKV / gesamtSatz, 4);
                decimal beitragKV = MathUtilsJN.roundDefault(MathUtilsJN.roundDefault(getKunde().getPerson(getVipa()).getSozialversicherungsdaten()
                        .getBeitragKPVGesetzlichEingegeben() / 12) * teilSatzKV);
                decimal beitragPV = MathUtilsJN.roundDefault(getKunde().getPerson(getVipa()).getSozialversicherungsdaten()
                        .getBeitragKPVGesetzlichEingegeben() / 12) - beitragKV;

                return beitragPV;
            }
            return 0;
        }
    }
}
