/*
 * Shows a pension split into Nettorente, Steuern and KV/PV as two stacked cylinders, "vor
 * AltEinkG" and "nach AltEinkG". setData maps the six amounts onto the two rows. setChart uses the
 * same layout as the BAV Umwandlung chart: bottom legend with 35 percent span, flat shifted X
 * labels, hidden Z axis and euro values.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;

using Common_Base.Charting.Interfaces;

namespace Common_Base.Charting.CylinderStackColumnChart3D
{
    [ToolboxItem(true)]
    public class CylinderStackColumnChart3DBesteuerungGRV : CylinderStackColumnChart3D, IChartBesteuerungGRV
    {
        /// <summary>
        /// The gkv amounts come first among the parameters but are placed last in each row. The
        /// columns run Nettorente, Steuern, KV/PV.
        /// </summary>
        public void setData(decimal gkvVorAltEinkG,
            decimal steuernVorAltEinkG,
            decimal nettoRenteVorAltEinkG,
            decimal gkvNachAltEinkG,
            decimal steuernNachAltEinkG,
            decimal nettoRenteNachAltEinkG)
        {
            DataTable dataList = new DataTable();
            dataList.Columns.Add("Bezeichnung", typeof(string));
            dataList.Columns.Add("Nettorente", typeof(decimal));
            dataList.Columns.Add("Steuern", typeof(decimal));
            dataList.Columns.Add("KV/PV", typeof(decimal));
			// Each stack's height is the sum of its three parts. For example, 1000 net, 50 taxes
			// and 110 KV/PV make a stack 1160 high.
			dataList.Rows.Add(new object[]{"vor AltEinkG",
                    nettoRenteVorAltEinkG,
                    steuernVorAltEinkG,
                    gkvVorAltEinkG
            });
			dataList.Rows.Add(new object[]{"nach AltEinkG",
                    nettoRenteNachAltEinkG,
                    steuernNachAltEinkG,
                    gkvNachAltEinkG
            });

            this.DataSource = dataList;
            this.DataBind();
        }

        public override void setChart()
        {
            base.setChart();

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
