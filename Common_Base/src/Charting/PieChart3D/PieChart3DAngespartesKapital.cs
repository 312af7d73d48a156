/*
 * Builds a pie of the parts that make up saved capital, leaving out optional parts that are
 * switched off or zero. The chart is hidden when every part is zero. setData fills the table and
 * records containsData, and setChart reads that flag. setData must therefore run first; otherwise
 * the flag is still false and the chart gets hidden.
 */
using System.ComponentModel;
using System.Data;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;
using EvraRia.Collection.Interfaces;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Common_Base.Charting.PieChart3D
{

    [ToolboxItem(true)]
    public class PieChart3DAngespartesKapital : PieChart3D, IChartAngespartesKapital3DPie
    {
        /// <summary>
        /// setData sets this to true as soon as one row holds a non-zero value.
        /// </summary>
        private bool containsData;

        public void setData(decimal nettoBeitragProzent, decimal zinsenProzent, decimal steuerErsparnisProzent, decimal sonstigeFoerderung, IListJN<string> labelTexte, decimal arbeitgeberfoerderung, bool mitArbeitgeberfoerderung, bool showZinsen)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Value", typeof(decimal));

            // labelTexte is read at fixed positions 0 to 4. Positions 1, 3 and 4 are read only
            // when their row is added.
            dt.Rows.Add(labelTexte.get(0), nettoBeitragProzent);            
            if (showZinsen)
            {
                dt.Rows.Add(labelTexte.get(1), zinsenProzent);
            }
            dt.Rows.Add(labelTexte.get(2), steuerErsparnisProzent);
            if (sonstigeFoerderung > 0) { dt.Rows.Add(labelTexte.get(3), sonstigeFoerderung); }
            // The employer row needs both a positive amount and mitArbeitgeberfoerderung set. For
            // example, an amount of 200 with the flag false adds no row.
            if (arbeitgeberfoerderung > 0)
            {
                if (mitArbeitgeberfoerderung)
                {
                    dt.Rows.Add(labelTexte.get(4), arbeitgeberfoerderung); 
                }
            }

            containsData = false;
            foreach (DataRow dataRow in dt.Rows)
            {
                if ((decimal)dataRow[1] != 0.0M)
                {
                    containsData = true;
                    break;
                }
            }

            DataSource = dt;
            DataBind();
        }


        public override void setChart()
        {
            base.setChart();

            Legend.Location = LegendLocation.Bottom;
            Legend.Margins.Top = -5;
            ColorModel.ModelStyle = ColorModels.CustomLinear;
            // The palette has five fixed entries, while the table holds two to five rows depending
            // on the flags above.
            ColorModel.CustomPalette = new System.Drawing.Color[] { ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(),
                ConfigManager.getInstance().getVisualStyle().getChartColorGELB(),
                ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN()};

            // This can only hide the chart, never show it: a chart that is already hidden stays
            // hidden even when containsData is true.
            if (Visible) { Visible = containsData; }
        }
    }
}
