/*
 * Sets up the shared 3D column chart with the 3D defaults, skin colours not applied row-wise,
 * swapped data and its own scale.
 */
using System.ComponentModel;

using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.ColumnChart3D
{
    [ToolboxItem(false)]
    public abstract class ColumnChart3D : AxisChart
    {
        public override void setChart()
        {
            base.setChart();

            // The scale of 85 set below replaces the 60 set here, so it must follow this call.
            set3DSettings();
            ChartType = ChartType.ColumnChart3D;

            ColorModel.Skin.ApplyRowWise = false;

            Data.SwapRowsAndColumns = true;

            //Veränderungen im gewünschten 3D-Ansicht.
            Transform3D.Scale = 85;
            Transform3D.XRotation = 120;
            Transform3D.YRotation = 000;
        }
    }
}
