/*
 * Charts additional costs per year as a 3D spline area. setData turns each yearly amount into a
 * monthly one, sets shortened row labels through ChartUtil and binds the table. setChart adds euro
 * formatting, a fixed rotation and a two-colour palette after the base settings.
 */
using System.Data;
using System.ComponentModel;
using Common_Base.Charting.ChartUtil;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base.Charting.SplineAreaChart3D;
using Common_Base.Charting.Interfaces;
using Common_Base_Calc.Types.Finance;
using Common_Base.Config;

namespace Common_Base.Charting.SplineAreaChart3D
{
    /// <summary>
	/// Zusammenfssungsbeschreibung für SplineAreaChart3DNebenkostensteigerung.
	/// </summary>
    [ToolboxItem(true)]
    public class SplineAreaChart3DNebenkostensteigerung : SplineAreaChart3D, IChartNebenkostensteigerung
    {
        #region Datenzugriff
        /// <summary>
        /// legendText becomes the name of the value column, so it is also the text shown in the
        /// legend.
        /// </summary>
        public void setData(IListJN<BetragDatum> nebenkosten, string legendText)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add(legendText, typeof(decimal));



            for (int i = 0; i < nebenkosten.size(); i++)
            {
                BetragDatum nebenkostem = nebenkosten.get(i);
                // Divides the yearly amount by 12 to get a monthly value, so 1,200 becomes 100;
                // the year goes into the string column.
                dt.Rows.Add(new object[] { nebenkostem.getJahr(), nebenkostem.getBetragswert() / 12 });
            }

            IListJN<string> labelStrings = new ListJN<string>();
            // Reads the year labels back from the table in row order, so the label list lines up
            // with the rows.
            foreach (DataRow row in dt.Rows)
            {
                labelStrings.add((string)row[0]);
            }

            // The row labels are set before the data is bound. The argument 10 is passed as given
            // to getModifiedLabelStrings.
            base.Data.SetRowLabels(ChartUtil.ChartUtil.getModifiedLabelStrings(labelStrings, 10));

            DataSource = dt;
            this.DataBind();
        }
        #endregion

        #region Chart einstellen
        public override void setChart()
        {
            base.setChart();

            this.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Right;

            // Shows the X labels, which are the years, but hides the series labels beneath them.
            this.Axis.X.Labels.Visible = true;
            this.Axis.X.Labels.SeriesLabels.Visible = false;
            this.Axis.Y.Labels.Visible = true;
            // Adds 5 to the current padding instead of setting a fixed value, so each call to
            // setChart increases it again.
            this.Axis.Y.Labels.Layout.Padding += 5;
            this.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Default;
            this.Axis.Y.Labels.LabelStyle.Trimming = System.Drawing.StringTrimming.Character;
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";

            this.Axis.Z.Visible = false;

            // Resets the scale left by the base 3D setup before the rotation below replaces the
            // base rotation.
            this.Transform3D.ResetScale();
            this.Transform3D.XRotation = 120;
            this.Transform3D.YRotation = 0;

            this.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            // Colours are read through getColorValue here rather than by casting, unlike the pie
            // charts.
            this.ColorModel.CustomPalette = new System.Drawing.Color[]
            {
                ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT().getColorValue(),
                ConfigManager.getInstance().getVisualStyle().getChartColorBLAU().getColorValue()
            };

            this.Tooltips.Display = Infragistics.UltraChart.Shared.Styles.TooltipDisplay.MouseMove;
            // Monthly values are shown with two decimals and the euro sign, for example "100.00
            // €".
            this.Tooltips.FormatString = "<DATA_VALUE: #,##0.00 €>";

        }
        #endregion
    }
}
