/*
 * Builds Steema TeeChart charts for the net-cost and Wohn-Riester views. The charts show a
 * net-cost pie, a comparison of pension against capital withdrawal, an income curve over the
 * person's age, the saving and loan phases of Wohn-Riester, and care risk by sex. Each method
 * starts from the base chart returned by createDefaultChart and fills one or more series from the
 * given lists. It then styles the series with the shared colour getters (getBlau, getGruen,
 * getWeinrot and others) and returns the chart without showing it. No state is kept between calls,
 * so the methods can be called in any order.
 */
using System;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win;
using Infragistics.UltraChart.Resources.Appearance;
using Steema.TeeChart;
using System.Drawing.Drawing2D;
using System.Drawing;
using Steema.TeeChart.Styles;
using System.Windows.Forms;
using EvraRia.Collection.Interfaces;
using Common_Base.Types;
using Common_Base.Types.Finance;
using Common_Base_Calc.Types.Finance;
using Steema.TeeChart.Drawing;
using EvraRia.Util;
using Common_Base.Print;

namespace Common_Base.Charting.ChartUtil
{
    /// <summary>
    /// Klasse dienst der Erzeugung von Charts.
    /// Derzeit verwendet werden UltraWinChart und TeeChart.
    /// </summary>
    public partial class ChartFactory
    {
        /// <summary>
        /// Turns three percentage shares into a tilted 3D pie whose slices are labelled with the
        /// passed strings. The Produktfoerderung value gets the strSteuerErsparnis label and the
        /// getSteuerersparnis colour. The shares are drawn proportionally to each other, so they
        /// need not add up to 100; for example 20, 10 and 70 give slices of 20 %, 10 % and 70 %.
        /// </summary>
        public static Steema.TeeChart.Chart createPieChartNettoAufwand(decimal prozentProduktfoerderung,
            decimal prozentSteuerersparnisAlterseinkuenftegesetz,
            decimal prozentRealbeitrag, String strSteuerErsparnis, String strSteuerErsparnisAltEinkG,
            String strRealbeitrag, Boolean exportmode, Boolean usepatterns)
        {
            Steema.TeeChart.Chart c = createDefaultChart();
            Pie s = new Steema.TeeChart.Styles.Pie();

            s.Add((double)prozentProduktfoerderung, strSteuerErsparnis, getSteuerersparnis());
            s.Add((double)prozentSteuerersparnisAlterseinkuenftegesetz, strSteuerErsparnisAltEinkG, getGruen());
            s.Add((double)prozentRealbeitrag, strRealbeitrag, getBlau());
            // The slice marks show the label strings rather than the numeric values.
            s.Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label;
            // Hatch patterns are only touched when the print setting is black and white, where
            // colours alone may not tell the slices apart; in colour mode UsePatterns keeps its
            // default and the usepatterns argument has no effect.
            if (PrintSettings.getInstance().getGrafikfarbe() == Types.Chart.Enums.GraphicsColor.SCHWARZWEISS)
            {
                s.UsePatterns = usepatterns;
            }
            
            
            // Aspect values give the pie its angle: a non-orthogonal 3D view with a depth of 35
            // percent, tilted by the elevation of 315 and zoomed to 95 percent.
            c.Aspect.Chart3DPercent = 35;
            c.Aspect.Elevation = 315;
            c.Aspect.ElevationFloat = 315;
            c.Aspect.Orthogonal = false;
            c.Aspect.Perspective = 0;
            c.Aspect.Rotation = 360;
            c.Aspect.RotationFloat = 360;
            c.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            c.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit;
            c.Aspect.Zoom = 95;
            c.Aspect.ClipPoints = false;
            // The axis blocks below switch off font and box shadows and use world-unit fonts on
            // every axis, and they hide the left axis.
            c.Axes.Bottom.Automatic = true;
            c.Axes.Bottom.Grid.Style = DashStyle.Dash;
            c.Axes.Bottom.Grid.ZPosition = 0;
            c.Axes.Bottom.Labels.Font.Shadow.Visible = false;
            c.Axes.Bottom.Labels.Font.Unit = GraphicsUnit.World;
            c.Axes.Bottom.Labels.Shadow.Visible = false;
            c.Axes.Bottom.Title.Font.Shadow.Visible = false;
            c.Axes.Bottom.Title.Font.Unit = GraphicsUnit.World;
            c.Axes.Bottom.Title.Shadow.Visible = false;
            c.Axes.Depth.Automatic = true;
            c.Axes.Depth.Grid.Style = DashStyle.Dash;
            c.Axes.Depth.Grid.ZPosition = 0;
            c.Axes.Depth.Labels.Font.Shadow.Visible = false;
            c.Axes.Depth.Labels.Font.Unit = GraphicsUnit.World;
            c.Axes.Depth.Labels.Shadow.Visible = false;
            c.Axes.Depth.Title.Font.Shadow.Visible = false;
            c.Axes.Depth.Title.Font.Unit = GraphicsUnit.World;
            c.Axes.Depth.Title.Shadow.Visible = false;
            c.Axes.DepthTop.Automatic = true;
            c.Axes.DepthTop.Grid.Style = DashStyle.Dash;
            c.Axes.DepthTop.Grid.ZPosition = 0;
            c.Axes.DepthTop.Labels.Font.Shadow.Visible = false;
            c.Axes.DepthTop.Labels.Font.Unit = GraphicsUnit.World;
            c.Axes.DepthTop.Labels.Shadow.Visible = false;
            c.Axes.DepthTop.Title.Font.Shadow.Visible = false;
            c.Axes.DepthTop.Title.Font.Unit = GraphicsUnit.World;
            c.Axes.DepthTop.Title.Shadow.Visible = false;
            c.Axes.Left.Automatic = true;
            c.Axes.Left.Grid.Style = DashStyle.Dash;
            c.Axes.Left.Grid.ZPosition = 0;
            c.Axes.Left.Labels.Font.Shadow.Visible = false;
            c.Axes.Left.Labels.Font.Unit = GraphicsUnit.World;
            c.Axes.Left.Labels.Shadow.Visible = false;
            c.Axes.Left.Title.Font.Shadow.Visible = false;
            c.Axes.Left.Title.Font.Unit = GraphicsUnit.World;
            c.Axes.Left.Title.Shadow.Visible = false;
            c.Axes.Left.Visible = false;
            c.Axes.Right.Automatic = true;
            c.Axes.Right.Grid.Style = DashStyle.Dash;
            c.Axes.Right.Grid.ZPosition = 0;
            c.Axes.Right.Labels.Font.Shadow.Visible = false;
            c.Axes.Right.Labels.Font.Unit = GraphicsUnit.World;
            c.Axes.Right.Labels.Shadow.Visible = false;
            c.Axes.Right.Title.Font.Shadow.Visible = false;
            c.Axes.Right.Title.Font.Unit = GraphicsUnit.World;
            c.Axes.Right.Title.Shadow.Visible = false;
            c.Axes.Top.Automatic = true;
            c.Axes.Top.Grid.Style = DashStyle.Dash;
            c.Axes.Top.Grid.ZPosition = 0;
            c.Axes.Top.Labels.Font.Shadow.Visible = false;
            c.Axes.Top.Labels.Font.Unit = GraphicsUnit.World;
            c.Axes.Top.Labels.Shadow.Visible = false;
            c.Axes.Top.Title.Font.Shadow.Visible = false;
            c.Axes.Top.Title.Font.Unit = GraphicsUnit.World;
            c.Axes.Top.Title.Shadow.Visible = false;
            // Header, footer and legend text get the same shadow-free, world-unit styling; the
            // header is hidden and the legend sits below the pie.
            c.Footer.Font.Shadow.Visible = false;
            c.Footer.Font.Unit = GraphicsUnit.World;
            c.Footer.Shadow.Visible = false;
            c.Header.Font.Shadow.Visible = false;
            c.Header.Font.Unit = GraphicsUnit.World;
            c.Header.Shadow.Visible = false;
            c.Header.Visible = false;
            c.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
            c.Legend.Font.Shadow.Visible = false;
            c.Legend.Font.Unit = GraphicsUnit.World;
            c.Legend.TextStyle = Steema.TeeChart.LegendTextStyles.Auto;
            c.Legend.Title.Font.Bold = true;
            c.Legend.Title.Font.Shadow.Visible = false;
            c.Legend.Title.Font.Unit = GraphicsUnit.World;
            c.Legend.Title.Pen.Visible = false;
            c.Legend.Title.Shadow.Visible = false;
            c.Panel.Bevel.Outer = BevelStyles.None;
            // An alpha of 0 makes the panel fully transparent, so the background behind the chart
            // shows through.
            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                                255, 255, 255);
            c.Panel.Shadow.Visible = false;
            
            
            // The pie series is added only after its values, labels and pattern setting are in
            // place.
            c.Series.Add(s);
            c.SubFooter.Font.Shadow.Visible = false;
            c.SubFooter.Font.Unit = GraphicsUnit.World;
            c.SubFooter.Shadow.Visible = false;
            c.SubHeader.Font.Shadow.Visible = false;
            c.SubHeader.Font.Unit = GraphicsUnit.World;
            c.SubHeader.Shadow.Visible = false;
            c.Walls.Back.AutoHide = false;
            c.Walls.Back.Shadow.Visible = false;
            c.Walls.Bottom.AutoHide = false;
            c.Walls.Bottom.Shadow.Visible = false;
            c.Walls.Left.AutoHide = false;
            c.Walls.Left.Shadow.Visible = false;
            c.Walls.Right.AutoHide = false;
            c.Walls.Right.Shadow.Visible = false;

            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                                255, 255, 255);

