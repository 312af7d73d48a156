/*
 * Builds the yearly cost chart for a loan. It shows stacked bars of interest plus a second part
 * and a line for the net cost. The second part is either the principal repayment of an annuity
 * loan or the pension-insurance contribution of a fixed loan. The isTilgung flag picks the data
 * source, colour and axis caption. All other styling is the same for both cases.
 */
using Common_Base.Charting.ChartUtil;
using EvraRia.Collection.Interfaces;
using System.Drawing;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using Tool_Core.BRASANOR.Calc.Types;
using Tool_Core.BRASANOR.Model.SzenarioDaten;

namespace Tool_Core.BRASANOR.Util
{
    public class ChartFactoryBRASANOR : ChartFactory
    {
        /// <summary>
        /// Only the list chosen by isTilgung is read, so the other list may be null. Each year adds
        /// one point to each of the three series, with decimal values converted to double for the
        /// chart.
        /// </summary>
        public static Chart createBarChartBRASANOR(IListJN<DarlehenJahr> annuitaetsDarlehen, IListJN<FestDarlehenUndVersicherungJahr> festDarlehen, bool isTilgung) {
            FastLine lineSeries = new FastLine();
            Bar zinsenBarSeries = new Bar();
            Bar tilgungsRvbeitragBarSeries = new Bar();
            Chart chart = createDefaultChart();
            // True means annuity-loan data with the repayment as the second bar. False means
            // fixed-loan data with the needed insurance contribution.
            if (isTilgung)
            {
                tilgungsRvbeitragBarSeries.Brush.Color = ChartFactory.getGelb();
                tilgungsRvbeitragBarSeries.Title = "Tilgung";
                chart.Axes.Left.Title.Caption = "Zins- und Tilgungsaufwand";
                foreach (DarlehenJahr jahreswerte in annuitaetsDarlehen)
                {
                    lineSeries.Add(jahreswerte.getJahr(), (double)jahreswerte.getNettoAufwandJahr());
                    zinsenBarSeries.Add(jahreswerte.getJahr(), (double)jahreswerte.getJahresZinsenStatisch());
                    tilgungsRvbeitragBarSeries.Add(jahreswerte.getJahr(), (double)jahreswerte.getTilgungJahr());
                }
            }
            else
            {
                tilgungsRvbeitragBarSeries.Brush.Color = ChartFactory.getGelbOrange();
                tilgungsRvbeitragBarSeries.Title = "RV-Beitrag";
                chart.Axes.Left.Title.Caption = "Zinsaufwand und RV-Beitrag";
                foreach (FestDarlehenUndVersicherungJahr jahreswerte in festDarlehen)
                {
                    lineSeries.Add(jahreswerte.getJahr(), (double)jahreswerte.getNettoAufwandJahr());
                    zinsenBarSeries.Add(jahreswerte.getJahr(), (double)jahreswerte.getZinsen());
                    tilgungsRvbeitragBarSeries.Add(jahreswerte.getJahr(), (double)jahreswerte.getNoetigerBeitrag());
                }
            }
            zinsenBarSeries.Title = "Zinsen";
            // Stacked MultiBar puts the interest bar and the repayment or contribution bar on top
            // of each other for each year.
            zinsenBarSeries.MultiBar = MultiBars.Stacked;
            zinsenBarSeries.Brush.Color = ChartFactory.getBlau();
            zinsenBarSeries.Marks.Visible = false;
            tilgungsRvbeitragBarSeries.MultiBar = MultiBars.Stacked;
            tilgungsRvbeitragBarSeries.Marks.Visible = false;
            lineSeries.Title = "Nettoaufwand";
            lineSeries.Color = ChartFactory.getWeinrot();
            lineSeries.LinePen.Width = 3;
            lineSeries.Marks.Visible = false;
            chart.Legend.Title.Font.Bold = true;
            chart.Legend.Font.Size = 10;
            chart.Legend.Font.SizeFloat = 9.75F;
            chart.Legend.Title.Font.Shadow.Visible = false;
            chart.Legend.Title.Font.Unit = GraphicsUnit.World;
            chart.Legend.Title.Pen.Visible = false;
            chart.Legend.Title.Shadow.Visible = false;
            // The legend lists the series in the order they are added here.
            chart.Series.Add(zinsenBarSeries);
            chart.Series.Add(tilgungsRvbeitragBarSeries);
            chart.Series.Add(lineSeries);
            chart.Axes.Bottom.Title.Caption = "Laufzeit";
            // Gives one bottom-axis label per year of the term.
            chart.Axes.Bottom.Increment = 1.0;
            chart.Axes.Bottom.Title.Font.Size = 12;
            chart.Axes.Bottom.Title.Font.SizeFloat = 11.75F;
            chart.Axes.Bottom.Title.Font.Bold = true;
            chart.Axes.Left.Title.Font.Size = 12;
            chart.Axes.Left.Title.Font.SizeFloat = 11.75F;
            chart.Axes.Left.Title.Font.Bold = true;
            // Left-axis values are shown as whole euros.
            chart.Axes.Left.Labels.ValueFormat = "###0 €";
            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            // The alpha value of 0 makes the panel background fully transparent.
            chart.Panel.Brush.Color = Color.FromArgb(0, 0xFF, 0xFF, 0xFF);
            return chart;
        }
    }
}
