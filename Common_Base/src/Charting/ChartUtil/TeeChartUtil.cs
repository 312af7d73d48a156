/*
 * Exports a TeeChart chart as a PNG, GIF or JPEG image, either to a file whose extension picks the
 * format or into a byte array in a format the caller names. The shorter overloads fill in defaults
 * and pass down to one full overload per target. Both full overloads change the caller's chart in
 * place: they save the panel color and outer bevel, paint the panel white, hide all four title
 * areas, optionally set the legend alignment, size the chosen exporter, save, and then put the
 * color and bevel back.
 */
using Common_Base.Types.Chart.Enums;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using System;
using System.Drawing;
using System.IO;
namespace Common_Base.Charting.ChartUtil
{
    /// <summary>
    /// Klasse mit allgemeinen Hilfsmethoden für Diagramme
    /// </summary>
    public class TeeChartUtil
    {
        #region Methods
        #region exportChart

        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="chartImagePath">der Dateiname</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        public static void exportChart(Chart chart, string chartImagePath, int imgWidth, int imgHeight)
        {
            // Passes a null alignment, so the legend keeps its current alignment, and continues
            // through the next overload with print settings applied.
            exportChart(chart, chartImagePath, imgWidth, imgHeight, null);
        }

        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="chartImagePath">der Dateiname</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        /// <param name="align">Alignment der Legende</param>
        public static void exportChart(Chart chart, string chartImagePath, int imgWidth, int imgHeight, LegendAlignments? align)
        {
            // Print settings are on by default; they only affect JPEG grayscale.
            exportChart(chart, chartImagePath, imgWidth, imgHeight, align, true);
        }

        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="chartImagePath">der Dateiname</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        /// <param name="align">Alignment der Legende</param>
        /// <param name="usePrintsettings">Printsettings berücksichtigen</param>
        public static void exportChart(Chart chart, string chartImagePath, int imgWidth, int imgHeight, LegendAlignments? align, bool usePrintsettings)
        {
            // The format comes from the file extension, not from a parameter; unknown extensions
            // fall back to GIF.
            Common_Base.Types.Chart.Enums.ChartImageFormat grafikFormat = getExportGrafikFormat(chartImagePath);

            // Panel color and outer bevel are captured before they are overwritten so the end of
            // this method can restore them.
            Color color = chart.Panel.Brush.Color;
            BevelStyles outer = chart.Panel.Bevel.Outer;
            // The image is drawn on a white panel with no header, subheader, footer or subfooter;
            // these settings are made on the live chart object.
            chart.Panel.Brush.Color = Color.White;
            chart.SubFooter.Visible = false;
            chart.Footer.Visible = false;
            chart.SubHeader.Visible = false;
            chart.Header.Visible = false;
            // With a null alignment the legend is left as the chart already has it.
            if (align != null)
            {
                chart.Legend.Alignment = align.Value;
            }
            chart.Panel.Bevel.Outer = BevelStyles.None;

            // getExportGrafikFormat only returns PNG, GIF or JPG, so exactly one of these cases
            // runs.
            switch (grafikFormat)
            {
                case Common_Base.Types.Chart.Enums.ChartImageFormat.PNG:
                    // Width and height are set on the exporter just before Save, so each export
                    // uses the size passed to this call.
                    chart.Export.Image.PNG.Height = imgHeight;
                    chart.Export.Image.PNG.Width = imgWidth;
                    chart.Export.Image.PNG.Save(chartImagePath);
                    break;
                case Common_Base.Types.Chart.Enums.ChartImageFormat.GIF:
                    chart.Export.Image.GIF.Height = imgHeight;
                    chart.Export.Image.GIF.Width = imgWidth;
                    chart.Export.Image.GIF.Save(chartImagePath);
                    break;
                case Common_Base.Types.Chart.Enums.ChartImageFormat.JPG:
                    chart.Export.Image.JPEG.Height = imgHeight;
                    chart.Export.Image.JPEG.Width = imgWidth;

                    // Grayscale is assigned on every JPEG export, so a value left from an earlier
                    // call does not carry over.
                    if (usePrintsettings)
                    {
                        // True only when the shared print setting for graphics color is
                        // SCHWARZWEISS.
                        chart.Export.Image.JPEG.GrayScale = Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == Common_Base.Types.Chart.Enums.GraphicsColor.SCHWARZWEISS;
                    }
                    else
                    {
                        chart.Export.Image.JPEG.GrayScale = false;
                    }

                    chart.Export.Image.JPEG.Save(chartImagePath);
                    break;
            }

            // Only the two saved values are put back; hidden titles and any legend alignment set
            // above stay on the chart.
            chart.Panel.Brush.Color = color;
            chart.Panel.Bevel.Outer = outer;
        }

