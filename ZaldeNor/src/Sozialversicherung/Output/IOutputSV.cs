/*
 * Write-only sink shared by Sozialversicherung outputs. It takes contribution amounts and rates
 * for AN, AG and Gesamt, plus separate AN and AG brutto values. IOutputGKVPV extends it.
 */
namespace ZaldeNor.Sozialversicherung.Output
{
    /// <summary>
    /// Interface für SV-Ausgabeparameter
    /// </summary>
    public interface IOutputSV
    {

        void setBeitragAN(decimal beitragAN);

        void setBeitragAG(decimal beitragAG);

        void setBeitragGesamt(decimal beitragGesamt);

        void setBeitragssatzAN(decimal beitragssatzAN);

        void setBeitragssatzAG(decimal beitragssatzAG);

        void setBruttoAN(decimal brutto);

        void setBruttoAG(decimal brutto);

    }
}
