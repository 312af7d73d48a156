/*
 * Builds the TeeChart charts for care costs, care insurance and tax relief. Each static method
 * gets a fresh chart from createDefaultChart, fills one or more series from its arguments, and
 * colours them through the shared colour getters. It then adds the series to the chart, sets the
 * legend and axes, and returns the chart. Nothing is shared between calls, so every call yields an
 * independent chart. The order of the Series.Add calls sets the order of the series in the chart's
 * series list and therefore in the legend.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using Steema.TeeChart.Drawing;
using System.Drawing.Drawing2D;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.ChartUtil
{
	public partial class ChartFactory
	{

		public static Chart createLineChartPVR_Prognose(decimal[,] werte)
		{
			FastLine vollzeitbeschaeftigt = new FastLine();
			FastLine mitBueho = new FastLine();
			FastLine herkoemmlichePV = new FastLine();
			Chart c = createDefaultChart();

			// GetUpperBound(0) is the last row index, so an array with no rows gives -1 and adds
			// no points. Each row needs at least four columns. Column 0 is the x value and also
			// the point label, and columns 1 to 3 feed the three lines.
			for (int i = 0; i <= werte.GetUpperBound(0); i++)
			{
				mitBueho.Add((double)werte[i, 0], (double)werte[i, 1], werte[i, 0].ToString());
				herkoemmlichePV.Add((double)werte[i, 0], (double)werte[i, 2], werte[i, 0].ToString());
				vollzeitbeschaeftigt.Add((double)werte[i, 0], (double)werte[i, 3], werte[i, 0].ToString());
			}
			mitBueho.Color = getBlau();
			mitBueho.LinePen.Width = 5;
			mitBueho.Marks.Visible = true;
			mitBueho.Marks.Arrow.Visible = false;
			mitBueho.Marks.Transparent = true;
			mitBueho.Marks.Style = MarksStyles.Value;
			mitBueho.Title = "männlich";
			mitBueho.ValueFormat = "0.0";

			herkoemmlichePV.Color = getGelbOrange();
			herkoemmlichePV.LinePen.Width = 5;
			herkoemmlichePV.Marks.Visible = true;
			herkoemmlichePV.Marks.Arrow.Visible = false;
			herkoemmlichePV.Marks.Transparent = true;
			herkoemmlichePV.Marks.Style = MarksStyles.Value;
			herkoemmlichePV.Title = "weiblich";
			herkoemmlichePV.ValueFormat = "0.0";

			vollzeitbeschaeftigt.Color = getBestehendeBuVersorgung();
			vollzeitbeschaeftigt.LinePen.Width = 5;
			vollzeitbeschaeftigt.Marks.Visible = true;
			vollzeitbeschaeftigt.Marks.Arrow.Visible = false;
			vollzeitbeschaeftigt.Marks.Transparent = true;
			vollzeitbeschaeftigt.Marks.Style = MarksStyles.Value;
			vollzeitbeschaeftigt.Title = "insgesamt";
			vollzeitbeschaeftigt.ValueFormat = "0.0";

			// Both axes have fixed ranges: 0 to 4 in steps of 1 on the left, 2005 to 2032 on the
			// bottom. Points outside these ranges fall outside the visible plot area.
			c.Axes.Left.Labels.ValueFormat = "##0.##";
			c.Axes.Left.Title.Text = "Millionen";
			c.Axes.Left.Automatic = false;
			c.Axes.Left.Maximum = 4.0;
			c.Axes.Left.Minimum = 0;
			c.Axes.Left.Increment = 1.0;
			c.Axes.Left.Grid.Visible = true;
			c.Axes.Bottom.Automatic = false;
			c.Axes.Bottom.Maximum = 2032;
			c.Axes.Bottom.Minimum = 2005;

			c.Series.Add(mitBueho);
			c.Series.Add(herkoemmlichePV);
			c.Series.Add(vollzeitbeschaeftigt);

			c.Legend.Alignment = LegendAlignments.Bottom;
			c.Legend.LegendStyle = LegendStyles.Series;
			// The alpha of 0 makes the panel background fully transparent, so the chart shows
			// whatever lies behind it. The same setting recurs in every method below.
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			c.Aspect.View3D = false;

			return c;
		}

		public static Chart createLineChartPVR_1999_2007(decimal[,] werte)
		{
			FastLine leistungsempfaenger = new FastLine();
			Chart c = createDefaultChart();

			// This chart uses only columns 0 and 1: the x value, which is also the label, and the
			// plotted value.
			for (int i = 0; i <= werte.GetUpperBound(0); i++)
			{
				leistungsempfaenger.Add((double)werte[i, 0], (double)werte[i, 1], werte[i, 0].ToString());
			}

			leistungsempfaenger.Color = getBlau();
			leistungsempfaenger.LinePen.Width = 5;
			leistungsempfaenger.Marks.Visible = false;
			leistungsempfaenger.Title = "Leistungsempfänger";

			// The left axis is fixed to 1,900,000 to 2,300,000 in steps of 50,000, with thousands
			// separators. Values outside that band lie off the plot.
			c.Axes.Left.Labels.ValueFormat = "#,##0";
			c.Axes.Left.Automatic = false;
			c.Axes.Left.Maximum = 2300000;
			c.Axes.Left.Minimum = 1900000;
			c.Axes.Left.Increment = 50000;
			c.Axes.Left.Grid.Visible = true;

			c.Series.Add(leistungsempfaenger);
			c.Legend.Alignment = LegendAlignments.Bottom;
			c.Legend.LegendStyle = LegendStyles.Series;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
			c.Aspect.View3D = false;


			return c;
		}

		public static Chart createBarChartPVR_Pflegekostenentwicklung(decimal[,] werte)
		{
			Bar pflegekosten = new Bar();
			Bar pv = new Bar();
			Chart c = createDefaultChart();

			// The label depends only on the row index: row 1 gets "Pflegestufe II", row 2 gets
			// "Pflegestufe III", and every other row keeps the default "Pflegestufe I".
			for (int i = 0; i <= werte.GetUpperBound(0); i++)
			{
				string lbl = "Pflegestufe I";
				if (i == 1)
				{
					lbl = "Pflegestufe II";
				}
				if (i == 2)
				{
					lbl = "Pflegestufe III";
				}

				pflegekosten.Add(i, (double)werte[i, 0], lbl);
				// This point has no label and uses the same x index i, so it forms the second bar
				// at each position labelled by the first series.
				pv.Add(i, (double)werte[i, 1]);
			}
			pflegekosten.Brush.Color = getBlau();
			pflegekosten.Marks.Visible = false;
			pflegekosten.Title = "Pflegekosten";

			pv.Brush.Color = getBestehendeBuVersorgung();
			pv.Marks.Visible = false;
			pv.Title = "Leistungen Pflegeversicherung";

			// In .NET numeric formatting the % sign multiplies by 100, so the values are expected
			// as fractions. For example, 0.25 is shown as "25 %".
			c.Axes.Left.Labels.ValueFormat = "##0.## %";
			c.Axes.Left.Automatic = true;
			c.Axes.Left.Grid.Visible = true;

			c.Series.Add(pflegekosten);
			c.Series.Add(pv);

			c.Legend.Alignment = LegendAlignments.Bottom;
			c.Legend.LegendStyle = LegendStyles.Series;
			c.Legend.Symbol.Squared = true;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
			c.Aspect.View3D = true;
			c.Aspect.Chart3DPercent = 20;

			return c;
		}

		/// <summary>
		/// Each care level has its own x position (0, 1, 2), and every point carries the same
		/// colour as its series.
		/// </summary>
		public static Chart createBarChartPflegeluecke(decimal gesamtkosten_I, decimal gesPflege_I, decimal pflegeluecke_I,
			decimal gesamtkosten_II, decimal gesPflege_II, decimal pflegeluecke_II,
			decimal gesamtkosten_III, decimal gesPflege_III, decimal pflegeluecke_III,
			decimal bestehendePflegeabsicherung_PflegestufeI, decimal bestehendePflegeabsicherung_PflegestufeII, decimal bestehendePflegeabsicherung_PflegestufeIII)
		{
			Bar kostenGes = new Bar();
			Bar Pflege = new Bar();
			Bar privPV = new Bar();
			Bar Luecke = new Bar();
			Chart c = createDefaultChart();

			kostenGes.Add(0.0, (double)gesamtkosten_I, "Pflegestufe I", getBlau());
			Pflege.Add(0.0, (double)gesPflege_I, "Pflegestufe I", getBestehendeBuVersorgung());
			privPV.Add(0.0, (double)bestehendePflegeabsicherung_PflegestufeI, "Pflegestufe I", getUmgesetzteKapitalProdukte());
			Luecke.Add(0.0, (double)pflegeluecke_I, "Pflegestufe I", getGelbOrange());

			kostenGes.Add(1.0, (double)gesamtkosten_II, "Pflegestufe II", getBlau());
			Pflege.Add(1.0, (double)gesPflege_II, "Pflegestufe II", getBestehendeBuVersorgung());
			privPV.Add(1.0, (double)bestehendePflegeabsicherung_PflegestufeII, "Pflegestufe II", getUmgesetzteKapitalProdukte());
			Luecke.Add(1.0, (double)pflegeluecke_II, "Pflegestufe II", getGelbOrange());
			
			kostenGes.Add(2.0, (double)gesamtkosten_III, "Pflegestufe III", getBlau());
			Pflege.Add(2.0, (double)gesPflege_III, "Pflegestufe III", getBestehendeBuVersorgung());
			privPV.Add(2.0, (double)bestehendePflegeabsicherung_PflegestufeIII, "Pflegestufe III", getUmgesetzteKapitalProdukte());
			Luecke.Add(2.0, (double)pflegeluecke_III, "Pflegestufe III", getGelbOrange());

			kostenGes.Title = "Gesamtkosten p. M.";
			// kostenGes keeps the default stack group, while the other three series use StackGroup
			// 1. Each care level therefore shows two columns: total costs alone, and statutory
			// care insurance, private care insurance and gap stacked on top of one another.
			kostenGes.MultiBar = MultiBars.Stacked;
			kostenGes.Brush.Color = getBlau();
			kostenGes.Marks.Visible = false;

			Pflege.Title = "ges. Pflegeversich.";
			Pflege.MultiBar = MultiBars.Stacked;
			Pflege.Brush.Color = getBestehendeBuVersorgung();
			Pflege.StackGroup = 1;
			Pflege.Marks.Visible = false;
            // The offset shifts the bars of this stack group sideways so they sit next to the
            // total-cost column rather than on top of it.
            Pflege.OffsetPercent = 10;

			privPV.Title = "priv. Pflegeversich.";
			privPV.MultiBar = MultiBars.Stacked;
			privPV.Brush.Color = getUmgesetzteKapitalProdukte();
			privPV.StackGroup = 1;
			privPV.Marks.Visible = false;
            privPV.OffsetPercent = 10;

			Luecke.Title = "Pflegelücke p. M.";
			Luecke.MultiBar = MultiBars.Stacked;
			Luecke.Brush.Color = getGelbOrange();
			Luecke.StackGroup = 1;
			Luecke.Marks.Visible = false;
            Luecke.OffsetPercent = 10;

			c.Series.Add(kostenGes);
			c.Series.Add(Pflege);
			c.Series.Add(privPV);
			c.Series.Add(Luecke);

			c.Walls.Back.Pen.Visible = false;

			c.Legend.Alignment = LegendAlignments.Bottom;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			return c;
		}

		public static Chart createChartKVErsparnis(decimal altersvorsorgeaufwendungen, decimal sonstigeVorsorgeaufwendungenBuergerEntlG, decimal sonstigeVorsorgeaufwendungenAltEinkG, decimal vorsorgeaufwendungenGuenstigerpruefung)
		{
			Bar av = new Bar();
			Bar so = new Bar();
			Bar en = new Bar();

			Chart c = createDefaultChart();

			// At x = 0 only en has a value and av and so are zero. At x = 1 and 2 it is the other
			// way round. The result is one hatched column for the 2004 rules and two stacked
			// columns for the later rules.
			av.Add(0.0, 0.0, "Recht\n2004", getBlau());
			so.Add(0.0, 0.0, "Recht\n2004", getGruen());
			en.Add(0.0, (double)vorsorgeaufwendungenGuenstigerpruefung, "Recht\n2004");

			av.Add(1.0, (double)altersvorsorgeaufwendungen, "Recht\n2009", getBlau());
			// The 2009 column uses the other-provision amount under the AltEinkG name, while the
			// column from 2010 on uses the BuergerEntlG amount. The retirement-provision amount is
			// the same in both.
			so.Add(1.0, (double)sonstigeVorsorgeaufwendungenAltEinkG, "Recht\n2009", getGruen());
			en.Add(1.0, 0.0, "Recht\n2009");

			av.Add(2.0, (double)altersvorsorgeaufwendungen, "Recht\nab 2010", getBlau());
			so.Add(2.0, (double)sonstigeVorsorgeaufwendungenBuergerEntlG, "Recht\nab 2010", getGruen());
			en.Add(2.0, 0.0, "Recht\nab 2010");

			av.Title = "Altersvorsorgeaufwendungen";
			av.MultiBar = MultiBars.Stacked;
			av.Brush.Color = getBlau();
			av.Marks.Visible = false;

			so.Title = "sonstige Vorsorgeaufwendungen";
			so.MultiBar = MultiBars.Stacked;
			so.Brush.Color = getGruen();
			so.Marks.Visible = false;

			en.Title = "Vorsorgaufwend. Rechtslage 2004";
			en.MultiBar = MultiBars.Stacked;
			en.Brush.Color = getBlau();
			// The hatch draws green diagonal lines over blue, in the two colours of the stacked
			// series.
			en.Brush.Style = HatchStyle.WideDownwardDiagonal;
			en.Brush.ForegroundColor = getGruen();
			en.Marks.Visible = false;

			// en is added first, so its hatched entry comes first in the legend.
			c.Series.Add(en);
			c.Series.Add(av);
			c.Series.Add(so);

			c.Axes.Bottom.Increment = 1.0;
			c.Axes.Left.Labels.ValueFormat = "#,##0.### €";
			c.Walls.Visible = false;

			c.Legend.Alignment = LegendAlignments.Bottom;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			return c;
		}

		public static Chart createBarChartSERWiederanlageKapitalVergleich(IListJN<KeyValuePairJN<decimal, decimal>> listeWiederanlage, IListJN<KeyValuePairJN<decimal, decimal>> listeVerbleibende)
		{
			Bar angespartesKapital = new Bar();
			Bar verlorenesKapital = new Bar();
			Chart c = createDefaultChart();

			foreach (KeyValuePairJN<decimal, decimal> kvp in listeWiederanlage)
			{
				// Keys serve both as x positions and as labels. "P0" turns a fractional key such
				// as 0.25m into a whole-percent label like "25 %", with the exact spacing
				// depending on the culture.
				angespartesKapital.Add((double)kvp.Key, (double)kvp.Value, kvp.Key.ToString("P0"));
			}

			foreach (KeyValuePairJN<decimal, decimal> kvp in listeVerbleibende)
			{
                verlorenesKapital.Add((double)kvp.Key, (double)kvp.Value, kvp.Key.ToString("P0"));
			}

			// The series filled from listeVerbleibende is drawn plain green. The series filled
			// from listeWiederanlage is drawn hatched wine-red with white lines. Both are stacked
			// at the same keys.
			verlorenesKapital.Title = "Angespartes Kapital";
			verlorenesKapital.MultiBar = MultiBars.Stacked;
			verlorenesKapital.Brush.Color = getGruen();
			verlorenesKapital.Marks.Visible = false;

			angespartesKapital.Title = "Verlorenes Kapital";
			angespartesKapital.MultiBar = MultiBars.Stacked;
			angespartesKapital.Brush.Color = getWeinrot();
			angespartesKapital.Brush.Style = HatchStyle.WideDownwardDiagonal;
			angespartesKapital.Brush.ForegroundColor = Color.White;
			angespartesKapital.Marks.Visible = false;

			c.Series.Add(verlorenesKapital);
			c.Series.Add(angespartesKapital);
			c.Legend.Visible = true;
			c.Legend.Alignment = LegendAlignments.Bottom;
			c.Axes.Left.Grid.Visible = false;
            c.Axes.Bottom.Grid.Visible = false;
			c.Walls.Back.Pen.Visible = false;
			c.Axes.Bottom.Increment = 1.0;
			c.Axes.Left.Labels.ValueFormat = "#,##0.### €";
			// As with "%" elsewhere, this format multiplies the axis values by 100 when it shows
			// them.
			c.Axes.Bottom.Labels.ValueFormat = "###0 %";
			c.Axes.Bottom.Labels.Items.Clear();
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);


			return c;
		}

		public static Chart createBarLebenserwartung(int alter, int lebenserwartung, int rentenbeginn)
		{
			HorizBar alt = new HorizBar();
			HorizBar rente = new HorizBar();
			HorizBar lebenserw = new HorizBar();

			Chart c = createDefaultChart();

			// The three stacked horizontal segments run end to end. The first is rentenbeginn
			// long, the second is a fixed width of 1, and the third is lebenserwartung −
			// rentenbeginn long. For example, rentenbeginn 67 and lebenserwartung 85 give segments
			// of 67, 1 and 18, so the bar ends at 86.
			alt.Add(rentenbeginn, 0.0);
			rente.Add(1.0, 0.0);
			lebenserw.Add(lebenserwartung - rentenbeginn, 0.0);

			lebenserw.Brush.Color = getWeinrot();
			lebenserw.MultiBar = MultiBars.Stacked;
			lebenserw.Marks.Visible = false;
			lebenserw.Title = "Lebenserwartung";

			alt.Brush.Color = getBlau();
			alt.MultiBar = MultiBars.Stacked;
			alt.Marks.Visible = false;
			alt.Title = "aktuelles Alter";

			rente.Brush.Color = getGelbOrange();
			rente.MultiBar = MultiBars.Stacked;
			rente.Marks.Visible = false;
			rente.Title = "Rentenbeginn";

			c.Series.Add(alt);
			c.Series.Add(rente);
			c.Series.Add(lebenserw);

			// Both axes and the legend are hidden, so only the bar itself is drawn.
			c.Axes.Bottom.Visible = false;
			c.Axes.Left.Visible = false;
			c.Legend.Visible = false;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
			c.Aspect.View3D = false;

			return c;
		}

		public static Chart getNettoChartEST(decimal nettoverdienst2009, decimal nettoverdienst2010, decimal zusaetzlichesKindergeld)
		{
			Chart c = createDefaultChart();
			Bar nE2009 = new Bar();
			Bar nE2010 = new Bar();
			Bar kiGe = new Bar();

			// Each series has a value at only one of the two x positions. x = 0 shows the 2009 net
			// income alone. x = 1 stacks the 2010 net income and the additional child benefit.
			nE2009.Add(0.0, (double)nettoverdienst2009, "Nettoeinkommen 2009", getGelbOrange());
			nE2009.Add(1.0, 0.0, "Nettoeinkommen 2009", getGelbOrange());

			nE2010.Add(0.0, 0.0, "Nettoeinkommen 2010", getGruen());
			nE2010.Add(1.0, (double)nettoverdienst2010, "Nettoeinkommen 2010", getGruen());

			kiGe.Add(0.0, 0.0, "zusätzliches Kindergeld", getGelb());
			kiGe.Add(1.0, (double)zusaetzlichesKindergeld, "zusätzliches Kindergeld", getGelb());

			nE2009.Title = "Nettoeinkommen 2009";
			nE2009.Marks.Visible = false;
			nE2009.MultiBar = MultiBars.Stacked;
			nE2009.Brush.Color = getGelbOrange();

			nE2010.Title = "Nettoeinkommen 2010";
			nE2010.Marks.Visible = false;
			nE2010.MultiBar = MultiBars.Stacked;
			nE2010.Brush.Color = getGruen();

			kiGe.Title = "zusätzliches Kindergeld";
			kiGe.Marks.Visible = false;
			kiGe.MultiBar = MultiBars.Stacked;
			kiGe.Brush.Color = getGelb();

			c.Series.Add(nE2009);
			c.Series.Add(nE2010);
			c.Series.Add(kiGe);

			c.Axes.Bottom.Labels.Visible = false;
			c.Axes.Left.Automatic = false;
			c.Axes.Left.AutomaticMaximum = false;
			c.Axes.Left.AutomaticMinimum = false;
			// The left axis is zoomed onto the difference rather than starting at zero. For
			// example, 2000 for 2009, 2050 for 2010 and 30 child benefit give a maximum of
			// max(2000, 2080) + 20 = 2100 and a minimum of 2000 − 100 = 1900.
			c.Axes.Left.Maximum = (double)(Math.Max(nettoverdienst2009, nettoverdienst2010 + zusaetzlichesKindergeld) + 20);
			c.Axes.Left.Minimum = (double)nettoverdienst2009 - 100;
			c.Walls.Back.Pen.Visible = false;
			// MaximumOffset leaves extra space above the highest value at the top of the axis.
			c.Axes.Left.MaximumOffset = 10;

			c.Legend.Alignment = LegendAlignments.Right;
			c.Legend.TextStyle = LegendTextStyles.Plain;
            c.Aspect.View3D = true;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			return c;
		}

		public static Chart getChartSteuerentlastung(decimal entlastungAltEinkGAnteil, decimal entlastungKonjunkturpaketIIAnteil, decimal entlastungBuergerEntlGAnteil, bool showLegende)
		{
			Chart c = createDefaultChart();

			Pie p = new Pie();
			p.Add((double)entlastungAltEinkGAnteil, "Alterseinkünftegesetz", getBlau());
			p.Add((double)entlastungKonjunkturpaketIIAnteil, "Konjunkturpaket II", getWuZrot());
			p.Add((double)entlastungBuergerEntlGAnteil, "Bürgerentlastungsgesetz", getGelb());
			// The marks show each slice's share of the total, so the three inputs need not add up
			// to 100. For example, 1, 1 and 2 are shown as 25 %, 25 % and 50 %.
			p.Marks.Style = MarksStyles.Percent;
			p.Marks.Callout.Draw3D = false;
			c.Aspect.Chart3DPercent = 35;
			c.Legend.TextStyle = LegendTextStyles.Plain;
			// The caller decides through showLegende whether the legend is shown.
			c.Legend.Visible = showLegende;

			c.Series.Add(p);

			c.Axes.Bottom.Increment = 1.0;
			c.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);

			return c;
		}
	}
}
