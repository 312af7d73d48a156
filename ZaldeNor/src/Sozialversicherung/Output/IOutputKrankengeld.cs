/*
 * Write-only sink for the Brutto and Netto Krankengeld results.
 */
namespace ZaldeNor.Sozialversicherung.Output
{
    public interface IOutputKrankengeld
    {
        void setBruttoKrankengeld(decimal bruttoKrankengeld);

        void setNettoKrankengeld(decimal nettoKrankengeld);
    }
}
