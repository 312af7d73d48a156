/*
 * Builds TeeChart Chart objects for savings and return figures: two 3D pie charts that split a
 * saved amount into its parts, and two bar charts that compare products or present values. Each
 * public static method starts from createDefaultChart, adds one series filled from its arguments,
 * sets aspect, axis, legend and panel options, and returns the chart. This part of the class keeps
 * no fields, so calls do not depend on each other or on their order. The two pie methods share the
 * same block of styling and set pattern fills only when PrintSettings reports black-and-white
 * graphics.
 */
using System;
using Steema.TeeChart;
using Steema.TeeChart.Styles;
using Steema.TeeChart.Drawing;
using Common_Base.VisualStyle.Util;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;
using System.Drawing.Text;
using System.Drawing.Drawing2D;
using System.Drawing;
using Common_Base.Charting.ChartUtil;
using EvraRia.Collection.Interfaces;

namespace Common_Base.Charting.ChartUtil
{
    public partial class ChartFactory
    {
        /// <summary>
        /// Builds a pie of how the saved capital is made up. The net contribution and tax saving
        /// slices are always added; the other-subsidy and employer slices appear only when their
        /// amount is above zero, and the employer slice also needs mitArbeitgeberfoerderung.
        /// labelTexte is read by position (0 net, 1 tax, 2 other, 3 employer), so it must have
        /// every index that a present slice reads.
        /// </summary>
        public static Chart createPieChartAngesparteFoerderung(decimal nettoBeitragProzent, decimal steuerErsparnisProzent, decimal sonstigeFoerderung, IListJN<string> labelTexte, Boolean usepatterns, decimal arbeitgeberfoerderung, bool mitArbeitgeberfoerderung)
        {
            // The chart comes from createDefaultChart and everything below overrides or adds to
            // its settings.
            Chart chart = createDefaultChart();

            Pie pie = new Pie();

            // Slices are added in a fixed order, so the legend always lists net contribution first
            // and tax saving second.
            pie.Add((Double) nettoBeitragProzent, labelTexte.get(0), getBlau());
            pie.Add((Double) steuerErsparnisProzent,labelTexte.get(1), getSteuerersparnis());
            // A value of zero or below adds no slice, so labelTexte.get(2) is never read and the
            // list may be shorter.
            if (sonstigeFoerderung > 0)
            {
                pie.Add((Double) sonstigeFoerderung, labelTexte.get(2), getGelb());
            }
            // Both conditions must hold: a positive employer amount with mitArbeitgeberfoerderung
            // false still adds nothing, and only then is index 3 never read.
            if (arbeitgeberfoerderung > 0)
            {
                if (mitArbeitgeberfoerderung)
                {
                    pie.Add((Double) arbeitgeberfoerderung, labelTexte.get(3), getGruen());
                }
            }
            // Percent marks show each slice's share of the sum of the added values, so the inputs
            // need not add up to 100; for example values 30, 10 and 10 show as 60 %, 20 % and 20
            // %.
            pie.Marks.Style = MarksStyles.Percent;
            // In colour mode UsePatterns is not touched and keeps whatever the new Pie has, so
            // usepatterns matters only for black-and-white output.
            if (PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.SCHWARZWEISS)
            {
                pie.UsePatterns = usepatterns;
            }
            // 
            // chart
            // 
            chart.Aspect.Chart3DPercent = 35;
            // Elevation and Rotation are each set twice, once as an integer and once as the float
            // form, to the same angle.
            chart.Aspect.Elevation = 315;
            chart.Aspect.ElevationFloat = 315D;
            // With Orthogonal off, the chart uses the Elevation, Rotation and Perspective values
            // above to draw the pie in 3D.
            chart.Aspect.Orthogonal = false;
            chart.Aspect.Perspective = 0;
            chart.Aspect.Rotation = 360;
            chart.Aspect.RotationFloat = 360D;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            chart.Aspect.TextRenderingHint = TextRenderingHint.ClearTypeGridFit;
            chart.Aspect.Zoom = 95;
            // With ClipPoints off, the series is not clipped to the chart area.
            chart.Aspect.ClipPoints = false;
            // 
            // chart.Axes.Bottom
            // 
            chart.Axes.Bottom.Automatic = true;
            // A pie does not use axes, but each axis is still styled the same way: dashed grid, no
            // shadows, fonts measured in world units.
            chart.Axes.Bottom.Grid.Style = DashStyle.Dash;
            chart.Axes.Bottom.Grid.ZPosition = 0;
            chart.Axes.Bottom.Labels.Font.Shadow.Visible = false;
            chart.Axes.Bottom.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Bottom.Labels.Shadow.Visible = false;
            chart.Axes.Bottom.Title.Font.Shadow.Visible = false;
            chart.Axes.Bottom.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Bottom.Title.Shadow.Visible = false;
            // 
            // chart.Axes.Depth
            // 
            chart.Axes.Depth.Automatic = true;
            chart.Axes.Depth.Grid.Style = DashStyle.Dash;
            chart.Axes.Depth.Grid.ZPosition = 0;
            chart.Axes.Depth.Labels.Font.Shadow.Visible = false;
            chart.Axes.Depth.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Depth.Labels.Shadow.Visible = false;
            chart.Axes.Depth.Title.Font.Shadow.Visible = false;
            chart.Axes.Depth.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Depth.Title.Shadow.Visible = false;
            // 
            // chart.Axes.DepthTop
            // 
            chart.Axes.DepthTop.Automatic = true;
            chart.Axes.DepthTop.Grid.Style = DashStyle.Dash;
            chart.Axes.DepthTop.Grid.ZPosition = 0;
            chart.Axes.DepthTop.Labels.Font.Shadow.Visible = false;
            chart.Axes.DepthTop.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.DepthTop.Labels.Shadow.Visible = false;
            chart.Axes.DepthTop.Title.Font.Shadow.Visible = false;
            chart.Axes.DepthTop.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.DepthTop.Title.Shadow.Visible = false;
            // 
            // chart.Axes.Left
            // 
            chart.Axes.Left.Automatic = true;
            chart.Axes.Left.Grid.Style = DashStyle.Dash;
            chart.Axes.Left.Grid.ZPosition = 0;
            chart.Axes.Left.Labels.Font.Shadow.Visible = false;
            chart.Axes.Left.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Left.Labels.Shadow.Visible = false;
            chart.Axes.Left.Title.Font.Shadow.Visible = false;
            chart.Axes.Left.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Left.Title.Shadow.Visible = false;
            // Only the left axis is hidden explicitly; the others keep the visibility they have
            // after createDefaultChart.
            chart.Axes.Left.Visible = false;
            // 
            // chart.Axes.Right
            // 
            chart.Axes.Right.Automatic = true;
            chart.Axes.Right.Grid.Style = DashStyle.Dash;
            chart.Axes.Right.Grid.ZPosition = 0;
            chart.Axes.Right.Labels.Font.Shadow.Visible = false;
            chart.Axes.Right.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Right.Labels.Shadow.Visible = false;
            chart.Axes.Right.Title.Font.Shadow.Visible = false;
            chart.Axes.Right.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Right.Title.Shadow.Visible = false;
            // 
            // chart.Axes.Top
            // 
            chart.Axes.Top.Automatic = true;
            chart.Axes.Top.Grid.Style = DashStyle.Dash;
            chart.Axes.Top.Grid.ZPosition = 0;
            chart.Axes.Top.Labels.Font.Shadow.Visible = false;
            chart.Axes.Top.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Top.Labels.Shadow.Visible = false;
            chart.Axes.Top.Title.Font.Shadow.Visible = false;
            chart.Axes.Top.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Top.Title.Shadow.Visible = false;
            // 
            // chart.Footer
            // 
            chart.Footer.Font.Shadow.Visible = false;
            chart.Footer.Font.Unit = GraphicsUnit.World;
            chart.Footer.Shadow.Visible = false;
            // 
            // chart.Header
            // 
            chart.Header.Font.Shadow.Visible = false;
            chart.Header.Font.Unit = GraphicsUnit.World;
            chart.Header.Lines = new string[] {
        "Angespartes Kapital",
        ""};
            chart.Header.Shadow.Visible = false;
            chart.Header.Visible = false;
            // 
            // chart.Legend
            // 
            chart.Legend.Alignment = LegendAlignments.Bottom;
            // The legend sits under the pie and shows the slice labels as plain text.
            chart.Legend.Font.Shadow.Visible = false;
            chart.Legend.Font.Unit = GraphicsUnit.World;
            chart.Legend.TextStyle = LegendTextStyles.Plain;
            chart.Legend.Title.Font.Bold = true;
            chart.Legend.Title.Font.Shadow.Visible = false;
            chart.Legend.Title.Font.Unit = GraphicsUnit.World;
            chart.Legend.Title.Pen.Visible = false;
            chart.Legend.Title.Shadow.Visible = false;
            // 
            // chart.Panel
            // 
            chart.Panel.Bevel.Outer = BevelStyles.None;
            // An alpha of 0 makes the panel fully transparent, so whatever lies behind the chart
            // shows through.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            chart.Panel.Shadow.Visible = false;
            // The pie is attached after the panel settings and before the remaining sub-footer,
            // sub-header and wall settings; none of those depend on the series being present.
            chart.Series.Add(pie);
            // 
            // chart.SubFooter
            // 
            chart.SubFooter.Font.Shadow.Visible = false;
            chart.SubFooter.Font.Unit = GraphicsUnit.World;
            chart.SubFooter.Shadow.Visible = false;
            // 
            // chart.SubHeader
            // 
            chart.SubHeader.Font.Shadow.Visible = false;
            chart.SubHeader.Font.Unit = GraphicsUnit.World;
            chart.SubHeader.Shadow.Visible = false;
            // 
            // chart.Walls.Back
            // 
            chart.Walls.Back.AutoHide = false;
            chart.Walls.Back.Shadow.Visible = false;
            // 
            // chart.Walls.Bottom
            // 
            chart.Walls.Bottom.AutoHide = false;
            chart.Walls.Bottom.Shadow.Visible = false;
            // 
            // chart.Walls.Left
            // 
            chart.Walls.Left.AutoHide = false;
            chart.Walls.Left.Shadow.Visible = false;
            // 
            // chart.Walls.Right
            // 
            chart.Walls.Right.AutoHide = false;
            chart.Walls.Right.Shadow.Visible = false;
            // Sets the same transparent panel colour a second time, so the panel stays transparent
            // whatever runs between.
            chart.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                255,
                255,
                255);
            // The caller gets a fully set up chart that holds exactly one Pie series.
            return chart;
        }


