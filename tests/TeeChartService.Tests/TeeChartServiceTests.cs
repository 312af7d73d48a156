/*
 * Exercises the TeeChart chart factory and chart service against a configuration built in a
 * temporary folder. ChartConf runs once for the test class through IClassFixture. It sets a
 * minimal application context and the static AppContextProvider flags, writes
 * ApplicationSettings.xml and calls ConfigManager.init. The tests build a pension need chart
 * through the factory and a stacked bar chart through the service. They inspect the TeeChart
 * series, points and colours, and decode the exported PNG to check its size.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using Common_Base.Application;
using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base.Print;
using Common_Base.Types.Chart;
using Common_Base.Types.Chart.Types;
using Common_Base.Types.Chart.Enums;
using EvraRia.Drawing;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using EvraRia.Util;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using TeeChartService.Factory;
using Xunit;

// The configuration and the application context are static, so the tests run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace TeeChartService.Tests
{
    /// <summary>Application context the host program sets before it loads the configuration.</summary>
    internal class TestAppContext : IAppContext
    {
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
        /// <summary>
        /// Generic parameters are discarded, and getGenericParameter always returns null.
        /// </summary>
        public void setGenericParameter(string key, object value) { }
        public object getGenericParameter(string key) { return null; }
    }

    /// <summary>A conf folder with the application settings; the chart colours are the visual style's defaults.</summary>
    public sealed class ChartConf : IDisposable
    {
        private readonly string path;

        public ChartConf()
        {
            // The path ends with a directory separator because file names are appended to it by
            // string concatenation below.
            path = Path.Combine(Path.GetTempPath(), "TeeChartService.Tests." + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(path);
            // The context and the provider flags are static and have to be set before
            // ConfigManager.init reads the folder.
            AppContextProvider.setApplicationContext(new TestAppContext());
            AppContextProvider.AppType = ApplicationType.RV_FINANZ;
            AppContextProvider.UseBinPath = false;
            AppContextProvider.CreateFiles = true;
            AppContextProvider.CreateFolders = true;
            // The common path points to a subfolder of the same temporary folder, so it is deleted
            // along with it in Dispose.
            File.WriteAllText(path + "ApplicationSettings.xml", "<?xml version=\"1.0\" encoding=\"utf-8\"?>\n<ApplicationSettings>" +
                "<CommonPathAbsolute>" + path + "common" + Path.DirectorySeparatorChar + "</CommonPathAbsolute></ApplicationSettings>");
            // ConfigManager.getInstance later returns the configuration loaded here, including the
            // visual style whose chart colours the tests compare.
            ConfigManager.init(path, false);
        }

        public void Dispose()
        {
            Directory.Delete(path, true);
        }
    }

    public class TeeChartServiceTests : IClassFixture<ChartConf>
    {
        private static Size pngSize(byte[] png)
        {
            // Image.FromStream decodes the exported bytes, and the format check fails the test if
            // the export is not a PNG.
            using (Image image = Image.FromStream(new MemoryStream(png)))
            {
                Assert.Equal(System.Drawing.Imaging.ImageFormat.Png.Guid, image.RawFormat.Guid);
                return image.Size;
            }
        }

        /// <summary>
        /// Tool_UI BRINONO asks the TeeChart factory for its pension need chart: income, need today and need at
        /// retirement stack in one series, coloured per point; new data replaces the series.
        /// </summary>
        [Fact]
        public void RentenbedarfChartStacksIncomeAndNeedsAndExportsPng()
        {
            // Common_UI's chart container loads the TeeChart factory by name.
            IChartingFactory factory = ChartingFactory.ChartingFactory.getInstance(ChartServiceSelection.TEECHART);
            Assert.IsType<TeeChartingFactory>(factory);
            IChartRentenbedarf chart = factory.getChartRentenbedarf();
            // The second call's values replace the first call's: the first series then holds 3200,
            // 2500 and 3300.
            chart.setData(3000m, 2400m, 3100m, new DateTimeJN(2020, 1, 15), 2045);
            chart.setData(3200m, 2500m, 3300m, new DateTimeJN(2020, 1, 15), 2045);

            // The chart returned by the factory is itself the TeeChart control, so its series can
            // be inspected directly.
            TChart control = (TChart)chart;
            Assert.Equal(2, control.Series.Count);
            Bar kette1 = (Bar)control.Series[0];
            Bar kette2 = (Bar)control.Series[1];
            Assert.Equal(new[] { 3200.0, 2500.0, 3300.0 }, kette1.YValues.Value);
            // The second series holds zeros at the same three positions and is stacked on the
            // first.
            Assert.Equal(new[] { 0.0, 0.0, 0.0 }, kette2.YValues.Value);
            Assert.Equal(MultiBars.Stacked, kette1.MultiBar);
            Assert.Equal(MultiBars.Stacked, kette2.MultiBar);
            Color blau = ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
            Color gelbOrange = ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE();
            // The first point is blue and the other two are yellow-orange, taken from the
            // configured visual style rather than fixed colour values.
            Assert.Equal(new[] { blau, gelbOrange, gelbOrange }, new[] { kette1[0].Color, kette1[1].Color, kette1[2].Color });

            // The size set on the chart becomes the size of the exported image.
            chart.setWidth(500);
            chart.setHeight(300);
            Assert.Equal(new Size(500, 300), pngSize(chart.getImage(true)));
        }

        /// <summary>The chart service stacks one bar series per item over the x labels, in the items' colours, and exports it.</summary>
        [Fact]
        public void StackedBarChartHasOneSeriesPerItemAndExportsAtTheDescribedSize()
        {
            ChartDescriptionBar description = new ChartDescriptionBar();
            description.setLabelsX(new[] { "2020", "2030", "2040" });
            // Each item supplies a colour, a title and one value per x label.
            description.getItems().add(new ItemBar(new ColorJN(36, 137, 198), "Beitrag", new[] { 100m, 200m, 300m }));
            description.getItems().add(new ItemBar(new ColorJN(244, 160, 0), "Ertrag", new[] { 10m, 40m, 90m }));
            description.setWidth(640);
            description.setHeight(320);

            TeeChartService.Service.TeeChartService service = new TeeChartService.Service.TeeChartService();
            Chart chart = (Chart)service.getStackedBarChart(description);
            // There is one series per item, titled with the item's name, in the order the items
            // were added.
            Assert.Equal(new[] { "Beitrag", "Ertrag" }, chart.Series.Select(s => s.Title).ToArray());
            Bar ertrag = (Bar)chart.Series[1];
            Assert.Equal(MultiBars.Stacked, ertrag.MultiBar);
            Assert.Equal(new[] { 10.0, 40.0, 90.0 }, ertrag.YValues.Value);
            // The item's colour is applied both to the series brush and to each point.
            Assert.Equal(Color.FromArgb(244, 160, 0), ertrag.Brush.Color);
            Assert.Equal(Color.FromArgb(244, 160, 0), ertrag[2].Color);

            // getStackedBarChartImg exports at the width and height taken from the description.
            Assert.Equal(new Size(640, 320), pngSize(service.getStackedBarChartImg(description)));
        }
    }
}
