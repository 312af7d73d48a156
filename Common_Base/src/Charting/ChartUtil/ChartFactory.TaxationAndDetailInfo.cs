/*
 * Builds ready-styled TeeChart charts from value lists or single decimal amounts. Each public
 * static method starts from createDefaultChart and turns its inputs into Bar or Line series by
 * adding x/y points. It colours each series with the class's colour helpers, then sets the legend,
 * back wall, axes and 3D view before returning the chart. The methods share no state, and the
 * stacked bar series all subscribe the class's MouseEnter and MouseLeave handlers. Left-axis
 * ranges are fixed, scaled from a passed maximum, computed from the data, or left to TeeChart,
 * depending on the method.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using EvraRia.Collection.Interfaces;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;
using Steema.TeeChart;
using EvraRia.Collection;
using Common_Base_Calc.Types.Finance;

namespace Common_Base.Charting.ChartUtil
{
    public partial class ChartFactory
    {
        
        /// <summary>
        /// Balkendiagramm zur Entwicklung des allgemeinen Beitragssatzes
        /// </summary>
        /// <param name="listeBeitragssaetze"></param>
        /// <returns></returns>
        public static Chart createBarChartEntwicklungGKV(IListJN<KeyValuePairJN<decimal, decimal>> listeBeitragssaetze)
        {
            // Each key becomes an x position and each value a bar height; values are expected as
            // fractions, matching the fixed left-axis range of 0.125 to 0.16 set below.
            Bar allgemeinerBeitragssatz = new Bar();
            Chart chart = createDefaultChart();
            
            foreach(KeyValuePairJN<decimal, decimal> beitr in listeBeitragssaetze){
                // Decimal key and value are cast to double for TeeChart, and points are added in
                // list order; an empty list yields a chart with a legend entry but no bars.
                allgemeinerBeitragssatz.Add((double)beitr.Key, (double)beitr.Value);
            }

            allgemeinerBeitragssatz.Title = "Allgemeiner Beitragssatz";
            allgemeinerBeitragssatz.Brush.Color = getWeinrot();
            // Marks print each bar's value through ValueFormat, whose percent sign multiplies by
            // 100, so 0.155 is shown as roughly 15.5 percent.
            allgemeinerBeitragssatz.Marks.Style = MarksStyles.Value;
            allgemeinerBeitragssatz.ValueFormat = "#0.#0%";

            chart.Series.Add(allgemeinerBeitragssatz);

            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Bottom;

            // remove default blackwall-grid
            chart.Walls.Back.Pen.Visible = false;

            chart.Axes.Bottom.Grid.Visible = false;

            // beautify the axis
            chart.Axes.Bottom.Increment = 1;
            // "###0" prints x values as plain whole numbers without group separators, so a key of
            // 2010 reads 2010.
            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            chart.Axes.Bottom.MinorTicks.Visible = false;
            // Clearing custom label items makes the bottom axis fall back to numeric labels at
            // each step of 1.
            chart.Axes.Bottom.Labels.Items.Clear();

            chart.Axes.Left.Labels.ValueFormat = "#0.#0%";
            // With automatic scaling off, the axis is pinned to 0.125–0.16; bars outside that band
            // do not fit the visible range, so these bounds must change if the data leaves it.
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            chart.Axes.Left.Minimum = 0.125;
            chart.Axes.Left.Maximum = 0.16;
            chart.Axes.Left.Grid.Visible = false;
            chart.Axes.Left.Grid.Visible = true;
            chart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            chart.Axes.Left.Grid.Width = 1;
            // A step of 0.005 divides the fixed range into seven grid intervals: (0.16 - 0.125) /
            // 0.005 = 7.
            chart.Axes.Left.Increment = 0.005;

            chart.Aspect.View3D = false;

            // Alpha 0 makes the panel background fully transparent, so the chart shows whatever it
            // is drawn on.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

            return chart;
        }

        /// <summary>
        /// Liste der Einkommensbetraege zuzueglich der alten Arbeitslosen-Etnlastung im Jahr 2004 - oder halt Beginn 2006 des AltEinkG.
        /// Liste der Ersparnisse.
        /// Liste der Belastung
        /// </summary>
        /// <param name="listAltEinkG"></param>
        /// <param name="listBEntlG"></param>
        /// <param name="listBelastung"></param>
        /// <param name="showKVPV"></param>
        /// <param name="maximum"></param>
        /// <returns></returns>
        public static Chart createBarChartErsparnisVER(IListJN<BetragDatum> listAltEinkG, IListJN<BetragDatum> listBEntlG, IListJN<BetragDatum> listBelastung, bool showKVPV, decimal maximum)
        {          
            Bar ersparnisDurchAltEinkGesetz = new Bar();
            Bar ersparnisDurchBuEntlGesetz = new Bar();
            Chart chart = createDefaultChart();

            // Every amount is divided by 12 before plotting, so an entry of 2400 is drawn as a bar
            // of 200; getJahr supplies the x position.
            foreach (BetragDatum betrEl in listAltEinkG)
            {
                ersparnisDurchAltEinkGesetz.Add(betrEl.getJahr(), (double)betrEl.getValue() / 12);
            }
            foreach (BetragDatum betrEl in listBEntlG)
            {
                ersparnisDurchBuEntlGesetz.Add(betrEl.getJahr(), (double)betrEl.getValue() / 12);
            }

            ersparnisDurchAltEinkGesetz.Title = "Ersparnis aus Alterseinkünftegesetz";
            ersparnisDurchAltEinkGesetz.Brush.Color = getBlau();
            ersparnisDurchAltEinkGesetz.Marks.Visible = false;
            // Both savings series share stack group 0, so at the same x their heights add up into
            // one bar rather than standing side by side.
            ersparnisDurchAltEinkGesetz.MultiBar = MultiBars.Stacked;
            ersparnisDurchAltEinkGesetz.StackGroup = 0;            
            // Hover behaviour comes from the class's shared MouseEnter and MouseLeave methods,
            // which every stacked bar in this file subscribes.
            ersparnisDurchAltEinkGesetz.MouseEnter += new EventHandler(MouseEnter);
            ersparnisDurchAltEinkGesetz.MouseLeave += new EventHandler(MouseLeave);

            ersparnisDurchBuEntlGesetz.Title = "Ersparnis aus Bürgerentlastungsgesetz";
            ersparnisDurchBuEntlGesetz.Brush.Color = getWeinrot();
            ersparnisDurchBuEntlGesetz.Marks.Visible = false;
            ersparnisDurchBuEntlGesetz.MultiBar = MultiBars.Stacked;
            ersparnisDurchBuEntlGesetz.StackGroup = 0;
            ersparnisDurchBuEntlGesetz.MouseEnter+=new EventHandler(MouseEnter);
            ersparnisDurchBuEntlGesetz.MouseLeave+=new EventHandler(MouseLeave);

            chart.Series.Add(ersparnisDurchAltEinkGesetz);
            chart.Series.Add(ersparnisDurchBuEntlGesetz);

            // The burden series is created only when at least one entry has a non-zero
            // getBetragswert; an empty list or all zeros leaves just the two savings series.
            bool valueUngleichNull = false;
            foreach (BetragDatum betrEl in listBelastung)
            {
                if (betrEl.getBetragswert() != 0)
                {
                    valueUngleichNull = true;
                }
            }
            if (valueUngleichNull)
            {
                Bar belastungDurchKVPV = new Bar();

                foreach (BetragDatum betrEl in listBelastung)
                {
                    // Burden amounts use the same division by 12 as the savings so all segments of
                    // a stack are on one scale.
                    belastungDurchKVPV.Add(betrEl.getJahr(), (double)betrEl.getValue() / 12);
                }

                belastungDurchKVPV.Title = "Belastung durch Erhöhung GKV";
                // showKVPV only picks the fill colour; the hatch set below keeps this series
                // distinguishable even when it shares a colour with a savings series.
                if (showKVPV)
                {
                    belastungDurchKVPV.Brush.Color = getWeinrot();
                }
                else
                {
                    belastungDurchKVPV.Brush.Color = getBlau();
                }
                belastungDurchKVPV.Marks.Visible = false;
                belastungDurchKVPV.MultiBar = MultiBars.Stacked;
                // Same stack group 0 as the savings, so the burden is stacked onto the same bar
                // for each x.
                belastungDurchKVPV.StackGroup = 0;
                belastungDurchKVPV.MouseEnter += new EventHandler(MouseEnter);
                belastungDurchKVPV.MouseLeave += new EventHandler(MouseLeave);
                // WideDownwardDiagonal with a white foreground draws white diagonal stripes over
                // the chosen colour.
                belastungDurchKVPV.Brush.Style = HatchStyle.WideDownwardDiagonal;
                belastungDurchKVPV.Brush.ForegroundColor = Color.White;
                chart.Series.Add(belastungDurchKVPV);
            }

            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Bottom;

            // remove default blackwall-grid
            chart.Walls.Back.Pen.Visible = false;

            chart.Axes.Bottom.Grid.Visible = false;

            // beautify the axis
            chart.Axes.Bottom.Increment = 1;
            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            chart.Axes.Bottom.MinorTicks.Visible = false;
            chart.Axes.Bottom.Labels.Items.Clear();

            chart.Axes.Left.Grid.Visible = false;
            chart.Axes.Left.Grid.Visible = true;
            chart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            chart.Axes.Left.Grid.Width = 1;

            // This chart is drawn in 3D, unlike the growth and line charts.
            chart.Aspect.View3D = true;

            // Only the top is fixed; the bottom stays automatic. The top is the passed maximum
            // raised by 45 percent and divided by 12 like the bars, e.g. maximum 1200 gives 1200 ×
            // 1.45 / 12 = 145, leaving headroom above stacks whose undivided total stays within
            // maximum.
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = true;
            chart.Axes.Left.Maximum = (double)(maximum * 1.45m) / 12;

            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Erstellung des Balkendiagramms zur Besteuerung und Verbeitragung der Renten/Versorgungsbezüge
        /// </summary>
        /// <param name="isVerheiratet"></param>
        /// <param name="gkvVorAltEinkG"></param>
        /// <param name="steuernVorAltEinkG"></param>
        /// <param name="nettoRenteVorAltEinkG"></param>
        /// <param name="gkvNachAltEinkG"></param>
        /// <param name="steuernNachAltEinkG"></param>
        /// <param name="nettoRenteNachAltEinkG"></param>
        /// <returns></returns>
        public static Chart createBarChartBesteuerungGRV(bool isVerheiratet, decimal gkvVorAltEinkG, decimal steuernVorAltEinkG, decimal nettoRenteVorAltEinkG,
            decimal gkvNachAltEinkG, decimal steuernNachAltEinkG, decimal nettoRenteNachAltEinkG)
        {
            // Three series each get two points, x 0 for the values before and x 1 for the values
            // after, so the chart shows exactly two stacked bars.
            Bar gkvBalken = new Bar();
            Bar steuernBalken = new Bar();
            Bar nettoRenteBalken = new Bar();
            Chart chart = createDefaultChart();

            gkvBalken.Add(0, (double)gkvVorAltEinkG);
            steuernBalken.Add(0, (double)steuernVorAltEinkG);
            nettoRenteBalken.Add(0, (double)nettoRenteVorAltEinkG);

            gkvBalken.Add(1, (double)gkvNachAltEinkG);
            steuernBalken.Add(1, (double)steuernNachAltEinkG);
            nettoRenteBalken.Add(1, (double)nettoRenteNachAltEinkG);

            gkvBalken.Title = "KV/PV";
            gkvBalken.Brush.Color = getBlau();
            gkvBalken.Marks.Visible = false;
            // No StackGroup is set on these series, so all three use the same default group and
            // stack into one bar per x.
            gkvBalken.MultiBar = MultiBars.Stacked;
            gkvBalken.MouseEnter += new EventHandler(MouseEnter);
            gkvBalken.MouseLeave += new EventHandler(MouseLeave);

            steuernBalken.Title = "Steuern";
            steuernBalken.Brush.Color = getWuZrot();
            steuernBalken.Marks.Visible = false;
            steuernBalken.MultiBar = MultiBars.Stacked;
            steuernBalken.MouseEnter += new EventHandler(MouseEnter);
            steuernBalken.MouseLeave += new EventHandler(MouseLeave);

            nettoRenteBalken.Title = "Nettorente";
            nettoRenteBalken.Brush.Color = getGruen();
            nettoRenteBalken.Marks.Visible = false;
            nettoRenteBalken.MultiBar = MultiBars.Stacked;
            nettoRenteBalken.MouseEnter += new EventHandler(MouseEnter);
            nettoRenteBalken.MouseLeave += new EventHandler(MouseLeave);
            
            // Adding order sets stacking order: Nettorente, added first, forms the bottom segment,
            // Steuern sits on it and KV/PV on top.
            chart.Series.Add(nettoRenteBalken);
            chart.Series.Add(steuernBalken);
            chart.Series.Add(gkvBalken);
            

            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Bottom;

            // remove default blackwall-grid
            chart.Walls.Back.Pen.Visible = false;

            chart.Axes.Bottom.Grid.Visible = false;

            // beautify the axis
            chart.Axes.Bottom.Increment = 1;
            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            chart.Axes.Bottom.MinorTicks.Visible = false;
            chart.Axes.Bottom.Labels.Items.Clear();
            // The custom label items replace the numeric positions 0 and 1 with captions; they
            // must match the x values used in the Add calls above.
            chart.Axes.Bottom.Labels.Items.Add(0, "vor AltEinkG");
            chart.Axes.Bottom.Labels.Items.Add(1, "nach AltEinkG");

            // The left axis range is not set here, so it keeps whatever createDefaultChart gives
            // it.
            chart.Axes.Left.Grid.Visible = false;
            chart.Axes.Left.Grid.Visible = true;
            chart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            chart.Axes.Left.Grid.Width = 1;

            chart.Aspect.View3D = true;

            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Erstellt die Liniegrafik mit den detaillierten Angaben
        /// </summary>
        /// <param name="chartCaption"></param>
        /// <param name="valuesLine1"></param>
        /// <param name="valuesLine2"></param>
        /// <param name="nameLine1"></param>
        /// <param name="nameLine2"></param>
        /// <param name="isPercentValues"></param>
        /// <returns></returns>
        public static Chart creatLineChartDetailInfo(string chartCaption, IListJN<BetragDatum> valuesLine1, IListJN<BetragDatum> valuesLine2, string nameLine1, string nameLine2, bool isPercentValues)
        {
            Line line1 = new Line();
            Line line2 = new Line();
            Chart chart = createDefaultChart();

            // Min and max start at 0 and are widened by every value of both lines, so the left
            // axis always includes zero: values 0.02 to 0.05 give 0 to 0.05, and -0.03 to 0.04
            // give -0.03 to 0.04; two empty lists leave both at 0.
            double minLeft = 0, maxLeft = 0;
            foreach (BetragDatum bag in valuesLine1)
            {
                line1.Add(bag.getJahr(), (double)bag.getValue());
                if(minLeft > (double)bag.getValue()){
                    minLeft = (double)bag.getValue();
                }
                if (maxLeft < (double)bag.getValue())
                {
                    maxLeft = (double)bag.getValue();
                }
            }

            foreach (BetragDatum bag in valuesLine2)
            {
                line2.Add(bag.getJahr(), (double)bag.getValue());
                if (minLeft > (double)bag.getValue())
                {
                    minLeft = (double)bag.getValue();
                }
                if (maxLeft < (double)bag.getValue())
                {
                    maxLeft = (double)bag.getValue();
                }
            }

            // For percent data, 0.01 of padding is added on top, and below only when the minimum
            // is negative: 0 to 0.05 becomes 0 to 0.06, and -0.03 to 0.04 becomes -0.04 to 0.05.
            // Other data gets no padding, so its highest point touches the top edge.
            if (isPercentValues)
            {
                if (minLeft < 0)
                {
                    minLeft -= 0.01;
                }
                maxLeft += 0.01;
            }

            line1.Title = nameLine1;
            if (isPercentValues)
            {
                // "#0%" shows whole percentages, so a value of 0.05 is displayed as 5%.
                line1.ValueFormat = "#0%";
            }
            line1.Brush.Color = getBlau();
            // A pen width of 3 draws thick lines; line1 is blue and line2 wine red, which keeps
            // the two series apart in the legend.
            line1.LinePen.Width = 3;

            line2.Title = nameLine2;
            if (isPercentValues)
            {
                line2.ValueFormat = "#0%";
            }
            line2.Brush.Color = getWeinrot();
            line2.LinePen.Width = 3;
            
            chart.Series.Add(line1);
            chart.Series.Add(line2);


            chart.Aspect.View3D = false;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            chart.Header.Text = chartCaption;
            chart.Header.Font.Size = 14;
            // Size and SizeFloat are both set to 14 so the header font size is 14 through either
            // property.
            chart.Header.Font.SizeFloat = 14f;
            chart.Header.Font.Bold = true;
            chart.Header.Font.Color = Color.Black;
            chart.Header.Visible = true;
            
            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Bottom;

            // remove default blackwall-grid
            chart.Walls.Back.Pen.Visible = false;
            
            if (isPercentValues)
            {
                chart.Axes.Left.Labels.ValueFormat = "#0%";
            }
            chart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            chart.Axes.Left.Grid.Visible = true;
            // Turning automatic scaling off makes the computed min and max the exact axis bounds;
            // percent charts also get one grid step per percentage point, while others keep
            // TeeChart's own step.
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            if(isPercentValues)
                chart.Axes.Left.Increment = 0.01;
            
            chart.Axes.Left.Maximum = maxLeft;
            chart.Axes.Left.Minimum = minLeft;
            
            return chart;
        }


        /// <summary>
        /// Erstellt das BarChart für die detaillierten Angaben in der BBG Veränderung-Anlage
        /// </summary>
        /// <param name="chartCaption"></param>
        /// <param name="valuesBarWest"></param>
        /// <param name="valuesBarOst"></param>
        /// <param name="textBarWest"></param>
        /// <param name="textBarOst"></param>
        /// <returns></returns>
        public static Chart creatBarChartDetailInfoBBG(string chartCaption, IListJN<BetragDatum> valuesBarWest, IListJN<BetragDatum> valuesBarOst,
            string textBarWest, string textBarOst)
        {
            // West and Ost values come from separate lists; each point uses getJahr as x and the
            // unscaled getValue as height.
            Bar barWest = new Bar();
            Bar barOst = new Bar();
            Chart chart = createDefaultChart();

            foreach (BetragDatum bag in valuesBarWest)
            {
                barWest.Add(bag.getJahr(), (double)bag.getValue());                
            }

            foreach (BetragDatum bag in valuesBarOst)
            {
                barOst.Add(bag.getJahr(), (double)bag.getValue());
            }

            barWest.Title = textBarWest;
            // "#0€" formats values as whole numbers followed by the euro sign.
            barWest.ValueFormat = "#0€";                       
            barWest.Brush.Color = getBlau();
            barWest.Marks.Visible = false;

            barOst.Title = textBarOst;
            barOst.ValueFormat = "#0€";
            barOst.Brush.Color = getWeinrot();
            barOst.Marks.Visible = false;

            chart.Series.Add(barWest);
            chart.Series.Add(barOst);
            
            chart.Aspect.View3D = false;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            chart.Header.Text = chartCaption;
            chart.Header.Font.Size = 14;
            chart.Header.Font.SizeFloat = 14f;
            chart.Header.Font.Bold = true;
            chart.Header.Font.Color = Color.Black;
            chart.Header.Visible = true;
            
            chart.Legend.Visible = true;
            chart.Legend.LegendStyle = LegendStyles.Series;
            chart.Legend.Alignment = LegendAlignments.Bottom;

            // remove default blackwall-grid
            chart.Walls.Back.Pen.Visible = false;
            
            // Axis labels use the same euro format as the two series.
            chart.Axes.Left.Labels.ValueFormat = "#0€";
            chart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            chart.Axes.Left.Grid.Visible = true;
            // Unlike the other charts here, the left axis is fully automatic and scales to the
            // data in both lists.
            chart.Axes.Left.Automatic = true;
            chart.Axes.Left.AutomaticMaximum = true;
            chart.Axes.Left.AutomaticMinimum = true;
            
            return chart;
        }

    }
}
