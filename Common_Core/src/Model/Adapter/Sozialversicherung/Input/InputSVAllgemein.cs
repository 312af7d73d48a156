/*
 * Offers InputSV under the IInputSVAllgemein interface without adding anything: the constructor
 * hands all four arguments to the base constructor, which computes every value, so behaviour
 * matches InputSV exactly.
 */
using EvraRia.Util;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Core.UserConfig;

namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{

    public class InputSVAllgemein : InputSV, ZaldeNor.Sozialversicherung.Input.IInputSVAllgemein
    {
        /**
         * Konstruktor für InputSVAllgemein
         *
         * @param kunde1 Kunde-Objekt
         * @param year1 Jahr für die Berechnung
        */
        public InputSVAllgemein(Kunde kunde1, VIPA vipa1, int year1, decimal bavBeitragUKDZ_AG) : base(kunde1, vipa1, year1, bavBeitragUKDZ_AG)
        {
        }
    }
}
