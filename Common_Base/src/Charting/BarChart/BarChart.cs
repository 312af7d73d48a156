/*
 * Sets up the shared 2D bar chart look. After the axis setup it hides the grid lines, selects the
 * bar chart type, adds percentage value labels on the bars when an application context exists, and
 * hides the X axis.
 */
using System.ComponentModel;
using System.Drawing;

using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;

using Common_Base.Application;
using Common_Base.Config;

namespace Common_Base.Charting.BarChart
{
    /// <summary>
    /// BarChart.
    /// </summary>
    [ToolboxItem(false)]
    public abstract class BarChart : AxisChart
    {
	    /**
	     * Einstellung von Chartvariablen.
	     */
	    public override void setChart()
	    {
		    base.setChart();

		    Set2DSettings();
		    ChartType = ChartType.BarChart;			
		    // Value labels use the percent format, which multiplies by 100, so a value of 0.3749
		    // prints as 37.49 %. They take the configured default font, so without a context no
		    // value labels are added.
		    if (AppContextProvider.getApplicationContext () != null)
		    {
			    ChartTextCollection collection = BarChart.ChartText;	  
			    ChartTextAppearance chartTextAppearance = new ChartTextAppearance();
			    chartTextAppearance.Row = -2;
			    chartTextAppearance.Column = -2;
			    chartTextAppearance.Visible = true;
			    chartTextAppearance.HorizontalAlign = StringAlignment.Far;
			    chartTextAppearance.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
			    chartTextAppearance.ChartTextFont = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
			    collection.Add(chartTextAppearance);
            }

		    Axis.X.Visible = false;
	    }
    }
}
