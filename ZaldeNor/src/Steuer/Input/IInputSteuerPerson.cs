/*
 * Read-only per-person tax data: Riester amounts, age, Einkuenfte by type, Kirchensteuer flag,
 * Bundesland and Versorgungsbezuege. getSummeVersorgungsbezuege takes a bavRente argument, so its
 * result depends on the caller, unlike the plain getVersorgungsbezuege.
 */
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Steuer.Input
{
    /// <summary>
    /// Interface für die Person im Steuergesamtkontext
    /// </summary>
    public interface IInputSteuerPerson
    {
        decimal getRiesterbeitrag();

        decimal getRiesterzulage();

        int getAlter();

        decimal getEinkuenfteSelbstaendig();

        decimal getEinkuenfteNichtSelbstaendig();

        decimal getEinkuenfteKapital();

        decimal getEinkuenfteVermietung();

        decimal getEinkuenfteSonstige();

        decimal getKapitalSteuerAusland();

        bool isKirchensteuerpflichtig();

        decimal getEinkunefteAltersentlastungOhneKapital();

        int getAltersentlastungsJahr();

        /// <summary>
        /// Nullable. It is the value that IKernparameterST.getKirchensteuerSatz accepts as a
        /// Bundesland?.
        /// </summary>
        Bundesland? getBundesland();

        decimal getVersorgungsbezuege();
        
        decimal getSummeVersorgungsbezuege(decimal bavRente);

        decimal getAusserordentlicheEinkuenfte();
    }
}
