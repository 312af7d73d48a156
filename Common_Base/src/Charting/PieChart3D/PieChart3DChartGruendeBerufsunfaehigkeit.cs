/*
 * Shows a fixed six-slice 3D pie chart of the reasons for occupational disability. setData binds a
 * table of label and decimal share, and setChart adjusts the legend, tooltip, 3D view and palette
 * after the base setup. The six shares add up to exactly 1 (0.1593 + 0.1462 + 0.2101 + 0.0772 +
 * 0.094 + 0.3132).
 */
using System.Data;
using System.ComponentModel;
using Common_Base.Charting.Interfaces;
using Common_Base.Config;

namespace Common_Base.Charting.PieChart3D
{
    /// <summary>
    /// Zusammenfssungsbeschreibung für PieChart3DChartGruendeBerufsunfaehigkeit.
    /// </summary>
    [ToolboxItem(true)]
    public class PieChart3DChartGruendeBerufsunfaehigkeit : PieChart3D, IChartGruendeBerufsunfaehigkeit
    {
        /// <summary>
        /// Always binds the same six rows; the m suffix stores each share directly as decimal.
        /// </summary>
        public void setData()
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bezeichnung", typeof(string));
            dt.Columns.Add("Wert", typeof(decimal));
            dt.Rows.Add(new object[] { "Krebs und andere bösartige Geschwülste", 0.1593m });
            dt.Rows.Add(new object[] { "Sonstige Erkrankungen", 0.1462m });
            dt.Rows.Add(new object[] { "Erkrankungen des Skelett- und Bewegungsapparat", 0.2101m });
            dt.Rows.Add(new object[] { "Erkrankungen des Herzens und des Gefäßsystem", 0.0772m });
            dt.Rows.Add(new object[] { "Unfälle", 0.094m });
            dt.Rows.Add(new object[] { "Nervenkrankheiten", 0.3132m });

            // The table needs both columns in place before binding: the first column gives the
            // slice labels and the second gives the values.
            DataSource = dt;
            DataBind();
        }
        
        public override void setChart()
        {
            base.setChart();

            // Slices whose share falls below this percentage would be merged into an "others"
            // slice; no share can fall below -1, so every slice stays separate.
            this.PieChart3D.OthersCategoryPercent = -1;

            // The legend takes half of the chart area, which leaves room for the long German
            // labels.
            base.Legend.SpanPercentage = 50;

            base.Legend.Margins.Top = 0;
            base.Legend.Margins.Bottom = 0;
            // The negative left margin pulls the legend further left than its default position.
            base.Legend.Margins.Left = -8;
            base.Legend.Margins.Right = 0;

            base.Tooltips.Display = Infragistics.UltraChart.Shared.Styles.TooltipDisplay.MouseMove;
            // A share of 0.0772 shows as "7.72 %", because the % specifier multiplies by 100.
            base.Tooltips.FormatString = "<DATA_VALUE: #,##0.00 %>";
            
            base.Transform3D.Scale = 100;
            base.Transform3D.Perspective = 50;
            base.Transform3D.XRotation = 30;
            base.Transform3D.YRotation = 12;

            base.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear;
            // Six colours match the six rows in order, so the first row ("Krebs ...") gets the
            // orange-yellow colour.
            base.ColorModel.CustomPalette = new System.Drawing.Color[]
            {
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGELB(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorBLAU(),
                (System.Drawing.Color)ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU()
            };
        }
    }
}
