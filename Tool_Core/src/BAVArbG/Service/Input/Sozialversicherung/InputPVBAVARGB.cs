/*
 * Care-insurance input that keeps the shared GKV/PV answers and only replaces the preset
 * contribution.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputPVBAVARGB : InputGKVPVBAVARGB
    {
        public InputPVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }

        /// <summary>
        /// Gives the same zero result as the virtual base method it overrides.
        /// </summary>
        public override decimal getBeitragVorgegeben()
        {
            return 0;
        }
    }
}