            return c;
        }

        /// <summary>
        /// Erzeugt ein Chart des Vergleichs der Kapitalentnahme 
        /// mit einer vom Finanzierungssparen generierten Rente.
        /// </summary>
        /// <param name="rente"></param>
        /// <param name="kapital"></param>
        /// <param name="steuer"></param>
        /// <param name="renteName"></param>
        /// <param name="kapitalName"></param>
        /// <returns></returns>
        public static Steema.TeeChart.Chart createAStVergleichChart(IListJN<BetragDatum> rente, 
            IListJN<BetragDatum> kapital, 
            IListJN<BetragDatum> steuer,
            IListJN<BetragDatum> steuerkapital,
            String renteName, String kapitalName)
        {
            Steema.TeeChart.Styles.Bar seriesRente = new Bar();
            Steema.TeeChart.Styles.Bar seriesSteuerKapital = new Bar();
            Steema.TeeChart.Styles.Bar seriesKapital = new Bar();
            Steema.TeeChart.Styles.Bar seriesSteuer = new Bar();
            Steema.TeeChart.Chart c = createDefaultChart();
            
            // Titles are assigned inside the loops, so a series whose list is empty keeps its
            // default title; the four lists may differ in length and each is read independently.
            for (int i = 0; i < rente.size(); i++)
            {
                seriesRente.Add((double)rente.get(i).getJahr(), Convert.ToDouble(rente.get(i).getBetragswert()));
                seriesRente.Title = renteName;
            }
            for (int i = 0; i < steuer.size(); i++)
            {
                seriesSteuer.Add((double)steuer.get(i).getJahr(), Convert.ToDouble(steuer.get(i).getBetragswert()));
                // Both tax series are titled "Steuerbelastung", so the legend shows this text
                // twice when SteuerKapital is added.
                seriesSteuer.Title = "Steuerbelastung";
            }
            
            for (int i = 0; i < kapital.size(); i++)
            {
                seriesKapital.Add((double)kapital.get(i).getJahr(), Convert.ToDouble(kapital.get(i).getBetragswert()));
                seriesKapital.Title = kapitalName;
            }
            for (int i = 0; i < steuerkapital.size(); i++)
            {
                seriesSteuerKapital.Add((double)steuerkapital.get(i).getJahr(), Convert.ToDouble(steuerkapital.get(i).getBetragswert()));
                seriesSteuerKapital.Title = "Steuerbelastung";
            }
            
            // Stacked MultiBar with a StackGroup lets several bar series at the same year pile up
            // within their group instead of standing side by side.
            seriesRente.Brush.Color = getGelbOrange();
            seriesRente.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesRente.Marks.Visible = false;

            seriesKapital.Brush.Color = getBlau();
            seriesKapital.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesKapital.StackGroup = 1;
            seriesKapital.Marks.Visible = false;

            seriesSteuer.Brush.Color = getWeinrot();
            seriesSteuer.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesSteuer.StackGroup = 1;
            seriesSteuer.Marks.Visible = false;
            
            seriesSteuerKapital.Brush.Color = getGelb();
            seriesSteuerKapital.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesSteuerKapital.StackGroup = 0;
            seriesSteuerKapital.Marks.Visible = false;
            

            // MaximumOffset adds room above the highest stack on the left axis so the top bars do
            // not touch the chart edge.
            c.Axes.Left.Automatic = true;
            c.Axes.Left.MaximumOffset = 25;
            // The order of Series.Add sets the drawing and legend order. SteuerKapital is left out
            // entirely when its list is empty, so no empty entry appears in the legend.
            c.Series.Add(seriesRente);
            if (steuerkapital.size() > 0)
            {
                c.Series.Add(seriesSteuerKapital);
            }
            c.Series.Add(seriesKapital);
            c.Series.Add(seriesSteuer);

            c.Legend.Alignment = LegendAlignments.Right;
            c.Legend.LegendStyle = LegendStyles.Series;
            // Transparent panel as in the other methods; the view is then forced to 2D so the
            // stacked bars line up flat.
            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                                255, 255, 255);
            //2d!
            c.Aspect.View3D = false;

            return c;
        }

        /// <summary>
        /// Chart stellt den Einkommensverlauf mit und ohne Kapitalentnahme etc. dar.
        /// </summary>
        /// <param name="entnahmeplan"></param>
        /// <param name="renteName"></param>
        /// <returns></returns>
        public static Steema.TeeChart.Chart createBreakEvenAlterChart(IListJN<EntnahmeplanItem> entnahmeplan,
            DateTimeJN geburtsdatum,
            String renteName)
        {
            Steema.TeeChart.Styles.Bar seriesRente = new Bar();
            Steema.TeeChart.Styles.Bar seriesSteuerKapital = new Bar();
            Steema.TeeChart.Styles.Bar seriesKapital = new Bar();
            Steema.TeeChart.Chart c = createDefaultChart();
            double alter;

            for (int i = 0; i < entnahmeplan.size(); i++)
            {
                EntnahmeplanItem item = entnahmeplan.get(i);
                // Only whole years are used, so the month of birth does not shift the age.
                alter = (double)item.getJahr() - (double)geburtsdatum.getYear();
                
                seriesKapital.Add(alter, Convert.ToDouble(item.getKapital()));
                seriesKapital.Title = "Fondskapital nach Steuern";

                // The withdrawal bar is the sum of the plain withdrawal and the net distribution
                // of that year, converted to double only after adding.
                seriesSteuerKapital.Add(alter, Convert.ToDouble(item.getEntnahme() +item.getNettoausschuettung()));
                seriesSteuerKapital.Title = "Entnahmen aus Fonds p.a.";
                
                seriesRente.Add(alter, Convert.ToDouble(item.getNettorenteFiktiv()));
                // The pension title is built from renteName, for example "Nettorente " + name + "
                // p.a.", and is reassigned on each loop pass.
                seriesRente.Title = "Nettorente "+renteName + " p.a.";
            }
            
            seriesKapital.Brush.Color = getGelbOrange();
            seriesKapital.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesKapital.Marks.Visible = false;

            seriesSteuerKapital.Brush.Color = getBlau();
            seriesSteuerKapital.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesSteuerKapital.Marks.Visible = false;
            
            // Group 1 keeps the pension bar apart from the fund bars so income without withdrawal
            // can be compared with the fund side.
            seriesRente.Brush.Color = getWeinrot();
            seriesRente.MultiBar = Steema.TeeChart.Styles.MultiBars.Stacked;
            seriesRente.StackGroup = 1;
            seriesRente.Marks.Visible = false;
            
            c.Axes.Left.Automatic = true;
            c.Axes.Left.MaximumOffset = 25;
            // Withdrawals are added before capital, so within the shared stack they come first in
            // drawing and legend order.
            c.Series.Add(seriesSteuerKapital);
            c.Series.Add(seriesKapital);
            c.Series.Add(seriesRente);

            c.Legend.Alignment = LegendAlignments.Right;
            c.Legend.LegendStyle = LegendStyles.Series;
            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                                255, 255, 255);
            
            return c;
        }

        /// <summary>
        /// Shows the capital over the saving years with and without Wohn-Riester as two bar series
        /// per year. No MultiBar or StackGroup is set, so the bars are not stacked. The foreach
        /// loops read the year and capital value of each item; the two lists are filled
        /// independently and may cover different years.
        /// </summary>
        public static Steema.TeeChart.Chart createBarChartAnsparphaseWohnRiester(IListJN<AnsparphaseWohnRiester> listeOhneRiester,
            IListJN<AnsparphaseWohnRiester> listeMitRiester, Common_Base_Calc.Types.Enums.WohnRiesterVertragsart vertragsart)
        {
            Steema.TeeChart.Styles.Bar ohneriester = new Bar();
            Steema.TeeChart.Styles.Bar mitriester = new Bar();

            Steema.TeeChart.Chart c = createDefaultChart();
            foreach (AnsparphaseWohnRiester apoh in listeOhneRiester)
            {
                ohneriester.Add((double)apoh.getJahr(), (double)apoh.getKapitalWert());
            }
            foreach (AnsparphaseWohnRiester apmit in listeMitRiester)
            {
                mitriester.Add((double)apmit.getJahr(), (double)apmit.getKapitalWert());
            }
            ohneriester.Title = "Eigenkapital ohne Wohn-Riester";
            ohneriester.Brush.Color = getBlau();
            ohneriester.Marks.Visible = false;

            // Only BausparVertrag gets the Bauspar title; every other contract type is labelled as
            // a pension contract.
            if (vertragsart == Common_Base_Calc.Types.Enums.WohnRiesterVertragsart.BausparVertrag)
            {
                mitriester.Title = "Eigenkapital Riester-Bausparvertrag";
            } 
            else
            {
                mitriester.Title = "Eigenkapital Riester-Renten-Vertrag";
            }
            mitriester.Brush.Color = getGruen();
            mitriester.Marks.Visible = false;
            c.Series.Add(ohneriester);
            c.Series.Add(mitriester);
            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                                    255, 255, 255);
            // Series-style legend lists one entry per series instead of one per bar.
            c.Legend.LegendStyle = LegendStyles.Series;
            return c;
        }

        /// <summary>
        /// Erstellt ein Wohn-Riester Chart der Darlehensphase.
        /// </summary>
        /// <param name="liste"></param>
        /// <param name="vertragsArt"></param>
        /// <param name="anspardauer">Anspardauer in Jahren</param>
        /// <returns></returns>
        public static Steema.TeeChart.Chart createChartDarlehensphaseWohnRiester(IListJN<DarlehensphaseWohnRiester> liste, 
            Common_Base_Calc.Types.Enums.WohnRiesterVertragsart vertragsArt, int anspardauer)
        {
            Steema.TeeChart.Styles.FastLine eigenerFinanzAufwand = new FastLine();
            Steema.TeeChart.Styles.Bar zinslastBank = new Bar();
            Steema.TeeChart.Styles.Bar zinslastBauspar = new Bar();
            Steema.TeeChart.Styles.Bar tilgungBank = new Bar();
            Steema.TeeChart.Styles.Bar tilgungBauspar = new Bar();

            Steema.TeeChart.Chart c = createDefaultChart();

            // Each DarlehensphaseWohnRiester item adds one point to all five series at its year,
            // so they stay aligned by x value.
            foreach (DarlehensphaseWohnRiester dp in liste)
            {
                zinslastBank.Add((double)dp.getJahr(), (double)dp.getZinslastBankdarlehen());
                tilgungBank.Add((double)dp.getJahr(), (double)dp.getTilgungBankdarlehen());
                zinslastBauspar.Add((double)dp.getJahr(), (double)dp.getZinslastBauspardarlehen());
                tilgungBauspar.Add((double)dp.getJahr(), (double)dp.getTilgungBauspardarlehen());
                eigenerFinanzAufwand.Add((double)dp.getJahr(), (double)dp.getEigenerFinanzierungsaufwandDarlehensphase());
                
            }
            
            // Interest and repayment of one loan share a colour; the interest bars get a white
            // diagonal hatch so the two parts of the same loan can be told apart. Bank and
            // building-society interest use hatches in opposite directions.
            zinslastBank.Title = "Zinslast Bankdarlehen";
            zinslastBank.MultiBar = MultiBars.Stacked;
            zinslastBank.Brush.Color = getWeinrot();
            zinslastBank.Marks.Visible = false;
            zinslastBank.Brush.Style = System.Drawing.Drawing2D.HatchStyle.DarkDownwardDiagonal;
            zinslastBank.Brush.ForegroundColor  = System.Drawing.Color.White;
            
            tilgungBank.Title = "Tilgung Bankdarlehen";
            tilgungBank.MultiBar = MultiBars.Stacked;
            tilgungBank.Brush.Color = getWeinrot();
            tilgungBank.Marks.Visible = false;
            tilgungBank.Brush.ForegroundColor = System.Drawing.Color.White;

            zinslastBauspar.Title = "Zinslast Bauspardarlehen";
            zinslastBauspar.MultiBar = MultiBars.Stacked;
            zinslastBauspar.Brush.Color = getGelbOrange();
            zinslastBauspar.Marks.Visible = false;
            zinslastBauspar.Brush.Style = System.Drawing.Drawing2D.HatchStyle.DarkUpwardDiagonal;
            zinslastBauspar.Brush.ForegroundColor  = System.Drawing.Color.White;
            
            tilgungBauspar.Title = "Tilgung Bauspardarlehen";
            tilgungBauspar.MultiBar = MultiBars.Stacked;
            tilgungBauspar.Brush.Color = getGelbOrange();
            tilgungBauspar.Marks.Visible = false;
            tilgungBauspar.Brush.ForegroundColor = System.Drawing.Color.White;

            // A FastLine is drawn over the bars, and its width of 3 keeps it visible above the
            // stacked columns.
            eigenerFinanzAufwand.Title = "Eigener Finanzierungsaufwand";
            eigenerFinanzAufwand.Color = getGruen();
            eigenerFinanzAufwand.LinePen.Width = 3;
            eigenerFinanzAufwand.Marks.Visible = false;

            c.Series.Add(zinslastBank);
            c.Series.Add(tilgungBank);

            // Building-society bars are added only when the contract is not a ClausVertrag and
            // there was a saving phase (anspardauer > 0). Otherwise their points are filled but
            // never drawn or listed in the legend.
            if (vertragsArt != Common_Base_Calc.Types.Enums.WohnRiesterVertragsart.ClausVertrag && anspardauer > 0)
            {
                c.Series.Add(zinslastBauspar);
                c.Series.Add(tilgungBauspar);
            }
            // The line is added last, so it is drawn after the bar series.
            c.Series.Add(eigenerFinanzAufwand);
            c.Axes.Bottom.Title.Caption = "Jahr";
            // An increment of 1 asks for a label on every year.
            c.Axes.Bottom.Increment = 1;
            // Left-axis values are shown as whole euros; 1234.4 becomes "1234 €".
            c.Axes.Left.Labels.ValueFormat = "###0 €";
            c.Axes.Bottom.Labels.ValueFormat = "###0";
            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                                255, 255, 255);
            return c;
        }

        /// <summary>
        /// Shows care risk per age class as two bar series, male and female, side by side. The x
        /// value is the list index rather than the age, so the bars are evenly spaced, and the age
        /// text from getAlter becomes the label of each bar.
        /// </summary>
        public static Steema.TeeChart.Chart createBarChartPVR_Pflegerisiko(IListJN<PflegeriskoDaten> pflegerisko)
        {
            Steema.TeeChart.Styles.Bar risikoM = new Bar();
            Steema.TeeChart.Styles.Bar risikoF = new Bar();
            Steema.TeeChart.Chart c = createDefaultChart();

            for (int i = 0; i < pflegerisko.size(); i++)
            {
                // Both series use the same index and label, so the male and female bars of one age
                // class sit together.
                risikoM.Add((double)i, (double)pflegerisko.get(i).getRisikoM(), pflegerisko.get(i).getAlter());
                risikoF.Add((double)i, (double)pflegerisko.get(i).getRisikoF(), pflegerisko.get(i).getAlter());
            }
            risikoM.Brush.Color = getBlau();
            risikoM.Marks.Visible = false;
            risikoM.Title = "männlich      ";

            risikoF.Brush.Color = getGelbOrange();
            risikoF.Marks.Visible = false;
            risikoF.Title = "weiblich";

            // The percent sign in the format multiplies by 100, so a risk of 0.35 shows as "35 %".
            // Risks are therefore expected as fractions between 0 and 1.
            c.Axes.Left.Labels.ValueFormat = "##0.## %";
            // Automatic scaling is off, so the maximum is fixed at 0.8 (80 %) with grid steps of
            // 0.2, and values above it are not taken into account by the axis.
            c.Axes.Left.Automatic = false;
            c.Axes.Left.Maximum = 0.8;
            c.Axes.Left.Increment = 0.2;
            c.Axes.Left.Grid.Visible = true;

            c.Series.Add(risikoM);
            c.Series.Add(risikoF);
            c.Legend.Alignment = LegendAlignments.Top;
            c.Legend.LegendStyle = LegendStyles.Series;
            c.Legend.Shadow.Visible = false;
            // CustomPosition places the legend at the fixed Top and Left values given in the next
            // lines instead of using its alignment, and it is transparent so it can overlap the
            // plot area.
            c.Legend.CustomPosition = true;
            c.Legend.Top = 50;
            c.Legend.Left = 100;
            c.Legend.Transparent = true;
            c.Legend.Symbol.Squared = true;
            
            c.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,
                                    255, 255, 255);
            // 2D view keeps the bars flat against the fixed percent scale.
            c.Aspect.View3D = false;
            
            return c;
        }
    }
}
