/*
 * Builds ready-to-display TeeChart charts for contribution, payout, tax-saving and coverage-gap
 * figures. Each public method starts from createDefaultChart, fills one or more Pie, Bar or
 * FastLine series from the values or lists passed in, then sets axes, legend and colours before
 * returning the chart. Nothing is stored between calls, so every call yields a new, independent
 * Chart. Most methods set the panel brush to a fully transparent white, so the chart shows
 * whatever background it is placed on.
 */
using System.Drawing;
using Common_Base.VisualStyle.Util;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using Common_Base.Types.Chart.Enums;
using Common_Base.Print;
using Common_Base.Types.Charting.Interfaces;


namespace Common_Base.Charting.ChartUtil
{
    public partial class ChartFactory
    {
        /// <summary>
        /// Despite the Bar in its name, this builds a single pie with one slice per list item in
        /// list order; every slice gets the same colour, and each slice is pulled out from the
        /// centre.
        /// </summary>
        public static Chart createBarChartKapitalAuswahl(IListJN<IChartNettoRenditeAuswahlItem> liste, Color color)
        {
            // Running index passed to Pie.Add as the slice's x value, so the first item is 0, the
            // second 1, and so on.
            int count = 0;
            Chart chart = createDefaultChart();
            Pie s2 = new Pie();
            foreach (var auswahlItem in liste)
            {
                s2.Marks.Style = MarksStyles.Value;
                // With the .NET percent specifier the value is multiplied by 100 before display,
                // so a net yield of 0.035 shows as "3.5 %".
                s2.ValueFormat = "##0.## %";
                s2.Add(count, (double)auswahlItem.getNettorendite(), auswahlItem.getProduktShortName(), color);
                // Reassigned on every pass, so after the loop the series title is the short name
                // of the last item, or stays unset for an empty list.
                s2.Title = auswahlItem.getProduktShortName();
                s2.Marks.Callout.Length = 20;
                count++;
            }

            // The series must be added before the chart.Series[0] casts below; they rely on this
            // pie being the chart's first series.
            chart.Series.Add(s2);
            ((Pie)chart.Series[0]).ExplodedSlice.Clear();
            // Clears any existing explode offsets and then writes AngleSize entries of 15, so
            // every slice index below that count gets the same offset.
            for (int i = 0; i < ((Pie)chart.Series[0]).AngleSize; i++)
            {
                ((Pie)chart.Series[0]).ExplodedSlice.Add(15);
            }
            // Halves the default depth of the 3D view so the exploded slices look flatter.
            chart.Aspect.Chart3DPercent = 50;
            chart.Axes.Bottom.Increment = 1;
            chart.Axes.Bottom.MinorTicks.Visible = false;
            chart.Axes.Bottom.Visible = true;
            chart.Axes.Bottom.AxisPen.Width = 0;
            chart.Axes.Left.Visible = false;
            chart.Walls.Visible = false;
            chart.Legend.Visible = false;
            // Alpha 0 makes the panel fill transparent even though its RGB values are white.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

            return chart;
        }

        /// <summary>
        /// Same pie as the two-argument overload, with pattern fills turned off.
        /// </summary>
        public static Chart createPieChartKapitalAuswahl(IListJN<IChartNettoRenditeAuswahlItem> liste)
        {
            return createPieChartKapitalAuswahl(liste, false);
        }



