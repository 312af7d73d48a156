/*
 * Write-only sink for the three Umlage amounts, U1 to U3.
 */
namespace ZaldeNor.Sozialversicherung.Output
{
    public interface IOutputUmlage
    {
        void setUmlage_U1(decimal umlageu1);

        void setUmlage_U2(decimal umlageu2);

        void setUmlage_U3(decimal umlageu3);
    }
}