        /// <summary>
        /// Builds a two-slice pie of after-tax earnings against paid-in contributions, with fixed
        /// label texts and no conditions on the values. Apart from PercentFormat, its styling
        /// matches createPieChartAngesparteFoerderung.
        /// </summary>
        public static Chart createPieChartAngespartesKapital_Kapitalprodukte(decimal ertragnachsteuern, decimal geleisteteBeitraege, Boolean usepatterns)
        {

            Chart chart = createDefaultChart();

            Pie pie = new Pie();

            // Earnings come first, so the legend lists them above contributions.
            pie.Add((Double) ertragnachsteuern, "Erträge nach Steuern", getGelbOrange());
            pie.Add((Double) geleisteteBeitraege, "geleistete Beiträge",  getBlau());
            // Marks show each slice's share of the total; for example earnings 25 and
            // contributions 75 give shares of 25 and 75 percent.
            pie.Marks.Style = MarksStyles.Percent ;
            // The format string controls how the percent marks are written; the other pie method
            // does not set it and keeps the series default.
            pie.PercentFormat = "##0.#0 %";
            // As in the other pie, usepatterns takes effect only in black-and-white mode.
            if (PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.SCHWARZWEISS)
            {
                pie.UsePatterns = usepatterns;
            }


            #region chart
            // 
            // chart
            // 
            chart.Aspect.Chart3DPercent = 35;
            chart.Aspect.Elevation = 315;
            chart.Aspect.ElevationFloat = 315D;
            chart.Aspect.Orthogonal = false;
            chart.Aspect.Perspective = 0;
            chart.Aspect.Rotation = 360;
            chart.Aspect.RotationFloat = 360D;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            chart.Aspect.TextRenderingHint = TextRenderingHint.ClearTypeGridFit;
            chart.Aspect.Zoom = 95;
            chart.Aspect.ClipPoints = false;
            // 
            // chart.Axes.Bottom
            // 
            chart.Axes.Bottom.Automatic = true;
            chart.Axes.Bottom.Grid.Style = DashStyle.Dash;
            chart.Axes.Bottom.Grid.ZPosition = 0;
            chart.Axes.Bottom.Labels.Font.Shadow.Visible = false;
            chart.Axes.Bottom.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Bottom.Labels.Shadow.Visible = false;
            chart.Axes.Bottom.Title.Font.Shadow.Visible = false;
            chart.Axes.Bottom.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Bottom.Title.Shadow.Visible = false;
            // 
            // chart.Axes.Depth
            // 
            chart.Axes.Depth.Automatic = true;
            chart.Axes.Depth.Grid.Style = DashStyle.Dash;
            chart.Axes.Depth.Grid.ZPosition = 0;
            chart.Axes.Depth.Labels.Font.Shadow.Visible = false;
            chart.Axes.Depth.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Depth.Labels.Shadow.Visible = false;
            chart.Axes.Depth.Title.Font.Shadow.Visible = false;
            chart.Axes.Depth.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Depth.Title.Shadow.Visible = false;
            // 
            // chart.Axes.DepthTop
            // 
            chart.Axes.DepthTop.Automatic = true;
            chart.Axes.DepthTop.Grid.Style = DashStyle.Dash;
            chart.Axes.DepthTop.Grid.ZPosition = 0;
            chart.Axes.DepthTop.Labels.Font.Shadow.Visible = false;
            chart.Axes.DepthTop.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.DepthTop.Labels.Shadow.Visible = false;
            chart.Axes.DepthTop.Title.Font.Shadow.Visible = false;
            chart.Axes.DepthTop.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.DepthTop.Title.Shadow.Visible = false;
            // 
            // chart.Axes.Left
            // 
            chart.Axes.Left.Automatic = true;
            chart.Axes.Left.Grid.Style = DashStyle.Dash;
            chart.Axes.Left.Grid.ZPosition = 0;
            chart.Axes.Left.Labels.Font.Shadow.Visible = false;
            chart.Axes.Left.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Left.Labels.Shadow.Visible = false;
            chart.Axes.Left.Title.Font.Shadow.Visible = false;
            chart.Axes.Left.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Left.Title.Shadow.Visible = false;
            chart.Axes.Left.Visible = false;
            // 
            // chart.Axes.Right
            // 
            chart.Axes.Right.Automatic = true;
            chart.Axes.Right.Grid.Style = DashStyle.Dash;
            chart.Axes.Right.Grid.ZPosition = 0;
            chart.Axes.Right.Labels.Font.Shadow.Visible = false;
            chart.Axes.Right.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Right.Labels.Shadow.Visible = false;
            chart.Axes.Right.Title.Font.Shadow.Visible = false;
            chart.Axes.Right.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Right.Title.Shadow.Visible = false;
            // 
            // chart.Axes.Top
            // 
            chart.Axes.Top.Automatic = true;
            chart.Axes.Top.Grid.Style = DashStyle.Dash;
            chart.Axes.Top.Grid.ZPosition = 0;
            chart.Axes.Top.Labels.Font.Shadow.Visible = false;
            chart.Axes.Top.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Top.Labels.Shadow.Visible = false;
            chart.Axes.Top.Title.Font.Shadow.Visible = false;
            chart.Axes.Top.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Top.Title.Shadow.Visible = false;
            // 
            // chart.Footer
            // 
            chart.Footer.Font.Shadow.Visible = false;
            chart.Footer.Font.Unit = GraphicsUnit.World;
            chart.Footer.Shadow.Visible = false;
            // 
            // chart.Header
            // 
            chart.Header.Font.Shadow.Visible = false;
            chart.Header.Font.Unit = GraphicsUnit.World;
            chart.Header.Lines = new string[] {
        "Angespartes Kapital",
        ""};
            chart.Header.Shadow.Visible = false;
            // The header is hidden, so the "Angespartes Kapital" text above is not drawn.
            chart.Header.Visible = false;
            // 
            // chart.Legend
            // 
            chart.Legend.Alignment = LegendAlignments.Bottom;
            chart.Legend.Font.Shadow.Visible = false;
            chart.Legend.Font.Unit = GraphicsUnit.World;
            chart.Legend.TextStyle = LegendTextStyles.Plain;
            chart.Legend.Title.Font.Bold = true;
            chart.Legend.Title.Font.Shadow.Visible = false;
            chart.Legend.Title.Font.Unit = GraphicsUnit.World;
            chart.Legend.Title.Pen.Visible = false;
            chart.Legend.Title.Shadow.Visible = false;
            // 
            // chart.Panel
            // 
            chart.Panel.Bevel.Outer = BevelStyles.None;
            // Alpha 0 makes the panel background fully transparent.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            chart.Panel.Shadow.Visible = false;
            #endregion

            // The single Pie series is attached here; the chart2 region after it only styles
            // sub-titles and walls.
            chart.Series.Add(pie);

            #region chart2
            // 
            // chart.SubFooter
            // 
            chart.SubFooter.Font.Shadow.Visible = false;
            chart.SubFooter.Font.Unit = GraphicsUnit.World;
            chart.SubFooter.Shadow.Visible = false;
            // 
            // chart.SubHeader
            // 
            chart.SubHeader.Font.Shadow.Visible = false;
            chart.SubHeader.Font.Unit = GraphicsUnit.World;
            chart.SubHeader.Shadow.Visible = false;
            // 
            // chart.Walls.Back
            // 
            chart.Walls.Back.AutoHide = false;
            chart.Walls.Back.Shadow.Visible = false;
            // 
            // chart.Walls.Bottom
            // 
            chart.Walls.Bottom.AutoHide = false;
            chart.Walls.Bottom.Shadow.Visible = false;
            // 
            // chart.Walls.Left
            // 
            chart.Walls.Left.AutoHide = false;
            chart.Walls.Left.Shadow.Visible = false;
            // 
            // chart.Walls.Right
            // 
            chart.Walls.Right.AutoHide = false;
            chart.Walls.Right.Shadow.Visible = false;
            chart.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                255,
                255,
                255);
            #endregion

