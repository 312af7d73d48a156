/*
 * KV input that inherits all its behaviour from InputGKVPVBKV and only overrides
 * getBeitragVorgegeben, returning 0. As a result, a different default in the base would not reach
 * this class.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputGKVBKV : InputGKVPVBKV
    {
        #region Konstruktoren
        public InputGKVBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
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
