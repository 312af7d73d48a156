/*
 * Statutory health-insurance input that inherits every answer from the shared GKV/PV adapter
 * except the preset contribution.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputGKVBAVARGB : InputGKVPVBAVARGB
    {
        public InputGKVBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }

        /// <summary>
        /// Overrides the virtual base method with the same zero result.
        /// </summary>
        public override decimal getBeitragVorgegeben()
        {
            return 0;
        }
    }
}
