/*
 * Read-only input for the yield comparison; Renditevorgabe comes from the UKR enum, not the FPR
 * one.
 */
using Tool_Core.UKR.Types.Enums;
namespace Tool_Core.UKR.Model.Adapter.RenditeVergleich {
    public interface IInputRenditeVergleich {
        decimal getAbschlagssteuersatzgesamt();
        decimal getNettorendite();
        Renditevorgabe getRenditevorgabe();
        decimal getIndividuelleRenditeVorSteuer();
    }
}
