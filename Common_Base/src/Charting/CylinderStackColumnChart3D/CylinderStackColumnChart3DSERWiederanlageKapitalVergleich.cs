/*
 * Pairs two lists of key/value amounts by index into a stacked table of saved and lost capital,
 * labelled by the first list's keys, and binds it. setChart moves the legend to the bottom, shifts
 * the X labels and hides the Z axis.
 */
using System.ComponentModel;
using EvraRia.Collection.Interfaces;
using System.Data;
using System.Collections.Generic;
using Infragistics.UltraChart.Shared.Styles;
using Common_Base.Charting.Interfaces;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DSERWiederanlageKapitalVergleich : CylinderStackColumnChart3D, IChartSERWiederanlageKapitalVergleich
    {
        public void setData(IListJN<KeyValuePair<decimal, decimal>> listeWiederanlage, IListJN<KeyValuePair<decimal, decimal>> listeVerbleibende)
        {
            DataTable dt = new DataTable();
            // The label column holds decimal keys rather than strings, so the X labels are
            // numbers.
            dt.Columns.Add("Bezeichnung", typeof(decimal));
            dt.Columns.Add("Angespartes Kapital", typeof(decimal));
            dt.Columns.Add("Verlorenes Kapital", typeof(decimal));

            // Stops at the shorter list. With 10 and 8 entries, only 8 rows are built and the last
            // two entries of the first list are dropped. An empty list gives an empty table.
            for (int i = 0; i < listeWiederanlage.size() && i < listeVerbleibende.size(); i++)
                dt.Rows.Add(listeWiederanlage.get(i).Key, listeWiederanlage.get(i).Value, listeVerbleibende.get(i).Value);

            DataSource = dt;
            DataBind();
        }
        public override void setChart()
        {
            base.setChart();
            Legend.SpanPercentage = 35;


            Legend.Location = LegendLocation.Bottom;
            Axis.X.Labels.LabelStyle.Dx = -15;
            Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";
            Axis.Z.Visible = false;
        }




    }
}
