/*
 * Configures and fills a stacked 3D cylinder column chart that sets a pension amount against its
 * purchasing power and the deductions from it. setChart fixes the look: chart type, borderless top
 * legend, euro-formatted Y labels and a fixed 3D rotation. setData sets a five-colour palette,
 * builds a fresh two-row table on each call and binds it as the chart's data source.
 */
using System;
using UltraChartService.Factory.SpecificCharts;
using System.Drawing;
using System.Data;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared;

using Infragistics.UltraChart.Shared.Styles;
using ChartingFactory.Interfaces.InputInterfaces;

namespace UltraChartService.Factory
{
    public class ChartRenteninformation : CylinderStackColumnChart3D, IChartRenteninformation
    {
        public override void setChart()
        {
            this.ChartType = ChartType.CylinderStackColumnChart3D;
            this.Border.Thickness = 0;

            this.Legend.Visible = true;
            this.Legend.Location = LegendLocation.Top;
            this.Legend.AlphaLevel = 0;
            this.Legend.BorderThickness = 0;
            this.Legend.MoreIndicatorText = "Legend kann aufgrund der Size nicht vollständig angezeigt werden.";

            this.Axis.BackColor = Color.White;

            // Shifts the X labels 40 units to the left.
            this.Axis.X.Labels.LabelStyle.Dx = -40;

            this.Axis.X.Labels.Orientation = TextOrientation.Custom;
            this.Axis.X.Labels.OrientationAngle = 0;

            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";

            this.Transform3D.XRotation = 130f;
            this.Transform3D.YRotation = 0f;


        }

        public void setData(
            decimal rente, decimal renteNachAbzuegen, decimal kvpv, decimal steuer, decimal inflation,
            int[] argbRente, int[] argbRenteNachAbzuegen, int[] argbKVPV, int[] argbSteuer, int[] argbInflation
            )
        {
            ColorModel.ModelStyle = ColorModels.CustomLinear;

            // The palette follows the order of the data columns added below (pension, purchasing
            // power, inflation, tax, health/care insurance), not the order of the parameters. Each
            // argb array must have at least four entries, read as alpha, red, green and blue.
            // Color.FromArgb throws ArgumentException for any value outside 0 to 255.
            ColorModel.CustomPalette = new Color[]{
                Color.FromArgb(argbRente[0], argbRente[1], argbRente[2], argbRente[3]),
                Color.FromArgb(argbRenteNachAbzuegen[0], argbRenteNachAbzuegen[1], argbRenteNachAbzuegen[2], argbRenteNachAbzuegen[3]),
                Color.FromArgb(argbInflation[0], argbInflation[1], argbInflation[2], argbInflation[3]),
                Color.FromArgb(argbSteuer[0], argbSteuer[1], argbSteuer[2], argbSteuer[3]),
                Color.FromArgb(argbKVPV[0], argbKVPV[1], argbKVPV[2], argbKVPV[3])};




            DataTable dtRente = new DataTable();

            dtRente.Columns.Add("bezeichnung", typeof(String));
            dtRente.Columns.Add("Rente lt. Renteninfo", typeof(Decimal));
            dtRente.Columns.Add("Kaufkraft der Rente", typeof(Decimal));
            dtRente.Columns.Add("Inflation", typeof(Decimal));
            dtRente.Columns.Add("Steuer", typeof(decimal));
            dtRente.Columns.Add("Kranken-/Pflegeversicherung", typeof(decimal));

            // Only the first series is filled in this row, so the gross pension stands alone as
            // the first column.
            dtRente.Rows.Add("Rente lt. Renteninfo", rente, 0, 0, 0, 0);
            // The second column stacks purchasing power, inflation, tax and insurance. If they sum
            // to the pension (700 + 150 + 100 + 50 = 1000), both columns reach the same height.
            // Nothing here checks this.
            dtRente.Rows.Add("Kaufkraft der Rente", 0, renteNachAbzuegen, inflation, steuer, kvpv);

            this.DataSource = dtRente;
            this.DataBind();
        }




    }
}
