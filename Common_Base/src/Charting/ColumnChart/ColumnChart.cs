namespace Common_Base.Charting.ColumnChart
{
    using System.ComponentModel;

    using Infragistics.UltraChart.Shared.Styles;
    using Infragistics.UltraChart.Resources.Appearance;

    /**
     * ColumnChart.
     */
    [ToolboxItem(false)]
    public abstract class ColumnChart : AxisChart
    {
	    /**
	     * 2. Komponente im Diagramm des Chart
	     * setzt individuelle Einstellungen hinsichtlich der Säulendarstellung.
	     */
	    public override void setChart()
	    {
		    // Set2DSettings removes the grid lines turned on by AxisChart.setChart.
		    base.setChart();
		
		    Set2DSettings();
		    ChartType = ChartType.ColumnChart;
		    // Columns touch inside a series, and there is a one-unit gap between series.
		    ColumnChart.ColumnSpacing = 0;
		    ColumnChart.SeriesSpacing = 1;
	    }
    }
}
