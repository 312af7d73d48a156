/*
 * Abstract base for 2D bar charts. It runs the axis-chart setup and switches the type to a bar
 * chart. When an application context exists, it adds a value-label appearance shown as a
 * percentage with two decimals in the configured default font. It then hides the X axis.
 */
using Infragistics.UltraChart.Resources.Appearance;
using Common_Base.Application;
using System.ComponentModel;
using Infragistics.UltraChart.Shared.Styles;
using Common_Base.Config;

namespace UltraChartService.Factory.SpecificCharts
{
    [ToolboxItem(false)]
    public abstract class BarChart : UltraChartService.Factory.Charts.TypeCharts.AxisChart
    {
        public override void setChart()
        {
            base.setChart();
            Set2DSettings();
            ChartType = ChartType.BarChart;

            // With no application context, no value labels are added and the configuration lookup
            // below is skipped.
            if (AppContextProvider.getApplicationContext() != null)
            {
                ChartTextCollection mChartTextCol = base.BarChart.ChartText;
                ChartTextAppearance mChartTextApp = new ChartTextAppearance();
                mChartTextApp.Row = -2;
                mChartTextApp.Column = -2;
                mChartTextApp.Visible = true;
                mChartTextApp.HorizontalAlign = System.Drawing.StringAlignment.Far;
                mChartTextApp.ItemFormatString = "<DATA_VALUE: #,##0.00 %>";
                mChartTextApp.ChartTextFont =
                    ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
                mChartTextCol.Add(mChartTextApp);
            }

            Axis.X.Visible = false;
        }
    }
}
