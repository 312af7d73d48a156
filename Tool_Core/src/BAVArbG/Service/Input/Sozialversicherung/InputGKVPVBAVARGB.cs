/*
 * Answers the combined GKV/PV input questions for an employee: status IST_ANST, group
 * IST_WEITERE_SOZIALVERSICHERTE, Krankengeld entitlement, and zero for every other income source.
 * Year and Bundesland come from the shared base. The two rate-dependent values are looked up per
 * year: the additional contribution from the SV core parameters, and the reference value from a
 * helper built with the new-customer default growth rates. The GKV and PV subclasses replace only
 * getBeitragVorgegeben.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputGKVPVBAVARGB : InputSVBAVARGB, IInputGKVPV
    {
        public InputGKVPVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }

        public VersicherungsstatusGKVPV getVersicherungsstatus()
        {
            return VersicherungsstatusGKVPV.IST_ANST;
        }

        public bool isIstBeitragsvorgabe()
        {
            return true;
        }

        /// <summary>
        /// Virtual so that InputGKVBAVARGB and InputPVBAVARGB can supply their own preset; both of
        /// them also return 0.
        /// </summary>
        public virtual decimal getBeitragVorgegeben()
        {
            return 0;
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return Berufsgruppe.IST_WEITERE_SOZIALVERSICHERTE;
        }

        public bool isIstExistenzgruender()
        {
            return false;
        }

        public bool isIstAnspruchKrankengeld()
        {
            return true;
        }

        public bool isIstBerechnungTatsaechlicherBeitrag()
        {
            return false;
        }

        public decimal getArbeitseinkommen()
        {
            return 0;
        }

        public decimal getRente()
        {
            return 0;
        }

        public decimal getRenteAusland()
        {
            return 0;
        }

        public decimal getLAK()
        {
            return 0;
        }

        /// <summary>
        /// Sum of the two split parts, so a change to either part flows into the total; with both
        /// at 0 the sum is 0.
        /// </summary>
        public decimal getVBEZ()
        {
            return this.getVBEZ_OhneBAV() + this.getVBEZ_NurBAV();
        }

        public decimal getVBEZ_OhneBAV()
        {
            return 0;
        }

        public decimal getVBEZ_NurBAV()
        {
            return 0;
        }

        public decimal getSonstige()
        {
            return 0;
        }

        public bool isPflegezuschlag()
        {
            return false;
        }

        public decimal getZusatzBeitrag()
        {
            return KernparameterSV.getKernparameter(getYear()).getZusatzBeitragGKV();
        }

        public decimal getBezugsgroesseGKVPV()
        {
            // Builds a new helper on every call from the year and three growth rates taken from
            // the new-customer defaults (West BBG GRV, Ost BBG GRV, West Bezugsgroesse GKV), so a
            // changed default takes effect on the next call.
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getYear(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return kernparameterSVUtil.getBezugsgroesseKVPV(getBundesland());
        }

        public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente)
        {
            return false;
        }
    }
}
