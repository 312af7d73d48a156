/*
 * Extends the shared table text generator so that fillVersorgungswegeRente also sets the
 * after-implementation gap table from the customer's scenario.
 */
using System.Windows.Forms;

using Common_Print.TextGenerators;







namespace Tool_Print.BRINONO.Print
{
    /// <summary>
    /// Textgenerator für Tabellenwerte
    /// </summary>
    public class TXTextGenAuswertungTabellen: Common_Print.TextGenerators.TXTextGenAuswertungTabellen
    {
        protected override void fillVersorgungswegeRente()
        {
            base.fillVersorgungswegeRente();
            // Runs after the inherited filling, so this value is set last.
            setVersorgungsLueckeNachUmsetzung(getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung());
        }
    }
}
