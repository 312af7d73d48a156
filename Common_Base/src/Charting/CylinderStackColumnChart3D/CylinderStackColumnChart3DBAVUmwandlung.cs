/*
 * Compares net pay before and after the Umwandlung as two stacked cylinders. setData builds one
 * row per situation, and each row's three amount columns become the stacked segments. The string
 * column supplies the names "aktuell" and "neu mit bAV". setChart places the legend below, lays
 * the X labels flat and shifted, hides the Z axis and formats the Y axis in euros.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DBAVUmwandlung : CylinderStackColumnChart3D, IChartBAVUmwandlung
    {
        public void setData(decimal nettoeinkommenNachAbzuegen_VorUmwandlung,
                            decimal nettoeinkommenNachAbzuegen_NachUmwandlung,
                            decimal sparleistungVLAbzugVorUmwandlung,
                            decimal sparleistungVLAbzugNachUmwandlung,
                            decimal gesamtsummeVorhandenerBeitragBAVMaximalFoerderbar,
                            decimal gesamtsummeSparleistung)
        {
            DataTable dataList = new DataTable();
            dataList.Columns.Add("Bezeichnung", typeof(string));
            dataList.Columns.Add("Nettoauszahlung", typeof(decimal));
            dataList.Columns.Add("VL-Sparleistung", typeof(decimal));
            dataList.Columns.Add("bAV-Sparleistung", typeof(decimal));

            // The current stack shows the existing bAV contribution, the new stack the total
            // saving amount.
            dataList.Rows.Add(new object[] { "aktuell",
                    nettoeinkommenNachAbzuegen_VorUmwandlung, 
                    sparleistungVLAbzugVorUmwandlung,
                    gesamtsummeVorhandenerBeitragBAVMaximalFoerderbar
             });

            // The new stack uses the after-Umwandlung net and VL amounts, with
            // gesamtsummeSparleistung in the bAV segment.
            dataList.Rows.Add(new object[] { "neu mit bAV", 
                    nettoeinkommenNachAbzuegen_NachUmwandlung,
                    sparleistungVLAbzugNachUmwandlung,
                    gesamtsummeSparleistung
             });

            this.DataSource = dataList;
            this.DataBind();
        }

        public override void setChart()
        {
            base.setChart();

            // The legend takes 35 percent of the chart to hold the three segment names.
            this.Legend.SpanPercentage = 35;
            this.Legend.Location = LegendLocation.Bottom;
            this.Axis.X.Labels.LabelStyle.Dy = 10;
            this.Axis.X.Labels.LabelStyle.Dx = -30;

            this.Axis.X.Labels.Orientation = TextOrientation.Custom;
            this.Axis.X.Labels.OrientationAngle = 0;

            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            this.Axis.Z.Visible = false;
        }


    }
}