        /// <summary>Ermittelt das Format der Grafik.</summary>
        /// <param name="chartImagePath">den Dateinamen der Grafik</param>
        private static Common_Base.Types.Chart.Enums.ChartImageFormat getExportGrafikFormat(string chartImagePath)
        {
            // Compares the upper-cased path suffix, so "Report.png" and "REPORT.PNG" both give
            // PNG; a null path throws on ToUpper.
            if (chartImagePath.ToUpper().EndsWith(".PNG"))
            {
                return Common_Base.Types.Chart.Enums.ChartImageFormat.PNG;
            }
            else if (chartImagePath.ToUpper().EndsWith(".GIF"))
            {
                return Common_Base.Types.Chart.Enums.ChartImageFormat.GIF;
            }
            else if (chartImagePath.ToUpper().EndsWith(".JPG"))
            {
                return Common_Base.Types.Chart.Enums.ChartImageFormat.JPG;
            }
            else
            {
                // Any other ending falls back to GIF, for example "chart.bmp" or "chart.jpeg",
                // since only ".JPG" is matched for JPEG.
                return Common_Base.Types.Chart.Enums.ChartImageFormat.GIF;
            }
        }
        #endregion

        #region exportChartToByteArray
        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        public static byte[] exportChart(Chart chart, int imgWidth, int imgHeight)
        {
            // NONE leaves the legend alignment unchanged; the next overload adds print settings
            // and JPG output.
            return exportChart(chart, imgWidth, imgHeight, LegendPlacement.NONE);
        }

        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        /// <param name="legendPlacement">Platzierung der Legende</param>
        public static byte[] exportChart(Chart chart, int imgWidth, int imgHeight, Common_Base.Types.Chart.Enums.LegendPlacement legendPlacement)
        {
            // Defaults to applying print settings and producing JPEG bytes.
            return exportChart(chart, imgWidth, imgHeight, legendPlacement, true, Common_Base.Types.Chart.Enums.ChartImageFormat.JPG);
        }

        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        /// <param name="legendPlacement">Platzierung der Legende</param>
        /// <param name="usePrintsettings">Printsettings berücksichtigen</param>
        public static byte[] exportChart(Chart chart, int imgWidth, int imgHeight, Common_Base.Types.Chart.Enums.LegendPlacement legendPlacement, bool usePrintsettings)
        {
            return exportChart(chart, imgWidth, imgHeight, legendPlacement, usePrintsettings, Common_Base.Types.Chart.Enums.ChartImageFormat.JPG);
        }


