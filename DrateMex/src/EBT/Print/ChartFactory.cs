/*
 * Builds an Infragistics UltraChart as a 3D column chart of euro amounts with a fixed Y range, and
 * colours each column by the suitability assigned to its product. chartKapitalRente sets the axes,
 * labels, tooltips and 3D view, then calls setEignungFarbeOhneVerlauf. That method reads the
 * product in column 2 of every row, turns the product's Eignung into a colour through setColor,
 * and appends one flat PaintElement per row via setFarbeOhneVerlauf. It then removes that column
 * before binding, so the DataTable passed in is changed for the caller as well.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using EvnoTo.EBT.Model.SzenarioDaten;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Common_Base_Calc.Types.Enums;
using Common_Base.Config;

namespace DrateMex.EBT.Print
{
    public abstract class ChartFactory : Common_Base.Charting.ChartUtil.ChartFactory
    {
        /// <summary>
        /// Infragistics label format used for the Y labels and the tooltips: the data value as
        /// whole euros with group separators and no decimals.
        /// </summary>
        private const String FORMAT_EURO_OHNECENT = "<DATA_VALUE: #,##0 €>";
        /// <summary>
        /// One shared font instance is assigned to both axes' labels of every chart built here.
        /// </summary>
        private static readonly Font Font = new Font("Arial", 8);

        public static UltraChart chartKapitalRente(UltraChart chart, DataTable dt,
                                                  double rangeMax,
                                                   System.Collections.Generic.IDictionary<EBTProdukt, Eignung> produktEignungen,
                                                  bool blackWhite)
        {
            
            chart.ChartType = ChartType.ColumnChart3D;
            chart.Axis.Y.Labels.Orientation = TextOrientation.Custom;

            chart.Axis.Y.Labels.ItemFormatString = FORMAT_EURO_OHNECENT;
            chart.ColumnChart.ColumnSpacing = 1;
            chart.Border.Color = Color.Transparent;
            chart.Legend.Visible = false;
            chart.Data.SwapRowsAndColumns = true;
            chart.Axis.Y.Labels.Visible = true;
            chart.Axis.Y.Labels.Font = Font;
            chart.Axis.X.Labels.Font = Font;
            chart.Axis.X.Labels.Visible = true;
            chart.Axis.X.Labels.Orientation = TextOrientation.Custom;
            chart.Axis.X.Labels.OrientationAngle = 0;
            chart.Axis.X.Labels.LabelStyle.Dx = -40;
            chart.Axis.X.Labels.LabelStyle.Dy = 15;

            chart.Axis.X.Labels.Font = Font;
            chart.Axis.Z.Extent = 0;
            chart.Axis.Z.Visible = false;
            chart.Axis.X.Labels.SeriesLabels.Visible = false;
            chart.Axis.Z2.Labels.Visible = false;
            chart.Axis.X2.Labels.Visible = false;
            chart.Axis.Y2.Labels.Visible = false;
            chart.Tooltips.Format = TooltipStyle.Custom;
            chart.Tooltips.Display = TooltipDisplay.OnMouseOver;
            chart.Tooltips.FormatString = FORMAT_EURO_OHNECENT;
            chart.Tooltips.HighlightDataPoint = false;

            chart.Axis.X.MajorGridLines.Visible = true;
            chart.Axis.X2.MajorGridLines.Visible = true;
            chart.Axis.X.MinorGridLines.Visible = true;

            chart.Axis.Y.MajorGridLines.Visible = true;
            chart.Axis.Y2.MajorGridLines.Visible = true;
            chart.Axis.Y.MinorGridLines.Visible = true;

            chart.Axis.Z.MajorGridLines.Visible = true;
            chart.Axis.Z2.MajorGridLines.Visible = true;
            chart.Axis.Z.MinorGridLines.Visible = true;
            chart.Axis.X.Labels.SeriesLabels.LabelStyle.Dy = 10;

            // The Y axis runs from 0 to rangeMax instead of scaling to the data, so values above
            // rangeMax fall outside the drawn range.
            chart.Axis.Y.RangeType = Infragistics.UltraChart.Shared.Styles.AxisRangeType.Custom;
            chart.Axis.Y.RangeMin = 0;
            chart.Axis.Y.RangeMax = rangeMax;

            chart.Axis.X.Extent = 25;

            // With the CustomSkin model, the column colours come from Skin.PEs, which
            // setEignungFarbeOhneVerlauf fills just below, before DataBind.
            chart.ColorModel.Skin.ApplyRowWise = false;
            chart.ColorModel.ModelStyle = ColorModels.CustomSkin;

            // Must run while dt still has its product column at index 2; the call removes that
            // column, so only the remaining columns reach DataSource.
            setEignungFarbeOhneVerlauf(dt, produktEignungen, chart);
            View3DAppearance v3DApp = new View3DAppearance();
            v3DApp.Scale = 75;
            v3DApp.XRotation = 120;
            v3DApp.YRotation = 0;
            chart.Transform3D = v3DApp;
            chart.DataSource = dt;
            chart.DataBind();


            // The black-and-white conversion runs last, once colours and binding are in place.
            if (blackWhite) SetChartColorBlackWhite(chart);
            return chart;
        }
        /// <summary>
        /// Maps EIGNUNG_1, EIGNUNG_2 and EIGNUNG_3 to the visual style's matching chart colours
        /// from ConfigManager; any other Eignung gets the getChartColorWuZGRAU colour.
        /// </summary>
        private static Color setColor(Eignung eignung)
        {
            if (eignung == Eignung.EIGNUNG_1) return ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN();
            if (eignung == Eignung.EIGNUNG_2) return ConfigManager.getInstance().getVisualStyle().getChartColorWuZGELB();
            if (eignung == Eignung.EIGNUNG_3) return  ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT();
            return ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU();
        }
        private static void setEignungFarbeOhneVerlauf(DataTable dt, System.Collections.Generic.IDictionary<EBTProdukt, Eignung> produktEignungen, UltraChart chart)
        {
            // Each variable holds one product's colour, whatever its name suggests: rotFarbe for
            // GIR, gelbFarbe for FKP, grauFarbe for GNP. Each stays Gray when produktEignungen has
            // no entry for that product. Example: {GIR: EIGNUNG_1, FKP: EIGNUNG_3} gives GIR the
            // EIGNUNG_1 colour, FKP the EIGNUNG_3 colour and GNP Gray.
            Color rotFarbe = Color.Gray;
            Color gelbFarbe = Color.Gray;
            Color grauFarbe = Color.Gray;


            foreach (KeyValuePair<EBTProdukt, Eignung> pair in produktEignungen)
            {
                EBTProdukt prod = pair.Key;
                switch (prod)
                {
                    case EBTProdukt.GIR: {
                        rotFarbe = setColor(pair.Value);
                       break; }
                    case EBTProdukt.FKP: {
                        gelbFarbe = setColor(pair.Value);
                       break; }
                    case EBTProdukt.GNP: {
                        grauFarbe = setColor(pair.Value);
                        break; }
                }
            }

            // The paint elements are added in row order, so the skin's nth colour matches the nth
            // product row; ApplyRowWise is false for that reason. The loop runs once per
            // product row.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                // Column 2 must hold an EBTProdukt value for the cast; the branch picks that
                // product's colour gathered above.
                if (EBTProdukt.FKP == (EBTProdukt)dt.Rows[i][2]) setFarbeOhneVerlauf(chart, gelbFarbe );
                else if (EBTProdukt.GNP == (EBTProdukt)dt.Rows[i][2]) setFarbeOhneVerlauf(chart, grauFarbe);
                else if (EBTProdukt.GIR == (EBTProdukt)dt.Rows[i][2]) setFarbeOhneVerlauf(chart, rotFarbe);
               
                
            }
            // Dropping the product column here leaves only the label and value columns for
            // binding, and the caller's table loses it for good.
            dt.Columns.RemoveAt(2);
        }

        /// <summary>
        /// Equal start and end colours with GradientStyle.None give a flat fill; each call appends,
        /// so the call order decides which column gets which colour.
        /// </summary>
        private static void setFarbeOhneVerlauf(UltraChart chartverlauf, Color color)
        {
            chartverlauf.ColorModel.Skin.PEs.Add(new PaintElement(color, color, Infragistics.UltraChart.Shared.Styles.GradientStyle.None));
        }
    }
}
