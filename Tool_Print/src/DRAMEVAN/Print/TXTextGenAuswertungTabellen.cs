/*
 * Extends the common evaluation-table text generator so that, after the inherited pension-route
 * fill, the supply-gap-after-implementation table stored with the customer's scenario is handed to
 * the base generator.
 */
using Common_Base.Charting;
using Common_Base.Charting.ChartUtil;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Print.TextGenerators;
using Common_Print.Util;
using EvraRia.Util;
using System.Windows.Forms;
using Tool_Core.DRAMEVAN.Model.Szenariodaten;
using Common_Base.Types.Finance;
using Common_Print.Util;
using ZaldeNor.Sozialversicherung.Input.Base;
using ZaldeNor.Versorgungsluecke.Input;
using Common_Base.Types.Chart;

namespace Tool_Print.DRAMEVAN.Print
{
    public class TXTextGenAuswertungTabellen : Common_Print.TextGenerators.TXTextGenAuswertungTabellen
    {

        #region Protected Methods

        
        /// <summary>
        /// Keeps the inherited fill step as it is and adds one table hand-over after it.
        /// </summary>
        protected override void fillVersorgungswegeRente() 
        {
            // The base fill runs first; the supply-gap-after-implementation table is handed over
            // only afterwards, taken from the scenario's precomputed tables.
            base.fillVersorgungswegeRente();

            // Each getter in this chain must return an object; a missing customer, scenario or
            // table set throws here.
            base.setVersorgungsLueckeNachUmsetzung(getKunde().getSzenario().getTabellen().getTabelleVersorgungsLueckeNachUmsetzung());
        }

        #endregion Protected Methods
    }
}
