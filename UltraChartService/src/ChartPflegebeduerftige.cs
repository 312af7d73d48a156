/*
 * Draws a 3D pie chart of the number of people needing care at three care levels. setChart sets
 * the title, a thousands-separated label format and a three-colour palette, and breaks every slice
 * 10 percent away from the centre. setData(int, int, int) builds a table with one label and value
 * row per level and passes it to the DataTable overload of setData. Dispose frees the designer
 * container when one exists.
 */
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;


using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using UltraChartService.Factory.SpecificCharts;
using Common_Base.Config;


namespace UltraChartService.Factory
{
    /// <summary>
    /// Summary description for ChartPflegebeduerftige.
    /// </summary>
    public class ChartPflegebeduerftige : PieChart3D, IChartPflegebeduerftige
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public override void setChart()
        {
            base.setChart();

            base.PieChart3D.Labels.FormatString = "<DATA_VALUE: #,##0>";

            base.TitleTop.Text = "Zahl der Pflegebedürftigen in Deutschland";
            base.ColorModel.CustomPalette = new Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT(), ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN(), ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU() };

            // This turns slice breaking back on after the base PieChart3D.setChart has switched it
            // off.
            base.PieChart3D.BreakAllSlices = true;
            base.PieChart3D.BreakDistancePercentage = 10;

        }

        public void setData(int pflegestufe1, int pflegestufe2, int pflegestufe3)
        {


            DataTable dt = new DataTable();
            dt.Columns.Add("Bez", typeof(string));
            dt.Columns.Add("Wert", typeof(int));

            // Rows are added in level order 1 to 3, the same order as the three palette colours.
            dt.Rows.Add("Pflegestufe 1", pflegestufe1);
            dt.Rows.Add("Pflegestufe 2", pflegestufe2);
            dt.Rows.Add("Pflegestufe 3", pflegestufe3);
            setData(dt);
        }


        protected override void Dispose(bool disposing)
        {
            // The container is disposed only when disposing is true and a container exists. Base
            // disposal always follows.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        }
        #endregion
    }
}
