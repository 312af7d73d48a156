/*
 * Care-insurance input that differs from InputGKVPVBAVGR only by reporting no prescribed
 * contribution.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Kundendaten;
namespace Tool_Core.BAVGR2.Adapter.Sozialversicherung.Input
{
    public class InputPVBAVGR : InputGKVPVBAVGR
    {
        public InputPVBAVGR(Kunde kunde1, VIPA vipa1, int year1, bool useDefaultBrutto)
            : base(kunde1, vipa1, year1, useDefaultBrutto)
        {
            
        }
        /// <summary>
        /// Always 0, unlike the GKV subclass, which divides the entered annual KPV amount by 12.
        /// </summary>
        public override decimal getBeitragVorgegeben()
        {
            return 0;
        }
    }
}
