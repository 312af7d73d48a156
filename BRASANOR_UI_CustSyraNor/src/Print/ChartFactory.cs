/*
 * Declares a chart factory for this customer assembly that adds nothing to the shared Common_Base
 * charting factory; its constructor only calls the base constructor.
 */
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinChart;

using Common_Base.Types;
using Common_Base.Enums;

using Common_Base.Charting.ChartUtil;


using System.Windows.Forms;
using Tool_Core.BRASANOR;
using Tool_Core.BRASANOR.Model.SzenarioDaten;

using Common_Base.Print;



namespace BRASANOR_UI_CustSyraNor.Print
{
    public class ChartFactory: Common_Base.Charting.ChartUtil.ChartFactory
    {
        public ChartFactory()
            : base()
        {

        }
    }
}
