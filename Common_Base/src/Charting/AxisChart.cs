/*
 * Adds axis handling to the shared chart base. The default setChart styles the X, Y and Z axes,
 * turns their grid lines on and hides the labels of the secondary axes. Set2DSettings switches
 * those grid lines off again, so 2D subclasses call base.setChart() first and Set2DSettings
 * afterwards. The range overloads give one axis a custom range before running the virtual
 * setChart. The report overload then adds the colour or grayscale step from UltraChartExt.
 */
using System;
using System.ComponentModel;
using System.Drawing;

using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;

using Common_Base.Types.Chart.Enums;
using Common_Base.Application;
using Common_Base.Config;

namespace Common_Base.Charting
{
    /// <summary>
    /// AxisChart
    /// </summary>
    [ToolboxItem(false)]
    public abstract class AxisChart : UltraChartExt
    {
	    /**
	     * setzt alle axis des Diagramms.
	     * @param axis welche Achse soll dargest. werden
	     * @param rangeMin - unterste Grenze ist kleinerer Wert!
	     * @param rangeMax - die obere Grenze ist der grössere Wert!
	     */
	    public void setChart(EnumAxis axis, decimal rangeMin, decimal rangeMax)
	    {
		    AxisAppearance axisAppear = null;
		    switch (axis)
		    {
			    case EnumAxis.AchseX : axisAppear = Axis.X; break;
                    case EnumAxis.AchseY: axisAppear = Axis.Y; break;
                    case EnumAxis.AchseZ: axisAppear = Axis.Z; break;
		    }
		    // RangeMin and RangeMax only take effect while RangeType is Custom. The decimal bounds
		    // are converted to double, so 0.85m becomes 0.85.
		    axisAppear.RangeType = AxisRangeType.Custom;
		    axisAppear.RangeMin = (double)rangeMin;
		    axisAppear.RangeMax = (double)rangeMax;
		
		    // setChart() is virtual, so the most derived override runs here, after the range was
		    // set. An override that sets its own range on the same axis replaces the bound passed
		    // in. For example, BarChartVersicherungsschutz resets the X maximum to 0.85.
		    setChart();
	    }
	
	    /** 
	     * Anpassung der Axis und Farben für Berichte zur Inkludierung in Word/PDF.
	     * 
	     * @param axis
	     * @param rangeMin
	     * @param rangeMax
	     * @param withColor
	     */
	    public void setReportChart(EnumAxis axis, decimal rangeMin, decimal rangeMax, Boolean withColor)
	    {
		    setChart(axis, rangeMin, rangeMax);
		
		    // setReportChart(withColor) runs setChart() once more before the grayscale step, so on
		    // this path the full chart setup runs twice.
		    setReportChart(withColor);
	    }
	
	    /**
	     * Einstellung von Chartvariablen
	     */
	    public override void setChart()
	    {
		    // The base sets the legend, the tooltips, the white background and the CustomLinear
		    // colour model. The axis settings below build on that.
		    base.setChart();

		    //Standardeinstellungen
		    Axis.X.Labels.Font = font;
		    Axis.X.Labels.Visible = true;
		    Axis.X.Labels.WrapText = true;
		    Axis.X.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.None;
		    Axis.X.MajorGridLines.Visible = true;
		    Axis.X.MinorGridLines.Visible = true;
		
		    // The built-in Arial 8.75 pt font is replaced by the configured default font only when
		    // an application context has been set.
		    if (AppContextProvider.getApplicationContext() != null)
		    {
			    Axis.X.Labels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
			    Axis.X.Labels.SeriesLabels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
		    }
		
		    //Diagrammachse Y einstellen
		    Axis.Y.Labels.Font = font;
		    Axis.Y.Labels.SeriesLabels.Font = font;
		    Axis.Y.Labels.WrapText = true;
		    Axis.Y.Labels.Visible = true;
		    Axis.Y.TickmarkStyle = AxisTickStyle.Smart;
		    Axis.Y.MajorGridLines.Visible = true;
		    Axis.Y.MinorGridLines.Visible = true;
		    if (AppContextProvider.getApplicationContext() != null)
		    {
			    Axis.Y.Labels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
			    Axis.Y.Labels.SeriesLabels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
		    }

		    if (AppContextProvider.getApplicationContext() != null)
		    {
			    Axis.Z.Labels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
			    Axis.Z.Labels.SeriesLabels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
		    }
		    Axis.Z.MajorGridLines.Visible = true;
		    Axis.Z.MinorGridLines.Visible = true;
		    Axis.Z.Labels.Font = font;
		    Axis.Z.Labels.WrapText = true;
		
		    //Diagrammachse X2 einstellen
		    Axis.X2.Labels.Visible = false;
		    Axis.X2.Labels.WrapText = true;
		
		    //Diagrammachse Y2 einstellen
		    Axis.Y2.Labels.Visible = false;
		    Axis.Y2.Labels.WrapText = true;
		
		    //Diagrammachse Z2 einstellen
		    Axis.Z2.Labels.Visible = false;
		    Axis.Z2.Labels.WrapText = true;
	    }	
	    /**
	     * setzt die 2D-Settings.
	     * 
	     * Gitterlinien sollen verschwinden.
	     */
	    protected override void Set2DSettings()
	    {
		    // The base Set2DSettings in UltraChartExt is empty. This override turns off the grid
		    // lines that setChart turned on, so it only has effect when it runs after setChart, as
		    // BarChart.setChart calls it.
		    base.Set2DSettings();
		
		    Axis.X.MajorGridLines.Visible = false;
		    Axis.X.MinorGridLines.Visible = false;
		    Axis.Y.MajorGridLines.Visible = false;
		    Axis.Y.MinorGridLines.Visible = false;
		    Axis.Z.MajorGridLines.Visible = false;
		    Axis.Z.MinorGridLines.Visible = false;
	    }
    }
}
