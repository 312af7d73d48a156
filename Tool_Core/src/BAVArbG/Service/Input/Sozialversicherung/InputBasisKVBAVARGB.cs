/*
 * Holds the basic health-insurance inputs as a fixed profile: not private, no known base tariff,
 * entitled to Krankengeld, not PV100, and zero for the preset base tariff and the deductible rate.
 * Only the year, the KV and PV contributions and the PKV subsidy can change; each starts at zero
 * and is returned exactly as last set. The customer passed in is stored but not read anywhere in
 * this class.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Interfaces;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputBasisKVBAVARGB : IInputBasisKV
    {
        private readonly Kunde kunde;
        private int year = 0;

        private decimal beitragKV = 0;
        private decimal beitragPV = 0;

        public InputBasisKVBAVARGB(Kunde kunde1, int year1)
        {
            this.kunde = kunde1;
            this.setYear(year1);
        }

        public void setYear(int value)
        {
            this.year = value;
        }

        public int getYear()
        {
            return this.year;
        }

        public bool isIstPrivat()
        {
            return false;
        }

        public bool isIstBasistarifBekannt()
        {
            return false;
        }

        public bool isIstAnspruchKrankengeld()
        {
            return true;
        }

        public decimal getBasisTarifVorgegeben()
        {
            return 0;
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
        /// The total is the KV contribution alone; the PV contribution is not added, so
        /// setBeitragPV has no effect on this value.
        /// </summary>
        public decimal getBeitragKVGesamt()
        {
            return this.getBeitragKV();
        }

        public void setBeitragPV(decimal beitrag)
        {
            this.beitragPV = beitrag;
        }

        public decimal getBeitragPV()
        {
            return beitragPV;
        }
        
        public decimal getSatzAbsetzbarerBeitrag()
        {
            return 0;
        }

        /// <summary>
        /// Starts at zero and changes only through setZuschussPKV; nothing in this class derives it
        /// from the contributions.
        /// </summary>
        decimal zuschussPKV = 0;
        public decimal getZuschussPKV()
        {
            return zuschussPKV;
        }

        public void setZuschussPKV(decimal p0)
        {
            this.zuschussPKV = p0;
        }

        public bool isPV100()
        {
            return false;
        }
    }
}
