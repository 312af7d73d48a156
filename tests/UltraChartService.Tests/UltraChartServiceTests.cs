/*
 * Checks the chart service from the UltraChartService factory: chart type, bound table, colours,
 * axes and the PNG each chart produces for the reports and screens that use it. ChartConf builds a
 * temporary conf folder whose ApplicationSettings.xml names UltraChartingFactory as chart service,
 * sets the static application context and then initialises ConfigManager. That lets
 * ChartingFactory.getInstance load the factory the way the host program does. The other tests
 * create UltraChartingFactory directly. Most tests pass in DataTables shaped like those of the
 * calculation code and then read the resulting UltraChart control through the small cast helpers.
 */
using System;
using System.Data;
using System.Drawing;
using System.IO;
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Base.Enums;
using Common_Base.Print;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using EvraRia.Util;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;
using UltraChartService.Factory;
using Xunit;

// The configuration and the application context are static, so the tests run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace UltraChartService.Tests
{
    /// <summary>Application context the host program sets before it loads the configuration.</summary>
    internal class TestAppContext : IAppContext
    {
        /// <summary>
        /// The logger and calculation date are plain fields, so the configuration code reads fixed
        /// values through this context.
        /// </summary>
        private ILog logger = LogManager.getLogger(typeof(TestAppContext));
        private IPrintSettings printSettings;
        private DateTimeJN berechnungsdatum = new DateTimeJN(2020, 1, 15);
        private bool disableDataChange;

        public void init() { }
        public ILog getLogger() { return logger; }
        public void setLogger(ILog value) { logger = value; }
        public IPrintSettings getPrintSettings() { return printSettings; }
        public void setPrintSettings(IPrintSettings value) { printSettings = value; }
        public DateTimeJN getBerechnungsdatum() { return berechnungsdatum; }
        public void setBerechnungsdatum(DateTimeJN value) { berechnungsdatum = value; }
        public bool isDisableDataChange() { return disableDataChange; }
        public void setDisableDataChange(bool value) { disableDataChange = value; }
        public void setGenericParameter(string key, object value) { }
        /// <summary>
        /// Generic parameters are neither stored nor returned; every lookup yields null.
        /// </summary>
        public object getGenericParameter(string key) { return null; }
    }

    /// <summary>A conf folder whose ApplicationSettings.xml names the UltraChart factory as chart service.</summary>
    public sealed class ChartConf : IDisposable
    {
        private readonly string path;

        public ChartConf()
        {
            // A new GUID per fixture gives each run its own folder under the temp path, and the
            // trailing separator lets file names be appended directly.
            path = Path.Combine(Path.GetTempPath(), "UltraChartService.Tests." + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(path);
            // The application context and the AppContextProvider flags are set before
            // ConfigManager.init, which reads them while it loads the configuration.
            AppContextProvider.setApplicationContext(new TestAppContext());
            AppContextProvider.AppType = ApplicationType.RV_FINANZ;
            AppContextProvider.UseBinPath = false;
            AppContextProvider.CreateFiles = true;
            AppContextProvider.CreateFolders = true;
            // Only the common path and the chart service class and assembly are written; the
            // common folder lies inside the temporary folder, so Dispose removes it as well.
            File.WriteAllText(path + "ApplicationSettings.xml", "<?xml version=\"1.0\" encoding=\"utf-8\"?>\n<ApplicationSettings>" +
                "<CommonPathAbsolute>" + path + "common" + Path.DirectorySeparatorChar + "</CommonPathAbsolute>" +
                "<ChartService><KlassenName>UltraChartService.Factory.UltraChartingFactory</KlassenName>" +
                "<AssemblieName>UltraChartService.dll</AssemblieName></ChartService></ApplicationSettings>");
            ConfigManager.init(path, false);
        }

        public void Dispose()
        {
            // The recursive delete also removes any files or folders the configuration created.
            Directory.Delete(path, true);
        }
    }

    public class UltraChartingFactoryTests : IClassFixture<ChartConf>
    {
        /// <summary>
        /// The expected colours come from the configured visual style, so the tests follow whatever
        /// style the configuration provides.
        /// </summary>
        private static IUIStyle style() { return ConfigManager.getInstance().getVisualStyle(); }

        /// <summary>
        /// The factory's charts are UltraChart controls, so the interface can be cast to the
        /// control to inspect type, colours and axes.
        /// </summary>
        private static UltraChart control(IChartBase chart) { return (UltraChart)chart; }

        /// <summary>
        /// Charts bound to a table expose it as the control's data source.
        /// </summary>
        private static DataTable table(IChartBase chart) { return (DataTable)control(chart).DataSource; }

        /// <summary>
        /// A row's values in column order, for comparison with an object array.
        /// </summary>
        private static object[] row(IChartBase chart, int index) { return table(chart).Rows[index].ItemArray; }

        /// <summary>The PNG the report places, at the size the caller set.</summary>
        private static void assertPng(byte[] png, int width, int height)
        {
            // The image is decoded from the bytes, so a wrong format or a wrong size fails here
            // and not in the report.
            using (Image image = Image.FromStream(new MemoryStream(png)))
            {
                Assert.Equal(System.Drawing.Imaging.ImageFormat.Png.Guid, image.RawFormat.Guid);
                Assert.Equal(new Size(width, height), image.Size);
            }
        }

        /// <summary>Tool_Print KVNR report: the configured factory's chart drops the all-zero columns with their colours.</summary>
        [Fact]
        public void KVNRChartFromTheConfiguredFactoryDropsEmptyColumnsAndTheirColours()
        {
            IChartingFactory factory = ChartingFactory.ChartingFactory.getInstance();
            // The factory comes from the configuration written by ChartConf, not from a
            // constructor call.
            Assert.IsType<UltraChartingFactory>(factory);

            IChartKVNR chart = factory.getChartKVNR();
            chart.setWidth(732);
            chart.setHeight(306);
            DataTable data = kvnrData();
            // The amounts are divided by 12 as yearly values turned into monthly ones: 4,200 / 12
            // = 350, and 240 / 12 = 20 in the next row.
            data.Rows.Add("GKV heute", 0m / 12, 0m / 12, 4200m / 12, 0m, 350m);
            data.Rows.Add("GKV + Zusatz", 0m / 12, 240m / 12, 4200m / 12, 0m, 350m);
            chart.setData(data);
            // getImage renders the chart, and after that the columns below have been cut down.
            assertPng(chart.getImage(true), 732, 306);

            // PKV/PPV-Eigenanteil and Steuervorteil are zero in both rows and are dropped; the
            // three remaining amount columns keep their order.
            Assert.Equal(new[] { "Bezeichnung", "KV-Zusatzversicherung", "GKV/GPV-Eigenanteil", "Arbeitgeberanteil" },
                new[] { table(chart).Columns[0].ColumnName, table(chart).Columns[1].ColumnName, table(chart).Columns[2].ColumnName, table(chart).Columns[3].ColumnName });
            Assert.Equal(4, table(chart).Columns.Count);
            // The second row keeps its name and 20, 350 and 350 in the remaining columns.
            Assert.Equal(new object[] { "GKV + Zusatz", 20m, 350m, 350m }, row(chart, 1));
            Assert.Equal(ChartType.Stack3DColumnChart, control(chart).ChartType);
            Assert.Equal(ColorModels.CustomSkin, control(chart).ColorModel.ModelStyle);
            // One skin colour per remaining column: KV-Zusatzversicherung, GKV/GPV-Eigenanteil and
            // Arbeitgeberanteil, with the dropped columns' colours left out.
            Assert.Equal(new Color[] { style().getChartColorUMGESETZTE_KapitalProdukte(), style().getChartColorBLAU(), style().getChartColorWEINROT() },
                control(chart).ColorModel.Skin.PEs.ConvertAll(pe => pe.Fill).ToArray());

            // Tool_UI's recommendation screen hands new data on every refresh: the colours follow the new columns.
            DataTable again = kvnrData();
            // Steuervorteil is now 25 and therefore kept, while PKV/PPV-Eigenanteil is still zero.
            again.Rows.Add("GKV + Zusatz", 0m, 20m, 350m, 25m, 350m);
            chart.setData(again);
            Assert.Equal(5, table(chart).Columns.Count);
            // The Steuervorteil colour is inserted at that column's place, between the two
            // existing ones.
            Assert.Equal(new Color[] { style().getChartColorUMGESETZTE_KapitalProdukte(), style().getChartColorBLAU(), style().getChartColorGELB_ORANGE(), style().getChartColorWEINROT() },
                control(chart).ColorModel.Skin.PEs.ConvertAll(pe => pe.Fill).ToArray());

            // No tariff rows: the chart hides and gives no picture.
            IChartKVNR empty = factory.getChartKVNR();
            DataTable none = kvnrData();
            // A table with columns but no rows.
            empty.setData(none);
            // The empty chart returns an empty byte array instead of a picture.
            Assert.Empty(empty.getImage(true));
        }

        /// <summary>The columns of Tool_Core's PersonenDatenKVNR.getChartData.</summary>
        private static DataTable kvnrData()
        {
            // Six columns: a label and five amounts, in the order the KVNR chart expects.
            DataTable data = new DataTable();
            data.Columns.Add("Bezeichnung", typeof(string));
            data.Columns.Add("PKV/PPV-Eigenanteil", typeof(decimal));
            data.Columns.Add("KV-Zusatzversicherung", typeof(decimal));
            data.Columns.Add("GKV/GPV-Eigenanteil", typeof(decimal));
            data.Columns.Add("Steuervorteil", typeof(decimal));
            data.Columns.Add("Arbeitgeberanteil", typeof(decimal));
            return data;
        }

        /// <summary>Tool_Print FPR report: columns of the net pensions, a line of the net contributions.</summary>
        [Fact]
        public void BreakEvenChartDrawsOneColumnLayerAndOneLineLayer()
        {
            IChartBreakEven chart = ChartingFactory.ChartingFactory.getInstance().getChartBreakEven();
            chart.setWidth(600);
            chart.setHeight(325);
            // Four ages with rising pension sums against a fixed contribution total of 24,000.
            chart.setData(breakEvenData(new decimal[] { 64, 68, 72, 78 }, new decimal[] { 8000, 16000, 24100, 36000 }, 24000));
            assertPng(chart.getImage(true), 600, 325);

            // The break-even chart is a composite chart, so its data lies in the layers and not in
            // the control's data source.
            var layers = control(chart).CompositeChart.ChartLayers;
            Assert.Equal(2, layers.Count);
            Assert.Equal(ChartType.ColumnChart, layers[0].ChartType);
            Assert.Equal(ChartType.LineChart, layers[1].ChartType);
            NumericSeries columns = Assert.Single(layers[0].Series);
            NumericSeries line = Assert.Single(layers[1].Series);
            // The column layer takes the pension sums, with each age as a point label.
            Assert.Equal(new[] { 8000.0, 16000.0, 24100.0, 36000.0 }, columns.Points.ConvertAll(p => p.Value).ToArray());
            Assert.Equal(new[] { "64", "68", "72", "78" }, columns.Points.ConvertAll(p => p.Label).ToArray());
            // The constant contribution column becomes a flat line at 24,000 over every age.
            Assert.Equal(new[] { 24000.0, 24000.0, 24000.0, 24000.0 }, line.Points.ConvertAll(p => p.Value).ToArray());
            // The axes the layers name are those of the chart area.
            Assert.Equal("axisItemXColumn", layers[0].AxisX.Key);
            // The column layer has its own X axis, while the line layer uses the chart's main X
            // axis.
            Assert.Equal("axisX", layers[1].AxisX.Key);

            // New data replaces the points.
            chart.setData(breakEvenData(new decimal[] { 70, 80 }, new decimal[] { 5000, 9000 }, 7000));
            // The test holds the same series objects, so their points are refilled rather than
            // replaced by new series.
            Assert.Equal(new[] { 5000.0, 9000.0 }, columns.Points.ConvertAll(p => p.Value).ToArray());
            Assert.Equal(new[] { 7000.0, 7000.0 }, line.Points.ConvertAll(p => p.Value).ToArray());
        }

        /// <summary>The table as Tool_Core's ChartDataGenerator builds it: age, sum of net pensions, net contributions.</summary>
        private static DataTable breakEvenData(decimal[] ages, decimal[] renten, decimal beitraege)
        {
            DataTable data = new DataTable();
            // The age goes into a string column, so the DataTable converts 64 to "64", which later
            // becomes the point label.
            data.Columns.Add("Jahr", typeof(String));
            data.Columns.Add("Summe Nettorenten", typeof(Double));
            data.Columns.Add("Summe Nettobeitr\u00e4ge", typeof(Double));
            for (int i = 0; i < ages.Length; i++)
                data.Rows.Add(new object[] { ages[i], renten[i], beitraege });
            return data;
        }

        /// <summary>
        /// The charts bound to the caller's table (Tool_Print BAVGR2 and BKV reports, Tool_UI Renditevergleich, Common_UI Darlehen):
        /// each draws that table as its chart type and gives a PNG of its size.
        /// </summary>
        [Fact]
        public void TableChartsBindTheCallersTableAsTheirChartType()
        {
            // These charts need no configuration, so the factory is created directly.
            UltraChartingFactory factory = new UltraChartingFactory();

            DataTable bav = new DataTable();
            foreach (string c in new[] { "Nettoaufwand", "umgew. VL-AN-Beitrag", "Steuerersparnis", "Sozialabgabenersparnis", "Arbeitgeber-Zuschuss" })
                bav.Columns.Add(c, typeof(decimal));
            // The label column comes last here, whereas the other tables start with it.
            bav.Columns.Add("Bezeichnung", typeof(string));
            bav.Rows.Add(80m, 0m, 40m, 35m, 15m, "Vorschlag 1");
            bav.Rows.Add(120m, 0m, 60m, 50m, 20m, "Vorschlag 2");

            DataTable single = new DataTable();
            single.Columns.Add("Bezeichnung", typeof(string));
            foreach (string c in new[] { "Nettoaufwand", "umgew. VL-AN-Beitrag", "Steuerersparnis", "Sozialabgabenersparnis", "Arbeitgeber-Zuschuss" })
                single.Columns.Add(c, typeof(decimal));
            // A mix of int and decimal zeros; the DataTable converts them to the decimal columns.
            single.Rows.Add("Nettoaufwand", 80m, 0, 0, 0, 0);
            single.Rows.Add("bAV-Beitrag", 80m, 0m, 40m, 35m, 15m);

            DataTable netto = new DataTable();
            netto.Columns.Add("Bezeichnung", typeof(string));
            netto.Columns.Add("Nettoaufwand", typeof(decimal));
            netto.Columns.Add("bAV-Beitrag", typeof(decimal));
            netto.Rows.Add("Vorschlag 1", 80m, 170m);
            // Rows with only zero amounts stay in the table, as the row count check below
            // requires.
            netto.Rows.Add("Vorschlag 2", 0m, 0m);
            netto.Rows.Add("Vorschlag 3", 0m, 0m);

            DataTable bkv = new DataTable();
            bkv.Columns.Add("Bezeichnung", typeof(string));
            bkv.Columns.Add("Aufwand Lohn", typeof(decimal));
            bkv.Columns.Add("Aufwand bKV", typeof(decimal));
            // The labels contain line breaks, which the chart takes over as they are.
            bkv.Rows.Add("Normal-\r\nbesteuerung", 500000m, 21000m);
            bkv.Rows.Add("Nettolohn-\r\nversteuerung", 500000m, 26000m);

            DataTable rendite = new DataTable();
            rendite.Columns.Add("bez", typeof(string));
            rendite.Columns.Add("m\u00f6gliche Rendite\nnach Steuern", typeof(decimal));
            rendite.Columns.Add("Renditeminderung\nAbgeltungsteuer", typeof(decimal));
            rendite.Rows.Add("m\u00f6gliche Rendite nach\nSteuern Basisrente", 0.031m, 0);
            rendite.Rows.Add("m\u00f6gliche Rendite nach\nSteuern alternatives Sparprodukt", 0.022m, 0.008m);

            DataTable darlehen = new DataTable();
            foreach (string c in new[] { "TODO1", "TODO2", "TODO3", "TODO4" })
                darlehen.Columns.Add(c, typeof(decimal));
            darlehen.Rows.Add(1, 2, 3, 4);

            DataTable bkvDetail = new DataTable();
            bkvDetail.Columns.Add("Jahr", typeof(string));
            bkvDetail.Columns.Add("Aufwand bKV", typeof(decimal));
            bkvDetail.Rows.Add("2020", 21000m);
            bkvDetail.Rows.Add("2021", 22000m);

            // Each case pairs a chart, the table handed to it and the chart type it must draw.
            var cases = new[]
            {
                Tuple.Create((IChartBase)factory.getChartBAV(), bav, ChartType.CylinderStackColumnChart),
                Tuple.Create((IChartBase)factory.getChartBAVSingle(), single, ChartType.CylinderStackColumnChart),
                Tuple.Create((IChartBase)factory.getChartBAVNettoaufwand(), netto, ChartType.ColumnChart),
                Tuple.Create((IChartBase)factory.getChartBKV(), bkv, ChartType.CylinderStackColumnChart),
                Tuple.Create((IChartBase)factory.getChartRenditevergleich(), rendite, ChartType.CylinderStackColumnChart),
                Tuple.Create((IChartBase)factory.GetChartDarlehen(), darlehen, ChartType.CylinderStackColumnChart),
                Tuple.Create((IChartBase)factory.getChartBKVDetail(), bkvDetail, ChartType.ColumnChart),
            };
            foreach (var c in cases)
            {
                IChartBase chart = c.Item1;
                // On a screen the container sets the chart up first; a report lets getImage do it.
                chart.setChart();
                chart.setWidth(451);
                chart.setHeight(349);
                chart.setData(c.Item2);
                assertPng(chart.getImage(true), 451, 349);
                // The chart binds the caller's own table and does not copy it.
                Assert.Same(c.Item2, table(chart));
                Assert.Equal(c.Item2.Rows.Count, table(chart).Rows.Count);
                // The chart type is fixed by the chart kind, whatever the table holds.
                Assert.Equal(c.Item3, control(chart).ChartType);
            }
        }

        /// <summary>A black-and-white print gives each distinct colour one grey step, equal colours the same grey.</summary>
        [Fact]
        public void GreyPrintReplacesEachDistinctColourByOneGreyStep()
        {
            UltraChartingFactory factory = new UltraChartingFactory();
            DataTable rendite = new DataTable();
            rendite.Columns.Add("bez", typeof(string));
            rendite.Columns.Add("Rendite", typeof(decimal));
            // One row is enough, because only the colours are checked.
            rendite.Rows.Add("Basisrente", 0.03m);

            // Palette blue, orange, blue: blue gets grey 0 twice, orange the next step 255 / 3.
            IChartRenditevergleich linear = factory.getChartRenditevergleich();
            linear.setData(rendite);
            // getImage(false) renders for black-and-white printing, and this replaces the colours.
            Assert.NotEmpty(linear.getImage(false));
            // Equal colours share a grey: 255 / 3 = 85, where three appears to be the palette
            // length.
            Assert.Equal(new[] { Color.FromArgb(255, 0, 0, 0), Color.FromArgb(255, 85, 85, 85), Color.FromArgb(255, 0, 0, 0) },
                control(linear).ColorModel.CustomPalette);

            // Skin of two gradients: two solid greys, 0 and 255 / 2.
            IChartBAVNettoaufwand skin = factory.getChartBAVNettoaufwand();
            skin.setData(rendite);
            Assert.NotEmpty(skin.getImage(false));
            // With two skin entries the step is 255 / 2 = 127 in integer division.
            Assert.Equal(new[] { Color.FromArgb(255, 0, 0, 0), Color.FromArgb(255, 127, 127, 127) },
                control(skin).ColorModel.Skin.PEs.ConvertAll(pe => pe.Fill).ToArray());
            // The gradients become solid fills, so no colour remains inside a paint element.
            Assert.All(control(skin).ColorModel.Skin.PEs, pe => Assert.Equal(PaintElementType.SolidFill, pe.ElementType));

            // The break-even chart of the FPR report: columns blue, line red.
            IChartBreakEven breakEven = factory.getChartBreakEven();
            breakEven.setData(breakEvenData(new decimal[] { 64, 68 }, new decimal[] { 8000, 16000 }, 12000));
            Assert.NotEmpty(breakEven.getImage(false));
            // Columns and line get two greys, 0 and 127, in the same way as the two-entry skin.
            Assert.Equal(new[] { Color.FromArgb(255, 0, 0, 0), Color.FromArgb(255, 127, 127, 127) }, control(breakEven).ColorModel.CustomPalette);
        }

        /// <summary>The pension information chart prints in grey from its own palette.</summary>
        [Fact]
        public void RenteninformationChartPrintsInGrey()
        {
            IChartRenteninformation info = new UltraChartingFactory().getChartRenteninformation();
            info.setData(1500m, 1000m, 150m, 120m, 230m,
                new[] { 255, 1, 2, 3 }, new[] { 255, 4, 5, 6 }, new[] { 255, 7, 8, 9 }, new[] { 255, 10, 11, 12 }, new[] { 255, 13, 14, 15 });
            Assert.NotEmpty(info.getImage(false));
            // The second palette entry gets grey 51, which matches 255 / 5 for five colours.
            Assert.Equal(Color.FromArgb(255, 51, 51, 51), control(info).ColorModel.CustomPalette[1]);
        }

        /// <summary>Common_UI's information screens hand year lists to the line charts; each year becomes one row.</summary>
        [Fact]
        public void LineChartsTurnTheYearListsIntoRows()
        {
            // A fresh factory keeps this test apart from charts created in other tests.
            UltraChartingFactory factory = new UltraChartingFactory();

            IListJN<KeyValuePairJN<int, decimal>> inflation = new ListJN<KeyValuePairJN<int, decimal>>();
            inflation.add(new KeyValuePairJN<int, decimal>(2018, 0.018m));
            inflation.add(new KeyValuePairJN<int, decimal>(2019, 0.014m));
            IListJN<KeyValuePairJN<int, decimal>> durchschnitt = new ListJN<KeyValuePairJN<int, decimal>>();
            durchschnitt.add(new KeyValuePairJN<int, decimal>(2018, 0.016m));
            durchschnitt.add(new KeyValuePairJN<int, decimal>(2019, 0.016m));
            ChartingFactory.Interfaces.IChartInflation chartInflation = factory.getChartInflation();
            chartInflation.setChart();
            // Both lists are joined by year into one row per year, the inflation value first and
            // the average second.
            chartInflation.setData(inflation, durchschnitt);
            // The year becomes the string label of its row.
            Assert.Equal(new object[] { "2019", 0.014m, 0.016m }, row(chartInflation, 1));

            IListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>> saetze = new ListJN<KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>>();
            saetze.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2019, new KeyValuePairJN<decimal, decimal>(0.146m, 0.1765m)));
            saetze.add(new KeyValuePairJN<int, KeyValuePairJN<decimal, decimal>>(2020, new KeyValuePairJN<decimal, decimal>(0.146m, 0.1795m)));
            IChartBeitragssaetzeKVPV kvpv = factory.getChartBeitragssaetzeKVPV();
            kvpv.setChart();
            kvpv.setData(saetze);
            // The two rates of the pair form the second and third columns of their year's row.
            Assert.Equal(new object[] { "2020", 0.146m, 0.1795m }, row(kvpv, 1));
            // The value axis runs from 10 % to the highest rate.
            Assert.Equal(AxisRangeType.Custom, control(kvpv).Axis.Y.RangeType);
            // The lower bound is fixed at 0.1, not at the lowest rate.
            Assert.Equal(0.1, control(kvpv).Axis.Y.RangeMin);
            // The upper bound is the highest rate over all years and both columns, compared to six
            // decimal places.
            Assert.Equal(0.1795, control(kvpv).Axis.Y.RangeMax, 6);

            IChartRentenanpassung anpassung = factory.getChartRentenanpassung();
            anpassung.setChart();
            // The pension-adjustment chart takes the same pair list and builds one row per year in
            // the same way.
            anpassung.setData(saetze);
            Assert.Equal(2, table(anpassung).Rows.Count);
            Assert.Equal(new object[] { "2019", 0.146m, 0.1765m }, row(anpassung, 0));

            foreach (IChartBase chart in new IChartBase[] { chartInflation, kvpv, anpassung })
            {
                Assert.Equal(ChartType.LineChart, control(chart).ChartType);
                // Each data column is one line over the years.
                Assert.True(control(chart).Data.SwapRowsAndColumns);
                Assert.NotEmpty(chart.getImage(true));
            }
        }

        /// <summary>The charts that take amounts build their own table of stacked columns.</summary>
        [Fact]
        public void AmountChartsBuildTheirStackedRows()
        {
            UltraChartingFactory factory = new UltraChartingFactory();

            // Tool_UI BRINONO: monthly income, need today and need at the start of retirement.
            IChartRentenbedarf bedarf = factory.getChartRentenbedarf();
            bedarf.setChart();
            // Income 3,000, need today 2,400 and need at retirement 3,100, with the calculation
            // date and the retirement year.
            bedarf.setData(3000m, 2400m, 3100m, new DateTimeJN(2020, 1, 15), 2045);
            // The first row takes the year of the given date and puts the income in its first
            // amount column.
            Assert.Equal(new object[] { "2020", 3000m, 0m }, row(bedarf, 0));
            Assert.Equal(new object[] { "2020", 0m, 2400m }, row(bedarf, 1));
            // The need at retirement is shown in the retirement year and stacked in the second
            // amount column.
            Assert.Equal(new object[] { "2045", 0m, 3100m }, row(bedarf, 2));
            Assert.Equal(ChartType.CylinderStackColumnChart3D, control(bedarf).ChartType);

            IChartRenteninformation info = factory.getChartRenteninformation();
            info.setData(1500m, 1000m, 150m, 120m, 230m,
                new[] { 255, 1, 2, 3 }, new[] { 255, 4, 5, 6 }, new[] { 255, 7, 8, 9 }, new[] { 255, 10, 11, 12 }, new[] { 255, 13, 14, 15 });
            // The first row carries only the pension from the information, 1,500.
            Assert.Equal(new object[] { "Rente lt. Renteninfo", 1500m, 0m, 0m, 0m, 0m }, row(info, 0));
            // The second column stacks purchasing power, inflation, tax and health/care insurance.
            Assert.Equal(new object[] { "Kaufkraft der Rente", 0m, 1000m, 230m, 120m, 150m }, row(info, 1));
            // The palette follows the column order, so the third and fifth colour arrays trade
            // places just like their amounts.
            Assert.Equal(new[] { Color.FromArgb(255, 1, 2, 3), Color.FromArgb(255, 4, 5, 6), Color.FromArgb(255, 13, 14, 15), Color.FromArgb(255, 10, 11, 12), Color.FromArgb(255, 7, 8, 9) },
                control(info).ColorModel.CustomPalette);

            IChartPflegebeduerftige pflege = factory.getChartPflegebeduerftige();
            pflege.setData(1200000, 700000, 300000);
            // The third row carries the third number as an int, just as it was passed.
            Assert.Equal(new object[] { "Pflegestufe 3", 300000 }, row(pflege, 2));
            // setChart is called after setData here; the chart type must still be the 3D pie.
            pflege.setChart();
            Assert.Equal(ChartType.PieChart3D, control(pflege).ChartType);

            // ALVOVIA: one tariff gets only the colour of its kind, several tariffs both.
            DataTable tarife = new DataTable();
            tarife.Columns.Add("Tarif", typeof(string));
            tarife.Columns.Add("Beitrag", typeof(decimal));
            tarife.Rows.Add("BEST", 120m);
            IChartALVOVIA alvovia = factory.getChartALVOVIA();
            alvovia.setChart();
            alvovia.setData(tarife, true);
            // With a single tariff, only one colour is used, and the flag chooses which one.
            Assert.Equal(new[] { Color.FromArgb(0, 0, 81, 158) }, control(alvovia).ColorModel.CustomPalette);
            alvovia.setData(tarife, false);
            Assert.Equal(new[] { Color.FromArgb(0, 123, 166, 65) }, control(alvovia).ColorModel.CustomPalette);
            tarife.Rows.Add("Kompakt", 90m);
            alvovia.setData(tarife, false);
            // With two tariff rows there is one colour per row, whatever the flag says.
            Assert.Equal(2, control(alvovia).ColorModel.CustomPalette.Length);
            // The tariff table is bound as it is, so the row added above is part of the chart
            // data.
            Assert.Same(tarife, table(alvovia));

            foreach (IChartBase chart in new IChartBase[] { bedarf, info, pflege, alvovia })
                Assert.NotEmpty(chart.getImage(true));
        }
    }
}