        /// <summary>
        /// Builds a pie of net yields labelled with each item's name and coloured by its
        /// suitability rating, with patterns available for black-and-white output.
        /// </summary>
        public static Chart createPieChartKapitalAuswahl(IListJN<IChartNettoRenditeAuswahlItem> liste, bool usepatterns)
        {
            Chart chart = createDefaultChart();
            Pie s2 = new Pie();

            foreach (var auswahlItem in liste)
            {
                // The slice colour is looked up from the item's suitability value, so items with
                // the same rating share a colour.
                s2.Add((double)auswahlItem.getNettorendite(), auswahlItem.getName(), EignungUtil.getColor(auswahlItem.getEignung()));
            }
            // Marks show each slice's share of the pie's total rather than the raw yield.
            s2.Marks.Style = MarksStyles.Percent;
            s2.Marks.Callout.Draw3D = false;
            var instance = PrintSettings.getInstance();
            // UsePatterns is touched only when the print settings ask for black-and-white
            // graphics; in colour mode the series keeps its default, whatever usepatterns says.
            if (instance.getGrafikfarbe() == GraphicsColor.SCHWARZWEISS)
            {
                s2.UsePatterns = usepatterns;
            }
            // Legend entries also show each slice's percentage, next to the text on the right.
            chart.Legend.TextStyle = LegendTextStyles.RightPercent;
            chart.Series.Add(s2);
            chart.Axes.Bottom.Increment = 1;
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

            return chart;
        }

        /// <summary>
        /// Draws a year-by-year cash flow: contributions during the saving phase as negative bars
        /// and payouts during the payout phase as positive bars. Both phases go into the same
        /// series, one bar per year, with monthly or yearly figures chosen by monatsWerte.
        /// </summary>
        public static Chart createBarChartCashFlow(IListJN<Ansparphase> ansparphase, IListJN<Leistungsphase> leistungsphase, bool monatsWerte)
        {
            Bar barNp = new Bar();
            Bar barNb = new Bar();
            Chart chart = createDefaultChart();

            foreach (Ansparphase ap in ansparphase)
            {
                if (monatsWerte)
                {
                    // Contributions are negated so they hang below the zero line, while payouts
                    // stay above it; for example a net contribution of 1,200 in 2030 becomes a bar
                    // at x = 2030 with value -1,200.
                    barNb.Add(ap.getEinzahlungsjahr(), (double)-ap.getAnsparphaseMonatsWerte().getNettobeitrag(), getBlau());
                }
                else
                {
                    barNb.Add(ap.getEinzahlungsjahr(), (double)-ap.getNettobeitrag(), getBlau());
                }

            }
            foreach (Leistungsphase lp in leistungsphase)
            {
                if (monatsWerte)
                {
                    // Payout years are appended to the same series as contributions, told apart
                    // only by the per-point colour; the x values are the payout years, so they
                    // follow after the saving years on the axis.
                    barNb.Add(lp.getAuszahlungsjahr(), (double)lp.getLeistungsphaseMonatsWerte().getNettorente(), getWeinrot());
                }
                else
                {
                    barNb.Add(lp.getAuszahlungsjahr(), (double)lp.getNettorente(), getWeinrot());
                }
            }

            barNb.Title = "Nettobeitrag";
            // Series-level colours drive the legend swatches, while the per-point colours passed
            // to Add control how each bar is drawn.
            barNb.Brush.Color = getBlau();
            barNb.Marks.Visible = false;

            barNp.Title = "Nettorente";
            barNp.Brush.Color = getWeinrot();
            barNp.Marks.Visible = false;

            chart.Series.Add(barNb);
            chart.Series.Add(barNp);
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

            return chart;
        }