            // The chart holds one Pie series with two slices.
            return chart;
        }

        /// <summary>
        /// Overload that always charts net return, passing NETTORENDITE as the selection.
        /// </summary>
        public static Chart createBarChartNettoRenditeAuswahl(IListJN<Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem> liste, bool useDefaultColor)
        {
            return createBarChartNettoRenditeAuswahl(liste, useDefaultColor, Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.NETTORENDITE);
        }

        /// <summary>
        /// Builds one bar per list item, at x positions 0, 1, 2 … in list order, with each bar's
        /// height taken from the net return or the efficiency value. An empty list gives a chart
        /// with an empty Bar series.
        /// </summary>
        public static Chart createBarChartNettoRenditeAuswahl(IListJN<Common_Base.Types.Charting.Interfaces.IChartNettoRenditeAuswahlItem> liste, bool useDefaultColor, Common_Base_Calc.Types.Enums.Produktvergleichsauswahl produktauswahl)
        {
            // i is the x position of the next bar; it goes up by one per item, so no two bars
            // share a position.
            int i = 0;
            Bar bar = new Bar();
            Chart chart = createDefaultChart();
            foreach (var item in liste)
            {
                decimal value;
                // Mark style and value format are set inside the loop, the same values each time,
                // so an empty list leaves the series with its defaults.
                bar.Marks.Style = MarksStyles.Value;
                // In a .NET custom format the percent sign multiplies by 100, so a value of 0.035
                // would show as 3.5 %; the values are therefore expected as fractions.
                bar.ValueFormat = "##0.## %";
                // Only NETTORENDITE picks the net return; every other selection value reads
                // getWirkungsgrad.
                if (produktauswahl == Common_Base_Calc.Types.Enums.Produktvergleichsauswahl.NETTORENDITE)
                {
                    value = item.getNettorendite();
                }
                else
                {
                    value = item.getWirkungsgrad();
                }
                // With useDefaultColor every bar gets the getBlau colour; otherwise each bar is
                // coloured by EignungUtil from its item's getEignung result.
                if (useDefaultColor)
                {
                    bar.Add(i, (Double) value, item.getProduktShortName(), getBlau());
                }
                else
                {
                    bar.Add(i, (Double) value, item.getProduktShortName(), EignungUtil.getColor(item.getEignung()));
                }
                // Title is overwritten on every pass, so after the loop it holds the short name of
                // the last item.
                bar.Title = item.getProduktShortName();
                // A callout length of 20 sets how far each value mark sits from its bar.
                bar.Marks.Callout.Length = 20;
                i++;
            }
            // The series brush is set after all points are added, each with its own colour passed
            // to Add.
            bar.Brush.Color = Color.Black;
            chart.Series.Add(bar);
            chart.Aspect.Chart3DPercent = 50;
            // An increment of 1 lines up with the x positions 0, 1, 2 …, so every bar can get its
            // own label on the bottom axis.
            chart.Axes.Bottom.Increment = 1;
            chart.Axes.Bottom.MinorTicks.Visible = false;
            chart.Axes.Bottom.Visible = true;
            chart.Axes.Bottom.AxisPen.Width = 0;
            // The left axis is hidden while the bars keep their value marks, so values are read
            // from the marks and not from a scale.
            chart.Axes.Left.Visible = false;
            chart.Walls.Visible = false;
            chart.Legend.Visible = false;
            // Alpha 0 makes the panel transparent, as in the pie charts.
            chart.Panel.Brush.Color = System.Drawing.Color.FromArgb(0, 
                255, 
                255, 
                255);
            return chart;
        }

        /// <summary>
        /// Builds two bars: a reference bar for the present value of net contributions and a bar
        /// for the present value of net pensions, whose height is wirkungsgrad.
        /// </summary>
        public static Chart createBarChartWirkungsgrad(decimal wirkungsgrad, decimal summebarwertnettobeitrag)
        {
            Bar bar = new Bar();
            Chart chart = createDefaultChart();
            bar.Marks.Style = MarksStyles.Value;
            bar.ValueFormat = "##0.## %";
            // The reference bar is fixed at 1 whenever the contribution sum is positive, so with
            // the percent format it shows 100 %; wirkungsgrad is read against that, e.g. 1.25
            // shows 125 % beside it.
            if (summebarwertnettobeitrag > 0)
            {
                bar.Add(0, 1, "Barwert\nNettobeiträge", getBlau());
            }
            else
            {
                // A contribution sum of zero or below gives a reference bar of height 0.
                bar.Add(0,  0, "Barwert\nNettobeiträge", getBlau());
            }
            // The second bar takes wirkungsgrad as given and shows it through the same percent
            // format.
            bar.Add(1,(Double) wirkungsgrad, "Barwert\nNettorenten", getBlau());
            bar.Marks.Callout.Length = 20;
            bar.Brush.Color = System.Drawing.Color.Black;
            chart.Series.Add(bar);
            chart.Aspect.Chart3DPercent = 50;
            chart.Axes.Bottom.Increment = 1;
            chart.Axes.Bottom.MinorTicks.Visible = false;
            chart.Axes.Bottom.Visible = true;
            chart.Axes.Bottom.AxisPen.Width = 0;
            // MultiLine lets the line break in each label split it over two lines under the bar.
            chart.Axes.Bottom.Labels.MultiLine = true;
            chart.Axes.Left.Visible = false;
            // The maximum follows the data, but the minimum is fixed at 0.5, so a bar of height 0,
            // or any value under 0.5, falls below the visible range of the hidden left axis.
            chart.Axes.Left.AutomaticMaximum = true;
            chart.Axes.Left.AutomaticMinimum = false;
            chart.Axes.Left.Minimum = .5;
            // Walls and legend are hidden; the two bars are told apart by their bottom-axis
            // labels.
            chart.Walls.Visible = false;
            chart.Legend.Visible = false;
            chart.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                255,
                255,
                255);
            // The returned chart holds one Bar series with exactly two points.
            return chart;
        }



    }
}
