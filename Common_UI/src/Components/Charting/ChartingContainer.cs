/*
 * Hosts one chart control produced by a charting factory. The factory is a static field shared by
 * all containers; it is created for TEECHART in the static constructor and replaced whenever
 * ChartType is set, in both cases only when an application context exists. getChart<T> creates the
 * chart on first use by calling the factory method whose return type is T and adding the result.
 * On later calls it returns the first child control cast to T.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Types.Chart.Enums;
using ChartingFactory;
using ChartingFactory.Interfaces;

namespace Common_UI.Components.Charting
{
    /// <summary>
    /// Container für Charting Elemente.
    /// Unterstützt mehrere Charting Tools.
    /// </summary>
    public class ChartingContainer : UserControl
    {
        #region Member
        /// <summary>
        /// Shared by every instance, so setting ChartType on one container changes the factory that
        /// all containers use when they create their chart afterwards.
        /// </summary>
        private static IChartingFactory chartingFactory;
        private ChartServiceSelection chartType = ChartServiceSelection.TEECHART;
        #endregion

        public ChartingContainer()
        {
            this.SuspendLayout();
            this.BackColor = System.Drawing.SystemColors.Highlight;
            this.ResumeLayout(false);
        }

        static ChartingContainer()
        {
            if (AppContextProvider.getApplicationContext() != null)
            {
                chartingFactory = ChartingFactory.ChartingFactory.getInstance(ChartServiceSelection.TEECHART);
            }
        }

        #region Methoden
        /// <summary>
        /// Fügt einen zuvor setzten Chart dem Container hinzu.
        /// </summary>
        /// <param name="currentChart">Zu hinzufügender Chart</param>
        private void AddChart(IChartBase currentChart)
        {
            // Only one chart is hosted: existing children are removed, the chart is added, set up
            // via setChart and sized to the container's current size at (0, 0).
            this.Controls.Clear();
            this.Controls.Add((Control)currentChart);
            currentChart.setChart();
            currentChart.setX(0);
            currentChart.setY(0);
            currentChart.setWidth(this.Width);
            currentChart.setHeight(this.Height);
        }
        #endregion

        #region Getter/Setter
        /// <summary>
        /// Setzt den Charttyp von Teechart oder UltraWinChart.
        /// </summary>
        public ChartServiceSelection ChartType
        {
            set
            {
                chartType = value;
                if (AppContextProvider.getApplicationContext() != null)
                {
                    chartingFactory = ChartingFactory.ChartingFactory.getInstance(chartType);
                }
            }
            get { return chartType; }
        }

        /// <summary>
        /// Gibt den vorher gesetzten Chart zurück.
        /// </summary>
        /// <typeparam name="T">Gibt das zurückzugebende Chart Element an.</typeparam>
        /// <returns>Chart Element vom Typ T</returns>
        public T getChart<T>()
        {
            T chart = default(T);
            if (this.Controls.Count <= 0)
            {
                // Picks the first public factory method whose return type is exactly T and invokes
                // it without arguments.
                Type t = chartingFactory.GetType();
                System.Reflection.MethodInfo[] mis = t.GetMethods();
                foreach (System.Reflection.MethodInfo item in mis)
                {
                    if (item.ReturnType == typeof(T))
                    {
                        object result = item.Invoke(chartingFactory, null);
                        chart = (T)result;
                        break;
                    }
                }
                AddChart((IChartBase)chart);
            }
            else
            {
                // Later calls return the chart already added; the cast requires it to be of type
                // T.
                object temp = this.Controls[0];
                chart = (T)temp;
            }
            return chart;
        }
        #endregion
    }
}