        /// <summary>
        /// Bars show the yearly tax saving from the list, and a flat line marks the average; with
        /// monatswerte set, both values are divided by 12 and the titles get a " p.M." suffix.
        /// </summary>
        public static Chart createBarChartErsparnisGRV(IListJN<BetragDatum> liste,
                decimal durchschnitt, bool monatswerte)
        {
            string monthAppendix = monatswerte ? " p.M." : string.Empty;

            Bar bar1 = new Bar();
            FastLine fl1 = new FastLine();
            Chart chart = createDefaultChart();
            // Divisor is 12 for monthly figures and 1 otherwise; for example, a yearly saving of
            // 2,400 with an average of 1,800 is drawn as a bar of 200 and a line at 150 when
            // monatswerte is true.
            int divisor = 12;
            if (!monatswerte)
                divisor = 1;
            // The average is divided once, before the loop, so every point of the line gets the
            // same already-scaled value.
            durchschnitt /= (decimal)divisor;
            foreach (BetragDatum f in liste)
            {
                bar1.Add(f.getJahr(), (double)f.getBetragswert() / divisor);
                // One line point per list year keeps the average line exactly as wide as the bars;
                // an empty list leaves both series without points.
                fl1.Add(f.getJahr(), (double)durchschnitt);
            }
            bar1.Title = "Steuerersparnis" + monthAppendix;
            bar1.Brush.Color = getBlau();
            bar1.Marks.Visible = false;
            fl1.Title = "durchschnittliche Steuerersparnis" + monthAppendix;
            fl1.Color = getWeinrot();
            fl1.LinePen.Width = 3;
            fl1.Marks.Visible = false;
            chart.Series.Add(bar1);
            chart.Series.Add(fl1);
            chart.Axes.Bottom.Title.Caption = "getJahr()";
            chart.Axes.Bottom.Increment = 1;
            // Left-axis labels are whole numbers with a euro sign and no thousands separator, such
            // as "1500 €".
            chart.Axes.Left.Labels.ValueFormat = "###0 €";
            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Same layout and scaling rules as createBarChartErsparnisGRV, applied to net
        /// contributions instead of tax savings.
        /// </summary>
        public static Chart createBarChartNettobeitraege(IListJN<BetragDatum> liste, decimal durchschnitt, bool monatswerte)
        {
            string monthAppendix = monatswerte ? " p.M." : string.Empty;

            Bar bar1 = new Bar();
            FastLine fl1 = new FastLine();
            Chart chart = createDefaultChart();
            int divisor = 12;
            if (!monatswerte)
            {
                divisor = 1;
            }

            // Monthly mode divides both the average and each bar by 12; yearly mode leaves them
            // unchanged.
            durchschnitt /= (decimal)divisor;
            foreach (BetragDatum f in liste)
            {
                bar1.Add(f.getJahr(), (double)f.getBetragswert() / divisor);
                fl1.Add(f.getJahr(), (double)durchschnitt);
            }

            bar1.Title = "Nettobeitrag" + monthAppendix;
            bar1.Brush.Color = getBlau();
            bar1.Marks.Visible = false;
            fl1.Title = "durchschnittlicher Nettobeitrag" + monthAppendix;
            fl1.Color = getWeinrot();
            fl1.LinePen.Width = 3;
            fl1.Marks.Visible = false;
            chart.Series.Add(bar1);
            chart.Series.Add(fl1);
            chart.Axes.Bottom.Title.Caption = "getJahr()";
            chart.Axes.Bottom.Increment = 1;
            chart.Axes.Left.Labels.ValueFormat = "###0 €";
            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Draws three investment-pension bars at x = 0, 1 and 2 against a flat line at iipData[0];
        /// the array needs at least four entries.
        /// </summary>
        public static Chart createBarChartErwirtschafteteRente(decimal[] iipData)
        {
            Bar bar1 = new Bar();
            FastLine fl1 = new FastLine();
            Chart chart = createDefaultChart();
            // The bars take their values out of array order: x = 0 uses index 2, x = 1 uses index
            // 1 and x = 2 uses index 3, while index 0 feeds all three line points.
            bar1.Add(0, (double)iipData[2]);
            fl1.Add(0, (double)iipData[0]);
            bar1.Add(1, (double)iipData[1]);
            fl1.Add(1, (double)iipData[0]);
            bar1.Add(2, (double)iipData[3]);
            fl1.Add(2, (double)iipData[0]);

            bar1.Title = "InvestmentRente";
            bar1.Brush.Color = getBlau();
            bar1.Marks.Visible = false;
            fl1.Title = "GarantieRente";
            fl1.Color = getWeinrot();
            fl1.LinePen.Width = 3;
            fl1.Marks.Visible = false;
            chart.Series.Add(bar1);
            chart.Series.Add(fl1);
            chart.Axes.Bottom.Increment = 1;
            // Left-axis labels use a thousands separator and up to three decimal places, such as
            // "1,234.5 €" in an English culture.
            chart.Axes.Left.Labels.ValueFormat = "#,##0.### €";
            // The numeric x positions are replaced by fixed text labels, so bar 0 is labelled
            // "4%", bar 1 "6%" and bar 2 "8%".
            chart.Axes.Bottom.Labels.Items.Clear();
            chart.Axes.Bottom.Labels.Items.Add(0, "4%");
            chart.Axes.Bottom.Labels.Items.Add(1, "6%");
            chart.Axes.Bottom.Labels.Items.Add(2, "8%");
            chart.Legend.Alignment = LegendAlignments.Right;
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }



        /// <summary>
        /// Compares the desired monthly income in case of occupational disability (left column)
        /// with existing cover stacked under the coverage gap (right column), on a y-axis fixed
        /// from 0 to maxvalYAchse.
        /// </summary>
        public static Chart createBarChartBUVersorgung(decimal gewuenschtesBUEinkommen,
                decimal bestehendeBUVersorgung, decimal buLuecke, decimal maxvalYAchse)
        {
            Bar barBuLuecke = new Bar();
            Bar barBestBuVers = new Bar();
            Bar barGewuenschtesEinkommen = new Bar();
            Chart chart = createDefaultChart();

            // The desired income sits alone at x = 0; existing cover and gap both sit at x = 1 so
            // they stack into one column.
            barGewuenschtesEinkommen.Add(0, (double)gewuenschtesBUEinkommen, getBlau());
            barBestBuVers.Add(1, (double)bestehendeBUVersorgung, getBestehendeBuVersorgung());
            barBuLuecke.Add(1, (double)buLuecke, getGelbOrange());
            barGewuenschtesEinkommen.Title = "Geldbedarf p.M. im BU-Fall";
            barGewuenschtesEinkommen.MultiBar = MultiBars.Stacked;
            barGewuenschtesEinkommen.Brush.Color = getBlau();
            barGewuenschtesEinkommen.Marks.Visible = false;
            barBestBuVers.Title = "bestehende BU-Versorgung p.M.";
            barBestBuVers.MultiBar = MultiBars.Stacked;
            barBestBuVers.Brush.Color = getBestehendeBuVersorgung();
            // Putting the two x = 1 series in stack group 1 keeps them stacked on each other and
            // apart from the default-group bar; for example 1,200 existing plus 800 gap gives a
            // right column reaching 2,000.
            barBestBuVers.StackGroup = 1;
            barBestBuVers.Marks.Visible = false;
            barBuLuecke.Title = "BU-Lücke p.M.";
            barBuLuecke.MultiBar = MultiBars.Stacked;
            barBuLuecke.Brush.Color = getGelbOrange();
            barBuLuecke.StackGroup = 1;
            barBuLuecke.Marks.Visible = false;

            chart.Series.Add(barGewuenschtesEinkommen);
            chart.Series.Add(barBestBuVers);
            chart.Series.Add(barBuLuecke);
            chart.Axes.Bottom.Labels.Visible = false;
            // Automatic scaling is turned off so maxvalYAchse decides the top of the axis, which
            // lets several charts share one scale.
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            chart.Axes.Left.Maximum = (double)maxvalYAchse;
            chart.Axes.Left.Minimum = 0;
            chart.Walls.Back.Pen.Visible = false;
            // MaximumOffset adds a margin above the fixed maximum so the tallest column does not
            // touch the top edge.
            chart.Axes.Left.MaximumOffset = 10;
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Uses fixed default colours for the three relief amounts.
        /// </summary>
        public static Chart createBarChartGesamtentlastung(decimal entlastungKonjunkturpaketII,
                decimal entlastungBuergerEntlG, decimal entlastungAltersEinkG)
        {
            return createBarChartGesamtentlastung(entlastungKonjunkturpaketII, entlastungBuergerEntlG, entlastungAltersEinkG,
                    Color.FromArgb(255, 222, 170, 58),
                    Color.FromArgb(17, 55, 102),
                    Color.FromArgb(160, 181, 202)
            );
        }

        /// <summary>
        /// Stacks the three relief amounts into a single full-width 3D column at x = 1, with the
        /// y-axis fixed from 0 to just above their sum.
        /// </summary>
        public static Chart createBarChartGesamtentlastung(decimal entlastungKonjunkturpaketII,
                decimal entlastungBuergerEntlG, decimal entlastungAltersEinkG,
                Color colorEntlastungKonjunkturpaketII, Color colorEntlastungBuergerEntlG, Color colorEntlastungAltersEinkG)
        {
            Bar barEntII = new Bar();
            Bar barBuerEntlG = new Bar();
            Bar barAltEinkG = new Bar();
            Chart chart = createDefaultChart();

            barBuerEntlG.Add(1, (double)entlastungBuergerEntlG, colorEntlastungBuergerEntlG);
            barEntII.Add(1, (double)entlastungKonjunkturpaketII, colorEntlastungKonjunkturpaketII);
            barAltEinkG.Add(1, (double)entlastungAltersEinkG, colorEntlastungAltersEinkG);
            barAltEinkG.Title = "Entlastung Alterseinkünftegesetz";
            barAltEinkG.MultiBar = MultiBars.Stacked;
            barAltEinkG.Brush.Color = colorEntlastungAltersEinkG;
            barAltEinkG.Marks.Visible = false;
            barAltEinkG.BarWidthPercent = 100;
            barAltEinkG.DepthPercent = 100;
            barEntII.Title = "Entlastung Konjunkturpaket II";
            barEntII.MultiBar = MultiBars.Stacked;
            barEntII.Brush.Color = colorEntlastungKonjunkturpaketII;
            barEntII.Marks.Visible = false;
            barEntII.BarWidthPercent = 100;
            barEntII.DepthPercent = 100;
            barBuerEntlG.Title = "Entlastung Bürgerentlastungsgesetz";
            barBuerEntlG.MultiBar = MultiBars.Stacked;
            barBuerEntlG.Brush.Color = colorEntlastungBuergerEntlG;
            barBuerEntlG.Marks.Visible = false;
            barBuerEntlG.BarWidthPercent = 100;
            barBuerEntlG.DepthPercent = 100;
            // Series are stacked in the order they are added, so the Bürgerentlastungsgesetz
            // amount is at the bottom and the Alterseinkünftegesetz amount on top.
            chart.Series.Add(barBuerEntlG);
            chart.Series.Add(barEntII);
            chart.Series.Add(barAltEinkG);
            // Inverting the legend lists the entries top-down in the same order as the stacked
            // segments.
            chart.Legend.Inverted = true;
            chart.Axes.Bottom.Labels.Visible = false;
            chart.Axes.Left.Automatic = false;
            chart.Axes.Left.AutomaticMaximum = false;
            chart.Axes.Left.AutomaticMinimum = false;
            // The maximum is the sum plus 10; for example 100, 50 and 30 give a maximum of 190,
            // leaving a little headroom above the column.
            chart.Axes.Left.Maximum = (double)(entlastungKonjunkturpaketII + entlastungBuergerEntlG + entlastungAltersEinkG + 10);
            chart.Axes.Left.Minimum = 0;
            chart.Walls.Back.Pen.Visible = false;
            chart.Axes.Left.MaximumOffset = 10;
            chart.Legend.Alignment = LegendAlignments.Right;
            chart.Aspect.View3D = true;
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Shows basic income support alone at x = 0 beside statutory pension and gap stacked at x
        /// = 1, using the same two-column layout as the disability chart.
        /// </summary>
        public static Chart createBarChartGrundsicherung(decimal grundsicherung, decimal rente,
                decimal luecke, decimal maxvalYAchse)
        {
            Bar barLuecke = new Bar();
            Bar barRente = new Bar();
            Bar barGrundsicherung = new Bar();
            Chart chart = createDefaultChart();

            barGrundsicherung.Add(0, (double)grundsicherung, getBestehendeBuVersorgung());
            barRente.Add(1, (double)rente, getBlau());
            barLuecke.Add(1, (double)luecke, getGelbOrange());
            barGrundsicherung.Title = "Grundsicherung";
            barGrundsicherung.Brush.Color = getBestehendeBuVersorgung();
            barGrundsicherung.MultiBar = MultiBars.Stacked;
            barGrundsicherung.Marks.Visible = false;
            barRente.Title = "Gesetzliche Rente";
            barRente.MultiBar = MultiBars.Stacked;
            barRente.Brush.Color = getBlau();
            // Stack group 1 joins pension and gap into one column, kept apart from the support bar
            // in the default group.
            barRente.StackGroup = 1;
            barRente.Marks.Visible = false;
            barLuecke.Title = "Grundsicherungs-Lücke";
            barLuecke.MultiBar = MultiBars.Stacked;
            barLuecke.Brush.Color = getGelbOrange();
            barLuecke.StackGroup = 1;
            barLuecke.Marks.Visible = false;

            chart.Series.Add(barGrundsicherung);
            chart.Series.Add(barRente);
            chart.Series.Add(barLuecke);
            chart.Axes.Bottom.Labels.Visible = false;
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Stacks four components per x position, one column per list index, to compare a
        /// capital-forming contribution with a company-pension contribution.
        /// </summary>
        public static Chart createBarVLVergleich(IListJN<Betrag> vlbeitrag,
                IListJN<Betrag> sozialversicherungsersparnis, IListJN<Betrag> steuerersparnis,
                IListJN<Betrag> zulage)
        {
            Bar barvlbeitrag = new Bar();
            Bar barSozVersErspa = new Bar();
            Bar barSteuerersp = new Bar();
            Bar barZulage = new Bar();
            Chart chart = createDefaultChart();

            // The loop count comes from vlbeitrag alone, so the other three lists must hold at
            // least as many entries; the bottom-axis labels cover only positions 0 and 1.
            for (int i = 0; i < vlbeitrag.size(); i++)
            {
                barvlbeitrag.Add(i, (double)vlbeitrag.get(i).getBetragswert());
                barSozVersErspa.Add(i, (double)sozialversicherungsersparnis.get(i).getBetragswert());
                barSteuerersp.Add(i, (double)steuerersparnis.get(i).getBetragswert());
                barZulage.Add(i, (double)zulage.get(i).getBetragswert());
            }

            barvlbeitrag.Title = "Nettobeitrag";
            // All four series are stacked, so each column's height is the sum of its four values
            // at that index.
            barvlbeitrag.MultiBar = MultiBars.Stacked;
            barvlbeitrag.Brush.Color = getBlau();
            barvlbeitrag.Marks.Visible = false;
            barSozVersErspa.Title = "Sozialversicherungsersparnis";
            barSozVersErspa.MultiBar = MultiBars.Stacked;
            barSozVersErspa.Brush.Color = getGelb();
            barSozVersErspa.Marks.Visible = false;
            barSteuerersp.Title = "Steuerersparnis";
            barSteuerersp.MultiBar = MultiBars.Stacked;
            barSteuerersp.Brush.Color = getSteuerersparnis();
            barSteuerersp.Marks.Visible = false;
            barZulage.Title = "Arbeitnehmersparzulage";
            barZulage.MultiBar = MultiBars.Stacked;
            barZulage.Brush.Color = getGelbOrange();
            barZulage.Marks.Visible = false;

            chart.Series.Add(barvlbeitrag);
            chart.Series.Add(barSozVersErspa);
            chart.Series.Add(barSteuerersp);
            chart.Series.Add(barZulage);
            chart.Aspect.Chart3DPercent = 50;
            // MultiLine lets the "\n" in the labels below break each label onto two lines.
            chart.Axes.Bottom.Labels.MultiLine = true;
            chart.Axes.Bottom.Labels.Items.Clear();
            chart.Axes.Bottom.Labels.Items.Add(0, "VL-Beitrag \n(ggf. mit Arbeitnehmersparzulage)");
            chart.Axes.Bottom.Labels.Items.Add(1, "bAV-Beitrag\n (mit Steuer- und Sozialversicherungsersparnis)");
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }
    }
}
