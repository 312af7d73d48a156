/*
 * Configures a 3D cylinder stacked column chart with euro-formatted Y labels, a left-hand legend,
 * swapped rows and columns, a 75 scale and shifted, unrotated X labels. setData passes the table
 * to the inherited setData first, then builds a one- or two-colour palette from the row count and
 * the flag. setReportChart applies the inherited report settings and then moves the legend to the
 * top.
 */
using System.Collections.Generic;
using System.Data;
using System.Drawing;

using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.SpecificCharts;

namespace UltraChartService.Factory
{
    /// <summary>
    /// Summary description for ALVOVIA
    /// </summary>
    internal class ChartALVOVIA : CylinderStackColumnChart3D, IChartALVOVIA
    {
        public override void setChart()
        {
            base.setChart();

            base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            base.Legend.Location = LegendLocation.Left;
            base.Data.SwapRowsAndColumns = true;
            base.Transform3D.Scale = 75;

            base.Axis.X.Labels.Orientation = TextOrientation.Custom;
            base.Axis.X.Labels.OrientationAngle = 0;
            base.Axis.X.Labels.LabelStyle.Dx = -25;
            base.Axis.X.Labels.LabelStyle.Dy = 15;
        }

        public void setData(DataTable dt, bool hatBESTTarif)
        {
            setData(dt);
            // The palette depends on the row count and the flag. With one row and hatBESTTarif
            // true, only the first colour is used. With one row and the flag false, only the
            // second colour is used. With two or more rows, both colours are used in that order,
            // whatever the flag.
            bool mehrereTarife = dt.Rows.Count > 1;
            List<Color> listColors = new List<Color>();
            if (mehrereTarife || hatBESTTarif)
            {
                listColors.Add(Color.FromArgb(0, 0, 81, 158));
            }
            if (mehrereTarife || !hatBESTTarif)
            {
                listColors.Add(Color.FromArgb(0, 123, 166, 65));
            }

            // CustomLinear takes its colours from CustomPalette, so the palette is assigned
            // together with the model style.
            base.ColorModel.CustomPalette = listColors.ToArray();
            base.ColorModel.ModelStyle = ColorModels.CustomLinear;
        }

        protected override void setReportChart()
        {
            base.setReportChart();
            base.Legend.Location = LegendLocation.Top;
        }
    }
}
