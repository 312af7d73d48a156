/*
 * Draws a stacked 3D column chart that drops every data column whose values all print as "0",
 * together with that column's colour, so each remaining column keeps its own colour. setData
 * builds five configured paint elements, scans the columns, removes the zero columns and their
 * colours, loads the remaining colours into the skin and then calls the inherited setData. A table
 * with no rows hides the chart and passes on a new empty table. setChart sets the chart type, the
 * custom skin, a top legend and euro labels.
 */
using System.Collections.Generic;
using System.Data;

using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using UltraChartService.Factory.SpecificCharts;
using Common_Base.Config;

namespace UltraChartService.Factory
{
    /// <summary>
    /// Beschreibung für ChartKVNR.
    /// </summary>
    internal class ChartKVNR : Stack3DColumnChart, IChartKVNR
    {
        public override void setData(DataTable dt)
        {
            List<PaintElement> paintElements = new List<PaintElement>();
            paintElements.Add( new PaintElement(ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN()));
            paintElements.Add(new PaintElement(ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte()));
            paintElements.Add(new PaintElement(ConfigManager.getInstance().getVisualStyle().getChartColorBLAU()));
            paintElements.Add(new PaintElement(ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE()));
            paintElements.Add(new PaintElement(ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT()));

            List<DataColumn> listDC = new List<DataColumn>();

            List<PaintElement> listPE = new List<PaintElement>();

            // When there are no rows, the chart is hidden and the skin is left unchanged.
            if (dt.Rows.Count == 0)
            {
                dt = new DataTable();
                base.Visible = false;

            }
            else
            {
                for (int i = 0; i < dt.Columns.Count; i++)
                {
                    


                    bool leereSpalte = false;
                    // leereSpalte becomes true at the first cell whose text is not "0". A column
                    // is collected only if the flag stays false. Only the exact text "0" counts
                    // here, so a decimal printed as "0.00" keeps its column.
                    foreach (DataRow r in dt.Rows)
                    {
                        if (!r[i].ToString().Equals("0"))
                        {

                            leereSpalte = true;
                            break;
                        }


                    }
                    if (!leereSpalte)
                    {

                        listDC.Add(dt.Columns[i]);
                        // Column i is paired with colour i-1, so the colours start at column 1.
                        // Example: with columns label, a, b, c, if b is all "0" then b and colour
                        // 1 are dropped, and a keeps colour 0 while c keeps colour 2.
                        listPE.Add(paintElements[i-1]);
                    }
                }
                // Columns and colours are removed only after the index loop has finished, because
                // removing columns inside that loop would shift the indices it relies on.
                foreach (DataColumn dc in listDC)
                {
                    dt.Columns.Remove(dc);
                    
                }
                foreach (PaintElement pe in listPE)
                {
                    paintElements.Remove(pe);
                }


                // Only the colours of the remaining columns are added, keeping the colours in the
                // same order as the columns; the colours of an earlier setData are dropped first.
                base.ColorModel.Skin.PEs.Clear();
                base.ColorModel.Skin.PEs.AddRange(paintElements.ToArray());

            }
            base.setData(dt);

        }

        public override void setChart()
        {
            base.setChart();

            // This overrides the CylinderStackColumnChart3D type set by the base
            // Stack3DColumnChart.setChart.
            base.ChartType = ChartType.Stack3DColumnChart;
            base.Legend.Location = LegendLocation.Top;
            base.ColorModel.ModelStyle = ColorModels.CustomSkin;


            base.ColorModel.Skin.ApplyRowWise = false;
            base.Legend.Margins.Left = -5;

            base.Axis.X.Labels.Orientation = TextOrientation.Custom;
            base.Axis.X.Labels.OrientationAngle = -20;

            base.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0.00 €>";
        }
    }
}
