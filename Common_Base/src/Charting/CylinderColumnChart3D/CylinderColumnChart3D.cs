/*
 * Abstract base for 3D cylinder column charts. setChart runs the axis-chart setup and the 3D
 * settings, then fixes the chart type, column-wise skin colouring and the 3D scale and rotation.
 */
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart;


namespace Common_Base.Charting.CylinderColumnChart3D
{
    [ToolboxItem(false)]
    public abstract class CylinderColumnChart3D : AxisChart
    {
        public override void setChart()
        {
            base.setChart();
            set3DSettings();
            this.ChartType = ChartType.CylinderColumnChart3D;
            this.ColorModel.Skin.ApplyRowWise = false;
            //store the transform 3D settings
            this.Transform3D.Scale = 85;
            this.Transform3D.XRotation = 120;
            this.Transform3D.YRotation = 90;
        }  
    }
}
