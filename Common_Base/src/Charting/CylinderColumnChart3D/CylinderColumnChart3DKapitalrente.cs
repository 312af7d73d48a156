/*
 * Draws capital pension values as 3D cylinders tinted by Eignung. setData turns the three Eignung
 * values into colors, drops one column from the given table and binds it with rows and columns
 * swapped. setChart then adds one skin paint element per stored color, so setData has to run
 * before setChart. GetColor maps each Eignung to a configured chart color.
 */
using System.ComponentModel;
using System.Data;
using System.Drawing;

using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using Common_Base_Calc.Types.Enums;


namespace Common_Base.Charting.CylinderColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderColumnChart3DKapitalrente : CylinderColumnChart3D, IChartKapitalrente
    {
        /// <summary>
        /// Holds the colors for GIR, FKP and Privat, in that order. setData fills it and setChart
        /// reads it; it stays null until setData runs.
        /// </summary>
        private Color[] farbenEignung;

        public void setData(DataTable dt, Eignung eignungGIR, Eignung eignungFKP, Eignung eignungPrivat)
        {
            this.farbenEignung = new Color[] { GetColor(eignungGIR), GetColor(eignungFKP), GetColor(eignungPrivat) };

            this.Data.SwapRowsAndColumns = true;
            // Removes the column from the caller's own table object, so that table needs at least
            // three columns.
            dt.Columns.RemoveAt(2);			//RZ entfällt
            this.DataSource = dt;
            this.DataBind();
        }

        public override void setChart()
        {
            base.setChart();

            this.Legend.Visible = false;

            this.Axis.X.Labels.OrientationAngle = 0;
            this.Axis.X.Labels.Orientation = TextOrientation.Custom;
            this.Axis.X.Labels.LabelStyle.Dx = -40;
            this.Axis.X.Labels.LabelStyle.Dy = 15;

            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";

            this.Axis.Z.Labels.Visible = false;

            this.Transform3D.Scale = 75;
            this.Transform3D.XRotation = 120;
            this.Transform3D.YRotation = 0;

            this.Tooltips.Display = TooltipDisplay.MouseMove;

            // CustomSkin makes the chart use the paint elements added below. Each element is a
            // vertical gradient from a color to itself, so each one is flat.
            this.ColorModel.ModelStyle = ColorModels.CustomSkin;
            foreach (Color c in farbenEignung)
            {
                this.ColorModel.Skin.PEs.Add(new PaintElement(c, c, GradientStyle.Vertical));
            }
        }

        private Color GetColor(Eignung eignung)
        {
            // GREEN, YELLOW and RED each get their own configured color; any other value falls
            // through to gray.
            if (eignung == Eignung.GREEN) return (Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN();
            else if (eignung == Eignung.YELLOW) return (Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGELB();
            else if (eignung == Eignung.RED) return (Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT();
            else return (Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU();
        }




    }
}
