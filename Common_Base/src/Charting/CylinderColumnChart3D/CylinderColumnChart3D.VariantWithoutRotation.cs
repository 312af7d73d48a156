/*
 * Abstract base for the cylinder column charts. setChart runs the AxisChart setup, applies
 * set3DSettings, switches the type to CylinderColumnChart and turns off row-wise skin coloring.
 * Subclasses call it first and then adjust the result.
 */
using System.ComponentModel;
using System.Runtime.InteropServices;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Application;
using Common_Base.Config;

namespace Common_Base.Charting.CylinderColumnChart3D
{
    [ToolboxItem(false)]
    [ClassInterface(ClassInterfaceType.None)]
    public abstract class CylinderColumnChart3D : AxisChart
    {
        public override void setChart()
        {
            base.setChart();
		
            this.set3DSettings();

            this.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.CylinderColumnChart;
            this.ColorModel.Skin.ApplyRowWise = false;
        }
    }
}
