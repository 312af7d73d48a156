/*
 * General SV input that implements IInputSVAllgemein entirely through the members of InputSVBKV:
 * the gross, the year, the Bundesland and the limit values.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputSVAllgemeinBKV : InputSVBKV, IInputSVAllgemein
    {
        #region Konstruktoren
        public InputSVAllgemeinBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {

        }
        #endregion
    }
}
