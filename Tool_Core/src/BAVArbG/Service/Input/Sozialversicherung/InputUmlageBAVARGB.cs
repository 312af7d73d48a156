/*
 * Carries the three levy rates U1, U2 and U3 given at construction, alongside the shared SV base
 * inputs. The rates are never recalculated from the customer or the year.
 */
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    public class InputUmlageBAVARGB : InputSVBAVARGB, IInputUmlage
    {
        /// <summary>
        /// The zero initialisers are always replaced by the constructor arguments. With no setter,
        /// each rate stays as passed in.
        /// </summary>
        private decimal umlageU1 = 0;
        private decimal umlageU2 = 0;
        private decimal umlageU3 = 0;

        public InputUmlageBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt,
                                 decimal umlageU11, decimal umlageU21, decimal umlageU31)
           : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        {
            this.umlageU1 = umlageU11;
            this.umlageU2 = umlageU21;
            this.umlageU3 = umlageU31;
        }

        public decimal getUmlagesatz_U1()
        {
            return umlageU1;
        }

        public decimal getUmlagesatz_U2()
        {
            return umlageU2;
        }

        public decimal getUmlagesatz_U3()
        {
            return umlageU3;
        }
    }
}
