/*
 * Umlage input built on InputSVBKV, from which it takes the gross, year and limit values. The
 * three Umlage rates U1, U2 and U3 are all fixed at 0, whatever the gross or year.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Tool_Core.BKV.Model.Interfaces;

namespace Tool_Core.BKV.Service.Sozialversicherung
{
    public class InputUmlageBKV : InputSVBKV, IInputUmlage
    {
        #region Konstruktoren
        public InputUmlageBKV(IMitarbeiter mitarbeiter, int year, bool useDefaultBrutto)
            : base(mitarbeiter, year, useDefaultBrutto)
        {

        }
        #endregion
        #region Methoden
        public decimal getUmlagesatz_U1()
        {
            return 0;
        }

        public decimal getUmlagesatz_U2()
        {
            return 0;
        }

        public decimal getUmlagesatz_U3()
        {
            return 0;
        }
        #endregion
    }
}
