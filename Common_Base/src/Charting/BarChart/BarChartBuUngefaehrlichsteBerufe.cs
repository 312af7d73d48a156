/*
 * Reuses the BarChartBUGefaehrlichsteBerufe setup for a second fixed occupation table, changing
 * only the data rows, the X maximum and the Y label width. Because setData is virtual in the
 * parent, a caller that holds the parent type still binds this table.
 */
using System.ComponentModel;
using System.Data;

using Infragistics.UltraChart.Shared.Styles;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;


namespace Common_Base.Charting.BarChart
{
    /// <summary>
    /// BarChartBuUngefaehrlichsteBerufe.
    /// </summary>
    [ToolboxItem(true)]
    public class BarChartBuUngefaehrlichsteBerufe : BarChartBUGefaehrlichsteBerufe, IChartBUUngefaehrlichsteBerufe
    {
        /// <summary>
        /// setzt die Werte des Chart mit Bu ungefährlichste Berufe.
        /// </summary>
        public override void setData()
        {
            // The two-column layout is the same as the parent's, so the inherited percent formats
            // apply. These rows run from 0.0799 down to 0.0362, which show as 7.99 % down to 3.62
            // %.
            DataTable dt = new DataTable();

            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Wert", typeof(decimal));

            //update am 17.01.2011
            dt.Rows.Add("Nautiker, Kapitäne", 0.0799);
            dt.Rows.Add("Manager, Unternehmer", 0.0755);
            dt.Rows.Add("Architekten", 0.0724);
            dt.Rows.Add("Vermessungsingenieure", 0.0695);
            dt.Rows.Add("Apotheker", 0.0660);
            dt.Rows.Add("Verbandsleiter", 0.0647);
            dt.Rows.Add("Bergbau-Hütten-Gießerei-Ingenieure", 0.0601);
            dt.Rows.Add("Elektroingenieure", 0.0595);
            dt.Rows.Add("Tierärzte", 0.0588);
            dt.Rows.Add("Rechtsvertreter", 0.0543);
            dt.Rows.Add("Sonstige Fertigungsingenieure", 0.0539);
            dt.Rows.Add("Chemiker", 0.0537);
            dt.Rows.Add("Maschinenbauingenieure", 0.0462);
            dt.Rows.Add("Ärzte", 0.0410);
            dt.Rows.Add("Physiker", 0.0362);

            this.DataSource = dt;
            Data.SwapRowsAndColumns = true;
            DataBind();
        }

        /// <summary>
        /// 2. Ebene der Chart Darstellung.
        /// setzt die neuen Farben des Diagramm.
        /// setzt die weiteren Parameter des Diagramms.
        /// </summary>
        public override void setChart()
        {
            base.setChart();

            // base.setChart() first sets the X maximum to 0.7, so this assignment must come after
            // it. With a maximum of 0.1, the largest value, 0.0799, fills about 80 % of the axis.
            this.Axis.X.RangeMax = 0.1;
            // The wider label area of 200 fits names such as Bergbau-Hütten-Gießerei-Ingenieure.
            this.Axis.Y.Extent = 200;
        }
    }
}
