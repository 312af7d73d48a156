using Common_Base_Calc.Types.Enums;
namespace Tool_Core.VALNENO.Model.Types {
    /// <summary>
    /// KEINEAUSWAHL is the state before any campaign type has been picked.
    /// </summary>
    public enum Kampagnenauswahl {
        KEINEAUSWAHL,
        SCHNELLKAMPAGNE,
        DETAILLIERTEKAMPAGNE,

        // Further names for the values above, as the screens (Tool_UI, DrateMex) use them.
        MANUELLE_KAMPAGNE = KEINEAUSWAHL,
        Schnellkampagne = SCHNELLKAMPAGNE,
        Vorbelegung = SCHNELLKAMPAGNE,
        FABEKA = SCHNELLKAMPAGNE
    }
}
