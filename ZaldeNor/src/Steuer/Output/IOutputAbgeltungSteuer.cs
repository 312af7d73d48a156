/*
 * Write-only Abgeltungsteuer sink with KIST and SOLI parts. Only EinkommenAST can also be read
 * back.
 */
namespace ZaldeNor.Steuer.Output
{
    public interface IOutputAbgeltungSteuer
    {
        void setAbgeltungsteuer(decimal value);

        void setAbgeltungsteuerKIST(decimal value);

        void setAbgeltungsteuerSOLI(decimal value);

        void setEinkommenAST(decimal value);

        decimal getEinkommenAST();

    }
}
