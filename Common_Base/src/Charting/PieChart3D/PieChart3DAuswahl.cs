/*
 * Draws a pie with one slice per product, sized by its net return, with no legend and alternating
 * slices pulled apart. setChart adjusts the base pie settings. SetChart(Color) runs setChart first
 * and then replaces the palette with the single given color.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using EvraRia.Collection.Interfaces;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using System.Drawing;

namespace Common_Base.Charting.PieChart3D
{
    [ToolboxItem(true)]
    public class PieChart3DAuswahl : PieChart3D, IChartPie3DAuswahl
    {
        public void setData(IListJN<Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem> liste)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Value", typeof(decimal));

            // Each item adds one row, so an empty list gives an empty table.
            foreach (Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem item in liste)
            {
                dt.Rows.Add(item.getProduktShortName(), item.getNettorendite());
            }

            DataSource = dt;
            DataBind();
        }
        public override void setChart()
        {
            base.setChart();
            // Overrides the base class's false setting, so alternating slices are drawn apart.
            PieChart3D.BreakAlternatingSlices = true;
            PieChart3D.BreakDistancePercentage = 40;
            PieChart3D.RadiusFactor = 100;
            PieChart3D.StartAngle = 50;
            Legend.Visible = false;
            Transform3D.Scale = 100;
        }
        public void SetChart(Color colorPie)
        {
            setChart();
            ColorModel.CustomPalette = new System.Drawing.Color[] { colorPie };
        }
    }
}
