/*
 * Sets the monthly money needed in the BU case against existing BU-Versorgung plus BU-Lücke, as
 * two stacked cylinders. setData builds a table with no label column. The first row holds only the
 * need and the second row only the existing coverage and the gap, with zeros elsewhere.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DBUVersorgung : CylinderStackColumnChart3D, IChartBUVersorgung
    {

        public void setData(decimal gewuenschtesBUEinkommen,
                            decimal bestehendeBUVersorgung,
                            decimal buLuecke)
        {

            DataTable dataList = new DataTable();
            dataList.Columns.Add("Geldbedarf p.M. im BU-Fall", typeof(decimal));
            dataList.Columns.Add("bestehende BU-Versorgung p.M.", typeof(decimal));
            dataList.Columns.Add("BU-Lücke p.M.", typeof(decimal));
            // The zeros keep each value in its own stack. With a need of 3000, coverage of 1800
            // and a gap of 1200, both stacks reach 3000.
            dataList.Rows.Add(new object[] {
                    gewuenschtesBUEinkommen,
                    0,
                    0
            });
            dataList.Rows.Add(new object[] {
                    0,
                    bestehendeBUVersorgung,
                    buLuecke
            });

            this.DataSource = dataList;
            this.DataBind();
        }



        public override void setChart()
        {
            base.setChart();

            this.Legend.Location = LegendLocation.Bottom;
            this.Legend.SpanPercentage = 45;

            // With no label column there are no category names to show, so the legend carries the
            // segment names instead.
            this.Axis.X.Labels.Visible = false;

            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            this.Axis.Z.Visible = false;

        }
    }
}
