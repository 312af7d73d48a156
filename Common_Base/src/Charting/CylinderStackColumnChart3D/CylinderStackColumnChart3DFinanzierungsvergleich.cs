/*
 * Builds a stacked comparison of the net cost of an annuity loan and of a bullet loan with pension
 * insurance. A second stack segment is added only when the second option is cheaper. setChart
 * applies X label offsets, a currency axis format and a two-color palette on top of the base
 * setup.
 */
using System.Data;
using System.Drawing;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using System.ComponentModel;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DFinanzierungsvergleich : CylinderStackColumnChart3D, IChartFinanzierungsvergleich
    {
        public void setData(decimal nettoaufwandAnnuitaet, decimal nettoaufwandFest, decimal minderaufwand, bool isMehraufwand, decimal darlehen)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Nettoaufwand", typeof(decimal));

            // When isMehraufwand is true, the table has a single numeric column. Otherwise a
            // Minderaufwand column is added, with 0 in the annuity row and minderaufwand stacked
            // onto the bullet-loan row.
            if (isMehraufwand == true)
            {
                dt.Rows.Add("Annuitäten-\ndarlehen", nettoaufwandAnnuitaet);
                dt.Rows.Add("Festdarlehen mit\nRentenversicherung", nettoaufwandFest);
            }
            else
            {
                dt.Columns.Add("Minderaufwand", typeof(decimal));
                dt.Rows.Add("Annuitäten-\ndarlehen", nettoaufwandAnnuitaet, 0);
                dt.Rows.Add("Festdarlehen mit\nRentenversicherung", nettoaufwandFest, minderaufwand);
            }

            DataSource = dt;
            DataBind();
        }


        public override void setChart()
        {
            base.setChart();

            Axis.X.Labels.OrientationAngle = 0;
            Axis.X.Labels.Orientation = TextOrientation.Custom;
            Axis.X.Labels.LabelStyle.Dx = -35;
            Axis.X.Labels.LabelStyle.Dy = 15;
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            // The second entry pairs with the Minderaufwand column, which exists only when the
            // else branch above runs.
            ColorModel.CustomPalette = new Color[] { 
                ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS() };

        }


    }
}
