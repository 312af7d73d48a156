/*
 * Supplies the social-insurance inputs for one sample employee: the gross used for contributions,
 * the year, the federal state, and the ceilings and reference amount. The gross comes from the
 * constructor's salary when useDefaultBrutto is true; otherwise it comes from whatever setSVBrutto
 * last stored. The ceilings and reference amount are computed on demand from the current year and
 * the user's default growth rates for new customers. Because those lookups read getYear on every
 * call, calling setYear after construction changes all later results. The pension and unemployment
 * subclass inherits this behaviour and adds only the pensioner flag.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Sozialversicherung.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Util;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Core.UserConfig;
using Common_Base_Calc.Util;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
   /// <summary>
   /// Social-insurance input for the sample employee; ceilings and reference amounts come from the
   /// year's parameters and the customer's state.
   /// </summary>
   public  class InputSVBAVARGB : IInputSV
    {
        private readonly Kunde kunde;
        private readonly bool useDefaultBrutto;
        private int year;
        /// <summary>
        /// Holds the externally supplied gross; it starts at zero and is read only when
        /// useDefaultBrutto is false.
        /// </summary>
        private decimal svBrutto = 0m;
        /// <summary>
        /// Read only when useDefaultBrutto is true, so with false the constructor's salary is
        /// ignored for contributions.
        /// </summary>
        private decimal bruttogehalt = 0m;

        public InputSVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto1, 
            decimal bruttogehalt1)
        {
            this.kunde = kunde1;
            this.year = year1;
            this.useDefaultBrutto = useDefaultBrutto1;
            this.bruttogehalt = bruttogehalt1;
        }

        public Kunde getKunde()
        {
            return kunde;
        }

        /// <summary>
        /// Not readonly, unlike the customer and the flag, so the ceiling and reference-amount
        /// methods follow whatever year was set last.
        /// </summary>
        public void setYear(int value)
        {
            year = value;
        }

        public int getYear()
        {
            return year;
        }

        public void setSVBrutto(decimal brutto)
        {
            svBrutto = brutto;
        }

        /// <summary>
        /// With useDefaultBrutto false this stays zero until setSVBrutto is called.
        /// </summary>
        public decimal getSVBrutto()
        {
            if (useDefaultBrutto)
            {
                return this.bruttogehalt;
            }
            else
            {
                return this.svBrutto;
            }
        }

        public bool isIstAzubi()
        {
            return false;
        }

        public Bundesland? getBundesland()
        {
            // The state is read from the customer on every call. It feeds the pension ceiling and
            // the reference amount, while the health ceiling does not use it.
            return getKunde().getBundesland();
        }

        public decimal getBBGGKV()
        {
            // Built anew on each call, so changes to setYear or the user's defaults are reflected
            // immediately.
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getYear(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return kernparameterSVUtil.getBBGGKV();
        }

        public decimal getBezugsgroesseAVRV()
        {

            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getYear(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // Unlike the health ceiling, this lookup passes the customer's state to the parameter
            // helper.
            return kernparameterSVUtil.getBezugsgroesseAVRV(getBundesland());
        }
        public decimal getBBGGRV()
        {
            KernparameterSVUtil kernparameterSVUtil = new KernparameterSVUtil(getYear(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(),
                UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // Built the same way as the health ceiling, except that the state is passed in, as the
            // reference amount also does.
            return kernparameterSVUtil.getBBGGRV(getBundesland());
        }
    }
}
