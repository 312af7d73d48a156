/*
 * Adapts an IMitarbeiter to the social-insurance input interfaces. A base class provides gross,
 * year, state and contribution limits, and a chain of subclasses adds the IInputAVRV and IInputAV
 * members, with a separate class for the basic health-insurance input. The year is mutable and
 * feeds every limit lookup, and each lookup builds a fresh KernparameterSVUtil from that year and
 * the user's new-customer growth rates. The gross comes either from the annual salary divided by
 * 12 or from setSVBrutto, chosen once through useDefaultBrutto. InputBasisKVBAVKM stores the
 * contributions and subsidy set on it but calculates none of them.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Tool_Core.VALNENO.Model.Interfaces;

namespace Tool_Core.VALNENO.Service.Sozialversicherung
{
    public class InputSVBAVKM : IInputSV
    {
        readonly IMitarbeiter mitarbeiter;
        readonly bool useDefaultBrutto;

        /// <summary>
        /// Changeable through setYear. Every limit getter reads it at call time, so a change
        /// affects later lookups.
        /// </summary>
        int year;
        /// <summary>
        /// Used only when useDefaultBrutto is false, and it stays 0 until setSVBrutto is called.
        /// </summary>
        decimal svBrutto;

        public InputSVBAVKM(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
        {
            this.mitarbeiter = mitarbeiter;
            this.year = year;
            this.useDefaultBrutto = useDefaultBrutto;
        }

        public IMitarbeiter getMitarbeiter()
        {
            return mitarbeiter;
        }

        public void setYear(int value)
        {
            this.year = value;
        }

        public int getYear()
        {
            return this.year;
        }

        public void setSVBrutto(decimal brutto)
        {
            svBrutto = brutto;
        }

        public decimal getSVBrutto()
        {
            if (useDefaultBrutto)
            {
                // For example, an annual salary of 60,000 gives 5,000 per month.
                return mitarbeiter.getBruttogehalt() / 12;
            }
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

        public decimal getBBGGKV()
        {
            // The helper is rebuilt on each call, so a setYear between calls takes effect. The
            // growth rates are read from the global user config at call time.
            KernparameterSVUtil utils = new KernparameterSVUtil(getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return utils.getBBGGKV();
        }

        public decimal getBezugsgroesseAVRV()
        {
            KernparameterSVUtil utils = new KernparameterSVUtil(getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            // Passes the employee's Bundesland, which is nullable, as do getBBGGRV below and
            // InputVALNENO's GRV limit.
            return utils.getBezugsgroesseAVRV(getBundesland());
        }

        public decimal getBBGGRV()
        {
            KernparameterSVUtil utils = new KernparameterSVUtil(getYear(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVWest(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBBGGRVOst(), Common_Core.UserConfig.UserConfigManager.getInstance().getVoreinstellungenNeuKunden().getAllgemeineDaten().getSteigerungBezugsgroesseGKVWest());
            return utils.getBBGGRV(getBundesland());
        }

    }

    public class InputAVRVBAVKM : InputSVBAVKM, IInputAVRV
    {
        public InputAVRVBAVKM(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto) : base(mitarbeiter, year, useDefaultBrutto)
        {
        }

        /// <summary>
        /// Fixed false, so getVersicherungsstatus in InputAVBAVKM always reaches its final return.
        /// </summary>
        public bool isIstRentner()
        {
            return false;
        }
    }

    public class InputAVBAVKM : InputAVRVBAVKM, IInputAV
    {
        public InputAVBAVKM(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto) : base(mitarbeiter, year, useDefaultBrutto)
        {
        }

        public VersicherungsstatusAVRV getVersicherungsstatus()
        {
            // Because isIstRentner returns false here, the result is ANGESTELLTER. The inner
            // branch would give RENTNER only for a pensioner with no positive SV gross.
            if (isIstRentner())
            {
                if (getSVBrutto() > 0)
                {
                    return VersicherungsstatusAVRV.ANGESTELLTER;
                }
                return VersicherungsstatusAVRV.RENTNER;
            }
            return VersicherungsstatusAVRV.ANGESTELLTER;
        }
    }

    /// <summary>
    /// Keeps the year and the values set on it. The employee supplies only the PKV status and the
    /// deductible basic-tariff amount.
    /// </summary>
    public class InputBasisKVBAVKM : IInputBasisKV
    {
        readonly IMitarbeiter mitarbeiter;
        int year;

        decimal beitragKV;
        decimal beitragPV;
        decimal zuschussPKV;

        public InputBasisKVBAVKM(IMitarbeiter mitarbeiter, int year)
        {
            this.mitarbeiter = mitarbeiter;
            // Goes through setYear, so construction and later changes share one path.
            setYear(year);
        }

        public void setYear(int value)
        {
            this.year = value;
        }

        public int getYear()
        {
            return year;
        }

        public bool isIstPrivat()
        {
            return mitarbeiter.getKrankenversicherung() == Krankenversicherung.PKV;
        }

        public bool isIstBasistarifBekannt()
        {
            return true;
        }

        public bool isIstAnspruchKrankengeld()
        {
            return true;
        }

        public decimal getBasisTarifVorgegeben()
        {
            return mitarbeiter.getAbzugsfaehigPKV();
        }

        public void setBeitragKV(decimal beitrag)
        {
            beitragKV = beitrag;
        }

        public decimal getBeitragKV()
        {
            return beitragKV;
        }

        public decimal getBeitragKVGesamt()
        {
            // The total is the KV contribution alone, and getBeitragPV is not added.
            return getBeitragKV();
        }

        public void setBeitragPV(decimal beitrag)
        {
            beitragPV = beitrag;
        }

        public decimal getBeitragPV()
        {
            return beitragPV;
        }

        /// <summary>
        /// Fixed 0, as are the fixed flags below, isIstBasistarifBekannt and
        /// isIstAnspruchKrankengeld being true and isPV100 false.
        /// </summary>
        public decimal getSatzAbsetzbarerBeitrag()
        {
            return 0M;
        }

        public decimal getZuschussPKV()
        {
            return zuschussPKV;
        }

        public void setZuschussPKV(decimal p0)
        {
            zuschussPKV = p0;
        }

        public bool isPV100()
        {
            return false;
        }
    }
}
