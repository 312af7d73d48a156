/*
 * Provides the basic KV input for one Mitarbeiter and year. The private status and the basis
 * tariff are read from the Mitarbeiter, several flags are fixed, and the KV, PV and PKV subsidy
 * amounts are held in fields that stay zero until their setters are called. Unlike the other
 * inputs it does not derive from InputSVBKV, so it keeps no SV gross and takes no useDefaultBrutto
 * flag.
 */
using ZaldeNor.Sozialversicherung.Input;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputBasisKVBKV : IInputBasisKV
    {
        private readonly Model.Interfaces.IMitarbeiter mitarbeiter;
        private int year;
        
        private decimal beitragKV;
        private decimal beitragPV;
        private decimal zuschussPKV;

        public InputBasisKVBKV(Model.Interfaces.IMitarbeiter mitarbeiter, int year)
        {
            this.mitarbeiter = mitarbeiter;
            setYear(year);
        }

        #region Methoden
        public void setYear(int value)
        {
            year = value;
        }
        
        public int getYear()
        {
            return year;
        }

        /// <summary>
        /// True only when the Mitarbeiter's Krankenversicherung equals PRIVATVERSICHERT; any other
        /// value gives false.
        /// </summary>
        public bool isIstPrivat()
        {
            return mitarbeiter.getKrankenversicherung() == Krankenversicherung.PRIVATVERSICHERT;
        }

        public bool isIstBasistarifBekannt()
        {
            return true;
        }

        public bool isIstAnspruchKrankengeld()
        {
            return true;
        }

        /// <summary>
        /// Reads the Mitarbeiter's deductible PKV amount on each call, so later changes to the
        /// Mitarbeiter show up here.
        /// </summary>
        public decimal getBasisTarifVorgegeben()
        {
            return mitarbeiter.getAbzugsfaehigPKV();
        }

        public void setBeitragKV(decimal beitrag)
        {
            this.beitragKV = beitrag;
        }

        public decimal getBeitragKV()
        {
            return beitragKV;
        }

        /// <summary>
        /// Returns the same stored value as getBeitragKV; nothing else is added to form the total.
        /// </summary>
        public decimal getBeitragKVGesamt()
        {
            return getBeitragKV();
        }

        public void setBeitragPV(decimal beitrag)
        {
            this.beitragPV = beitrag;
        }

        public decimal getBeitragPV()
        {
            return beitragPV;
        }

        /// <summary>
        /// Fixed at zero, whatever the Mitarbeiter or year.
        /// </summary>
        public decimal getSatzAbsetzbarerBeitrag()
        {
            return 0;
        }

        public decimal getZuschussPKV()
        {
            return zuschussPKV;
        }

        /// <summary>
        /// Stores the subsidy given as p0; getZuschussPKV returns 0 until this has been called.
        /// </summary>
        public void setZuschussPKV(decimal p0)
        {
            zuschussPKV = p0;
        }

        public bool isPV100()
        {
            return false;
        }
        #endregion
    }
}
