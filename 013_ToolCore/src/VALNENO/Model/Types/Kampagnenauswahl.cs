using Common_Base_Calc.Types.Enums;
namespace Tool_Core.VALNENO.Model.Types {
    /// <summary>
    /// KEINEAUSWAHL is the state before any campaign type has been picked.
    /// </summary>
    public enum Kampagnenauswahl {
        KEINEAUSWAHL,
        SCHNELLKAMPAGNE,
        DETAILLIERTEKAMPAGNE
    }
}