        /// <summary>Exportiert die übergebene Grafik.</summary>
        /// <param name="chart">Das Tee-Chart Objekt</param>
        /// <param name="imgWidth">Breite</param>
        /// <param name="imgHeight">Höhe</param>
        /// <param name="legendPlacement">Platzierung der Legende</param>
        /// <param name="usePrintsettings">Printsettings berücksichtigen</param>
        /// <param name="imageFormat">Format der Grafik</param>
        public static byte[] exportChart(Chart chart, int imgWidth, int imgHeight, Common_Base.Types.Chart.Enums.LegendPlacement legendPlacement, bool usePrintsettings,
                                            Common_Base.Types.Chart.Enums.ChartImageFormat imageFormat)
        {
            // Saved before the stream is opened and restored inside the using block, before the
            // bytes are copied out.
            Color color = chart.Panel.Brush.Color;
            BevelStyles outer = chart.Panel.Bevel.Outer;
            byte[] imgByte;
            using (MemoryStream m = new MemoryStream())
            {
                chart.Panel.Brush.Color = Color.White;
                chart.SubFooter.Visible = false;
                chart.Footer.Visible = false;
                chart.SubHeader.Visible = false;
                chart.Header.Visible = false;
                // NONE is skipped here because convertLegendPlacement maps it to null, which has
                // no alignment to assign.
                if (legendPlacement != LegendPlacement.NONE)
                {
                    chart.Legend.Alignment = convertLegendPlacement(legendPlacement).Value;
                }
                chart.Panel.Bevel.Outer = BevelStyles.None;

                // Unlike the file variant, the format is given by the caller; a value matching
                // none of the cases saves nothing, and an empty array is returned.
                switch (imageFormat)
                {
                    case Common_Base.Types.Chart.Enums.ChartImageFormat.PNG:
                        chart.Export.Image.PNG.Height = imgHeight;
                        chart.Export.Image.PNG.Width = imgWidth;
                        chart.Export.Image.PNG.Save(m);
                        break;
                    case Common_Base.Types.Chart.Enums.ChartImageFormat.GIF:
                        chart.Export.Image.GIF.Height = imgHeight;
                        chart.Export.Image.GIF.Width = imgWidth;
                        chart.Export.Image.GIF.Save(m);
                        break;
                    case Common_Base.Types.Chart.Enums.ChartImageFormat.JPG:
                        // Same grayscale rule as the file export: taken from PrintSettings only
                        // when usePrintsettings is true, otherwise forced off.
                        if (usePrintsettings)
                        {
                            chart.Export.Image.JPEG.GrayScale = Common_Base.Print.PrintSettings.getInstance().getGrafikfarbe() == Common_Base.Types.Chart.Enums.GraphicsColor.SCHWARZWEISS;
                        }
                        else
                        {
                            chart.Export.Image.JPEG.GrayScale = false;
                        }
                        chart.Export.Image.JPEG.Height = imgHeight;
                        chart.Export.Image.JPEG.Width = imgWidth;
                        chart.Export.Image.JPEG.Save(m);
                        break;
                }
                chart.Panel.Brush.Color = color;
                chart.Panel.Bevel.Outer = outer;
                // Copies the written bytes while the stream is still open, so the result holds
                // exactly what the exporter saved into it.
                imgByte = m.ToArray();
            }
            return imgByte;

        }
        #endregion
        #endregion
        /// <summary>
        /// Konvertiert die Typesafe Enum-Konstante auf den Steema.TeeChart Type
        /// </summary>
        /// <param name="legendPlacement">Die zu konvertierende Enum-Konstante</param>
        /// <returns>Das Steema.TeeChart Objekt</returns>
        public static Nullable<LegendAlignments> convertLegendPlacement(Common_Base.Types.Chart.Enums.LegendPlacement legendPlacement)
        {
            // Maps each placement to the TeeChart alignment of the same side; NONE and any value
            // not listed give null, meaning no alignment should be applied.
            switch (legendPlacement)
            {
                case Common_Base.Types.Chart.Enums.LegendPlacement.NONE:
                    return null;
                case Common_Base.Types.Chart.Enums.LegendPlacement.BOTTOM:
                    return LegendAlignments.Bottom;
                case Common_Base.Types.Chart.Enums.LegendPlacement.RIGHT:
                    return LegendAlignments.Right;
                case Common_Base.Types.Chart.Enums.LegendPlacement.LEFT:
                    return LegendAlignments.Left;
                case Common_Base.Types.Chart.Enums.LegendPlacement.TOP:
                    return LegendAlignments.Top;
                default:
                    return null;
            }
        }
    }
}
