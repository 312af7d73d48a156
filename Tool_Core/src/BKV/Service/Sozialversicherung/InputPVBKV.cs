/*
 * PV input that takes all its values from InputGKVPVBKV. Its override of getBeitragVorgegeben
 * returns 0 like the base, so a different default in the base would not apply here.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Base_Calc.Types.Enums;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputPVBKV : InputGKVPVBKV
    {
        #region Konstruktoren
        public InputPVBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {

        }
        #endregion
        #region Methoden
        public override decimal getBeitragVorgegeben()
        {
            return 0;
        }
        #endregion
    }
}
