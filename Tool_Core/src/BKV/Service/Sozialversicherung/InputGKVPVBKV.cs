/*
 * Shared GKV/PV input in which most answers are fixed: the status covers all insurance branches,
 * the group is Angestellte, Beitragsvorgabe is on, and all income and pension parts are zero. The
 * Pflegezuschlag flag, the Zusatzbeitrag and the Bezugsgröße come from the Mitarbeiter, the year
 * and the user configuration. InputGKVBKV and InputPVBKV derive from it and override only
 * getBeitragVorgegeben.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputGKVPVBKV : InputSVBKV, IInputGKVPV
    {
        #region Konstruktoren
        public InputGKVPVBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {

        }
        #endregion

        #region Methoden
        public VersicherungsstatusGKVPV getVersicherungsstatus()
        {
            return VersicherungsstatusGKVPV.BESCHAEFTIGUNG_ALLE_VERSICHERUNGSTEIGE;
        }

        public bool isIstBeitragsvorgabe()
        {
            return true;
        }

        /// <summary>
        /// Virtual so that the GKV and PV subclasses can supply their own prescribed contribution;
        /// both of their overrides also return 0.
        /// </summary>
        public virtual decimal getBeitragVorgegeben()
        {
            return 0;
        }

        public Berufsgruppe? getBerufsgruppe()
        {
            return Berufsgruppe.Angestellte;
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

        public decimal getVBEZ()
        {
            return 0;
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

        /// <summary>
        /// Age is the calculation year minus the birth year only, ignoring month and day. Born 2000
        /// with year 2024 gives 24, which passes the &gt;23 test, while 23 would not. All three
        /// conditions must hold: age over 23, no children according to isKinder, and a birth year
        /// after 1939.
        /// </summary>
        public bool isPflegezuschlag()
        {
            var geburtsdatum = getMitarbeiter().getGeburtsdatum();
            int alter = getYear()-geburtsdatum.getYear();
            if (alter>23 && !getMitarbeiter().isKinder() && geburtsdatum.getYear()>1939)
            {
                return true;
            }
            return false;
        }

        public decimal getZusatzBeitrag()
        {
            return getMitarbeiter().getZusatzBeitragGKV();
        }

        /// <summary>
        /// Builds a KernparameterSVUtil on each call from the year and three growth rates read from
        /// the new-customer defaults in UserConfigManager. It then asks that helper for the KV/PV
        /// reference value of the Mitarbeiter's Bundesland, which may be null.
        /// </summary>
        public decimal getBezugsgroesseGKVPV()
        {
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(
               getYear(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest()
           );
            return kernparameterSVUtil.getBezugsgroesseKVPV(getBundesland());
        }

        /// <summary>
        /// Ignores the given pension and always answers false.
        /// </summary>
        public bool isEinnahmenUnterhalbBezugsgroesse(decimal rente)
        {
            return false;
        }
        #endregion
    }
}
