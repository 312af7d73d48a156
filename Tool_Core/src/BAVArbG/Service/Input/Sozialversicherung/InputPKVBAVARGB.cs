/*
 * Presents a private-insurance input with no private cover: not subsidy-eligible, no pensioner,
 * and zero contributions, pension and LAK. The additional contribution still follows the year's
 * GKV core parameter.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Core.UserConfig;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputPKVBAVARGB : InputSVBAVARGB, IInputPKV
    {
        public InputPKVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }

        public bool isIstZuschussFaehig()
        {
            return false;
        }

        public decimal getBeitragKV()
        {
            return 0;
        }

        public decimal getBeitragPV()
        {
            return 0;
        }

        public bool isIstRentner()
        {
            return false;
        }

        /// <summary>
        /// Reads the statutory additional rate for the base year, the same lookup the GKV/PV
        /// adapter uses.
        /// </summary>
        public decimal getZusatzBeitrag()
        {
            return KernparameterSV.getKernparameter(getYear()).getZusatzBeitragGKV();
        }

        public decimal getRente()
        {
            return 0;
        }

        public decimal getLAK()
        {
            return 0;
        }

        /// <summary>
        /// Both subsidy-eligible amounts only forward to the plain contributions, so they stay 0 as
        /// long as getBeitragKV and getBeitragPV do.
        /// </summary>
        public decimal getBeitragKVZuschussfaehig()
        {
            return this.getBeitragKV();
        }

        public decimal getBeitragPVZuschussfaehig()
        {
            return this.getBeitragPV();
        }
    }
}
