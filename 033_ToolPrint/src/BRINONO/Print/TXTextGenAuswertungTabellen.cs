using System.Windows.Forms;

using Common_Print.TextGenerators;

using Common_Base.Print.Standard;

using Common_Base.TableElements;
using Common_Base.TableElements.Printable;
using Common_Base.Data.Report.Tabellen;

using Common_Base.Calc.Tabellen;

using Common_Base.Enum;
using Tool_Print.BRINONO.Printables;

using EvraRia.Spacers;

using Common_Core.Runtime;

namespace Tool_Print.BRINONO.Print
{
    /// <summary>
    /// Textgenerator für Tabellenwerte
    /// </summary>
    public class TXTextGenAuswertungTabellen: Common_Print.TextGenerators.TXTextGenAuswertungTabellen
    {
        /// <summary>
        /// Runs the base filling of the pension provision channel figures first, then adds the
        /// scenario's remaining pension gap after the recommended measures are carried out.
        /// </summary>
        protected override void fillVersorgungswegeRente()
        {
            base.fillVersorgungswegeRente();
            // Order matters only if the base step sets values this call relies on or would
            // overwrite.
            setVersorgungsLueckeNachUmsetzung(getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung());
        }
    }
}
