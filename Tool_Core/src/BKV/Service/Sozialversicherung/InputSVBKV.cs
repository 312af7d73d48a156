/*
 * Base of the per-branch SV inputs. It keeps the Mitarbeiter, the year and a gross wage, and
 * answers the Bundesland from the Mitarbeiter. Limit values come from a KernparameterSVUtil built
 * on every call from the year and from growth rates in the new-customer defaults of
 * UserConfigManager. The useDefaultBrutto flag chosen at construction decides whether getSVBrutto
 * reads the Mitarbeiter's salary or the value passed to setSVBrutto. Each derived input holds its
 * own copy of these fields, which is why the aggregate passes gross changes on to every instance.
 */
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputSVBKV : IInputSV
    {
        #region Felder
        readonly IMitarbeiter mitarbeiter;
        /// <summary>
        /// Fixed at construction; when true, the stored svBrutto is never read.
        /// </summary>
        readonly bool useDefaultBrutto;
        int year;
        /// <summary>
        /// Zero until setSVBrutto is called, and used only when useDefaultBrutto is false.
        /// </summary>
        decimal svBrutto;
        #endregion
        #region Konstruktoren
        public InputSVBKV(IMitarbeiter mitarbeiter,int year, bool useDefaultBrutto)
        {
            this.mitarbeiter = mitarbeiter;
            this.year = year;
            this.useDefaultBrutto = useDefaultBrutto;
        }
        #endregion

        #region Methoden
        public IMitarbeiter getMitarbeiter()
        {
            return mitarbeiter;
        }

        /// <summary>
        /// Changes the year of this instance only. Limit values requested afterwards use the new
        /// year, because each of those methods builds its helper from getYear.
        /// </summary>
        public void setYear(int value)
        {
            year=value;
        }

        public int getYear()
        {
            return year;
        }

        public void setSVBrutto(decimal brutto)
        {
            this.svBrutto = brutto;
        }

        /// <summary>
        /// With useDefaultBrutto true, the Mitarbeiter's Bruttogehalt is read on every call and
        /// setSVBrutto has no effect on the result. With false, the stored value is returned, which
        /// is 0 if it was never set.
        /// </summary>
        public decimal getSVBrutto()
        {
            if(useDefaultBrutto)
				return mitarbeiter.getBruttogehalt();
			return svBrutto;
        }

        public bool isIstAzubi()
        {
            return false;
        }

        public Bundesland? getBundesland()
        {
            return getMitarbeiter().getBundesland();
        }

        /// <summary>
        /// Unlike the two methods below, the GKV limit is requested from the helper without the
        /// Bundesland.
        /// </summary>
        public decimal getBBGGKV()
        {
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(
               getYear(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest()
           );
            return kernparameterSVUtil.getBBGGKV();
        }

        public decimal getBezugsgroesseAVRV()
        {
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(
               getYear(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
               UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest()
           );
            // Passes the Bundesland, which can be null, on to the helper.
            return kernparameterSVUtil.getBezugsgroesseAVRV(this.getBundesland());
        }

        public decimal getBBGGRV()
        {
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(
              getYear(),
              UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
              UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
              UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest()
          );
            return kernparameterSVUtil.getBBGGRV(getBundesland());
        }
        #endregion
    }
}
