using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.ChartElements;

using Common_Base.Types;
using Common_Base.Exceptions;
using Common_Base.Enums;

using Common_Base.Charting.ChartUtil;
using Common_Base.Util;


using System.Windows.Forms;
using Tool_Core.BRASANOR;
using Tool_Core.BRASANOR.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Model.StammDaten;
using Tool_Core.BRASANOR.Calculator;
using Tool_Core.BRASANOR.Exceptions;

using Common_Base_Calc.Types.Charting;
using Common_Base.Print;

using Tool_Print.BRASANOR.ChartingConfig.DataTableKonfig.Farbschema;


namespace BRASANOR_UI_CustSyraNor.Print
{
    /// <summary>
    /// Adds no behaviour of its own and exists so this namespace has its own ChartFactory type
    /// deriving from the common one.
    /// </summary>
    public class ChartFactory: Common_Base.Charting.ChartUtil.ChartFactory
    {
        public ChartFactory()
            : base()
        {

        }
    }
}
