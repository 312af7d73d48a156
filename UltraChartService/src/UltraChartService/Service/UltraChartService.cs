using Common_Base.Charts.Interfaces;
using Common_Base.Types.Chart;
using Infragistics.Win.UltraWinChart;

namespace UltraChartService.Service
{
    /// <summary>
    /// Implements the chart service on top of UltraChart. The bar, stacked-bar and pie getters each
    /// return a new UltraChart built by createDefaultChart. The bar-line getter and every image
    /// getter return null, so callers must handle a null result. The 3D and 2D helpers take a chart
    /// and change it in place.
    /// </summary>
    public class UltraChartService : IChartService
    {
        /// <summary>
        /// Fixes the 3D view to scale 60, with a 120 degree turn about X and none about Y, and
        /// turns perspective off.
        /// </summary>
        private static void set3DSettings(UltraChart chart)
        {
            chart.Transform3D.Scale = 60;
            chart.Transform3D.XRotation = 120;
            chart.Transform3D.YRotation = 0;
            chart.Transform3D.Perspective = 0;
        }

        private static void set2DSettings(UltraChart chart)
        {
            
        }

        public object getBarChart(ChartDescriptionBar chartDescription)
        {
            return createDefaultChart(chartDescription);
        }

        public byte[] getBarChartImg(ChartDescriptionBar chartDescription)
        {
            return null;
        }

        public object getStackedBarChart(ChartDescriptionBar chartDescription)
        {
            return createDefaultChart(chartDescription);
        }

        public byte[] getStackedBarChartImg(ChartDescriptionBar chartDescription)
        {
            return null;
        }

        public object getBarLineChart(ChartDescriptionBarLine chartDescription)
        {
            return null;
        }

        public byte[] getBarLineChartImg(ChartDescriptionBarLine chartDescription)
        {
            return null;
        }

        public object getPieChart(ChartDescriptionPie chartDescription)
        {
            return createDefaultChart(chartDescription);
        }

        public byte[] getPieChartImg(ChartDescriptionPie chartDescription)
        {
            return null;
        }

        /// <summary>
        /// A new UltraChart is created on every call, so no two callers share a chart instance.
        /// </summary>
        private static UltraChart createDefaultChart(ChartDescriptionBase chartDescription)
        {
            UltraChart ultraChart = new UltraChart();

            return ultraChart;
        }

        private void createDefaultChartReport(ChartDescriptionBase chartDescription, bool withColor)
        {
            createDefaultChart(chartDescription);
        }
    }
}
