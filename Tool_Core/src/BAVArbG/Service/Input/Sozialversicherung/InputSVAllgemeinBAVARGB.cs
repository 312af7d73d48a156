using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using Common_Core.UserConfig;
using Common_Base_Calc.Types.Interfaces;
using ZaldeNor.Sozialversicherung.Input;
using ZaldeNor.Sozialversicherung.Input.Base;

namespace Tool_Core.BAVArbG.Service.Input.Sozialversicherung
{
    /// <summary>
    /// Input-Adapter für die gemeinsamen Eingaben für die Berechnung der GKV und der GRV.
    /// </summary>
    public class InputSVAllgemeinBAVARGB : InputSVBAVARGB, IInputSVAllgemein
    {
        /// <summary>
        /// Adds nothing to the shared base; it only provides the IInputSVAllgemein type.
        /// </summary>
        public InputSVAllgemeinBAVARGB(Kunde kunde1, int year1, bool useDefaultBrutto, decimal bruttogehalt)
            : base(kunde1, year1, useDefaultBrutto, bruttogehalt)
        { }
    }
}
