/*
 * Builds styled TeeChart charts for savings-phase contributions, retirement income and accumulated
 * capital, and exposes static mouse enter/leave events plus getters for the shared series colours.
 * Every chart method starts from createDefaultChart, which sets a transparent panel, a bottom
 * legend, 3D view and hidden headers. The method then fills Bar or Pie series from the caller's
 * lists or decimals and adds them to the chart. The order in which series are added fixes their
 * order in the chart and legend. Labels come from caller-supplied lists read by fixed index, so
 * those lists must be long enough for every index the method reads.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using Common_Base.Print;
using Common_Base.Types.Chart;
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;

using EvraRia;
using Common_Base.Types.Chart.Enums;


namespace Common_Base.Charting.ChartUtil {
    public partial class ChartFactory {


        /// <summary>
        /// Backing delegate for RaiseMouseEnter, shared by all ChartFactory users because it is
        /// static; it is null while no handler is subscribed.
        /// </summary>
        private static EventHandler _RaiseMouseEnterEvent = null;

        /// <summary>
        /// Custom accessors update the delegate without a lock: each attempt builds a new combined
        /// delegate from a snapshot and publishes it with CompareExchange. If another thread
        /// changed the field in between, the compare fails and the loop retries with the fresh
        /// value, so concurrent subscriptions are not lost.
        /// </summary>
        public static event EventHandler RaiseMouseEnter {
            add {
                EventHandler prevHandler;
                EventHandler newHandler;
                do {
                    prevHandler = _RaiseMouseEnterEvent;
                    newHandler = (EventHandler)Delegate.Combine(prevHandler, value);
                } while (System.Threading.Interlocked.CompareExchange(ref _RaiseMouseEnterEvent,
                   newHandler, prevHandler) != prevHandler);
            }
            // Delegate.Remove returns null once the last handler is removed, which resets the
            // field to its empty state; removing a handler that was never added leaves the field
            // unchanged.
            remove {
                EventHandler prevHandler;
                EventHandler newHandler;
                do {
                    prevHandler = _RaiseMouseEnterEvent;
                    newHandler = (EventHandler)Delegate.Remove(prevHandler, value);
                } while (System.Threading.Interlocked.CompareExchange(ref _RaiseMouseEnterEvent,
                   newHandler, prevHandler) != prevHandler);
            }
        }


        /// <summary>
        /// Backing delegate for RaiseMouseLeave, maintained with the same CompareExchange retry
        /// loop as the mouse-enter field.
        /// </summary>
        private static EventHandler _RaiseMouseLeaveEvent;

        public static event EventHandler RaiseMouseLeave {
            add {
                EventHandler prevHandler;
                EventHandler newHandler;
                do {
                    prevHandler = _RaiseMouseLeaveEvent;
                    newHandler = (EventHandler)Delegate.Combine(prevHandler, value);
                } while (System.Threading.Interlocked.CompareExchange(ref _RaiseMouseLeaveEvent,
                   newHandler, prevHandler) != prevHandler);
            }
            remove {
                EventHandler prevHandler;
                EventHandler newHandler;
                do {
                    prevHandler = _RaiseMouseLeaveEvent;
                    newHandler = (EventHandler)Delegate.Remove(prevHandler, value);
                } while (System.Threading.Interlocked.CompareExchange(ref _RaiseMouseLeaveEvent,
                   newHandler, prevHandler) != prevHandler);
            }
        }


        //	Getter für die Farben
        public static Color getBlau() {
            return BLAU;
        }
        public static Color getWeinrot() {
            return WEINROT;
        }

        public static Color getGruen() {
            return GRUEN;
        }

        public static Color getWuZgruen() {
            return WuZGRUEN;
        }

        public static Color getWuZgelb() {
            return WuZGELB;
        }

        public static Color getWuZrot() {
            return WuZROT;
        }

        public static Color getWuZgrau() {
            return WuZGRAU;
        }

        public static Color getUmgesetzteRentenProdukte() {
            return UMGESETZTE_RentenProdukte;
        }

        public static Color getBestehendeBuVersorgung() {
            return BESTEHENDE_BU_VERSORGUNG;
        }

        public static Color getUmgesetzteKapitalProdukte() {
            return UMGESETZTE_KapitalProdukte;
        }

        public static Color getRealbeitrag() {
            return REALBEITRAG;
        }

        public static Color getSteuerersparnis() {
            return STEUERERSPARNIS;
        }

        public static Color getLebenserwartung() {
            return LEBENSERWARTUNG;
        }

        public static Color getGelbOrange() {
            return GELB_ORANGE;
        }


        public static Color getGelb() {
            return GELB;
        }






        /// <summary>
        /// Shared base styling for every chart produced here; callers add series and may override
        /// aspect settings afterwards.
        /// </summary>
        protected static Chart createDefaultChart() {
            Chart chart = new Chart();

            chart.Walls.Back.Pen.Visible = false;
            chart.Panel.Bevel.Outer = BevelStyles.None;
            // Alpha 0 makes the panel fully transparent, so the chart shows whatever background it
            // is drawn on.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            chart.Panel.Shadow.Visible = false;
            chart.Legend.Alignment = LegendAlignments.Bottom;
            chart.Legend.Font.Size = 9;
            // Both the integer and float font sizes are set so the size is consistent whichever
            // property the renderer reads.
            chart.Legend.Font.SizeFloat =9.0f;
            chart.Header.Visible = false;
            chart.SubHeader.Visible = false;


            // An increment of 1 on the bottom axis gives one label step per x value, i.e. one per
            // year when years are plotted.
            chart.Axes.Bottom.Increment = 1;
            // Custom .NET format with no decimals or grouping: for example 1234.56 is shown as
            // "1235 €".
            chart.Axes.Left.Labels.ValueFormat = "###0 €";
            chart.Axes.Left.Labels.Font.Size = 9;
            chart.Axes.Left.Labels.Font.SizeFloat = 9.0f;

            chart.Axes.Left.Grid.Visible = false;
            chart.Axes.Left.Title.Font.Size = 9;
            chart.Axes.Left.Title.Font.SizeFloat = 9.25f;

            chart.Axes.Bottom.Labels.ValueFormat = "###0";
            chart.Axes.Bottom.Labels.Font.Size = 9;
            chart.Axes.Bottom.Labels.Font.SizeFloat = 9.0f;

            chart.Axes.Bottom.Title.Font.Size = 9;
            chart.Axes.Bottom.Title.Font.SizeFloat = 9.25f;

            chart.Axes.Bottom.Grid.Visible = false;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            chart.Aspect.View3D = true;
            chart.Zoom.Allow = false;
            chart.Panning.Allow = ScrollModes.None;

            return chart;
        }



        /// <summary>
        /// Creates stacked yearly bars of a savings phase, one x value per contribution year.
        /// monatsWerte selects the monthly figures object instead of the yearly totals. mitZulagen
        /// adds the other-subsidy series, and mitArbeitgeberfoerderung adds both the
        /// social-insurance saving and employer-subsidy series.
        /// </summary>
        public static Chart createBarChartAnsparphase(IListJN<Ansparphase> liste, bool monatsWerte, bool mitZulagen, IListJN<string> labelTexte, bool mitArbeitgeberfoerderung) {

            Bar barNettobeitrag = new Bar();
            Bar barSteuerersparnis = new Bar();
            Bar barZulagen = new Bar();
            Bar barSozialversicherung = new Bar();
            Bar barArbeitgeberfoerderung = new Bar();
            Chart chart = createDefaultChart();

            foreach(Ansparphase eintrag in liste) {
                // The monthly branch reads the same five figures from getAnsparphaseMonatsWerte();
                // the else branch reads the entry's own totals. Both branches add points with the
                // same year as x.
                if(monatsWerte) {
                    barNettobeitrag.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getAnsparphaseMonatsWerte().getNettobeitrag());
                    barSteuerersparnis.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getAnsparphaseMonatsWerte().getSteuerersparnis());

                    if(mitZulagen) {
                        barZulagen.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getAnsparphaseMonatsWerte().getSonstigeFoerderung());
                    }
                    if(mitArbeitgeberfoerderung) {
                        barSozialversicherung.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getAnsparphaseMonatsWerte().getSozialversicherungsersparnis());
                        barArbeitgeberfoerderung.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getAnsparphaseMonatsWerte().getArbeitgeberFoerderung());
                    }
                }
                else {
                    barNettobeitrag.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getNettobeitrag());
                    barSteuerersparnis.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getSteuerersparnis());
                    if(mitZulagen) {
                        barZulagen.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getSonstigeFoerderung());
                    }
                    if(mitArbeitgeberfoerderung) {
                        barSozialversicherung.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getSozialversicherungsersparnis());
                        barArbeitgeberfoerderung.Add(eintrag.getEinzahlungsjahr(), (double)eintrag.getArbeitgeberFoerderung());
                    }

                }
            }
            
            // All five titles are read whatever the flags, so labelTexte needs at least five
            // entries even when optional series stay empty.
            barNettobeitrag.Title = labelTexte.get(0);
            barNettobeitrag.MultiBar = MultiBars.Stacked;
            barNettobeitrag.Brush.Color = getBlau();
            barNettobeitrag.Marks.Visible = false;

            barSteuerersparnis.Title = labelTexte.get(1);
            barSteuerersparnis.MultiBar = MultiBars.Stacked;
            barSteuerersparnis.Brush.Color = getSteuerersparnis();
            barSteuerersparnis.Marks.Visible = false;

            barZulagen.Title = labelTexte.get(2);
            barZulagen.MultiBar = MultiBars.Stacked;
            // Zulagen and Sozialversicherung both use getGelb(), so when both are shown their
            // stacked segments have the same colour.
            barZulagen.Brush.Color = getGelb();
            barZulagen.Marks.Visible = false;

            barSozialversicherung.Title = labelTexte.get(3);
            barSozialversicherung.MultiBar = MultiBars.Stacked;
            barSozialversicherung.Brush.Color = getGelb();
            barSozialversicherung.Marks.Visible = false;

            barArbeitgeberfoerderung.Title = labelTexte.get(4);
            barArbeitgeberfoerderung.MultiBar = MultiBars.Stacked;
            barArbeitgeberfoerderung.Brush.Color = getGruen();
            barArbeitgeberfoerderung.Marks.Visible = false;



            // Only series whose flag is set are added, so unused empty series never reach the
            // legend. Net contribution is added first and tax saving last, which fixes their
            // positions in the stack and legend.
            chart.Series.Add(barNettobeitrag);
            if(mitZulagen) {
                chart.Series.Add(barZulagen);
            }
            if(mitArbeitgeberfoerderung) {
                chart.Series.Add(barSozialversicherung);
                chart.Series.Add(barArbeitgeberfoerderung);
            }
            chart.Series.Add(barSteuerersparnis);
            // Repeats the transparent panel colour already set by createDefaultChart.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Plots net income, tax burden and social insurance as stacked bars per year. The three
        /// lists are read in parallel by index, so steuerBelastung and sozialversicherung need at
        /// least as many entries as nettoVersorgung.
        /// </summary>
        public static Chart createBarChartVersorgungssituation(IListJN<BetragDatum> nettoVersorgung, IListJN<BetragDatum> steuerBelastung, IListJN<BetragDatum> sozialversicherung, bool monatswerte) {
            Bar barNettobeitrag = new Bar();
            Bar barSteuerbelastung = new Bar();
            Bar barSozialversicherung = new Bar();

            Chart chart = createDefaultChart();
            // Scales the inputs for the chosen display. For monthly values, net and tax are
            // divided by 12 and social insurance is multiplied by 1; for yearly values, net and
            // tax are divided by 1 and social insurance is multiplied by 12. Example: net 24000
            // becomes 2000 per month, and social insurance 150 becomes 1800 per year. The code
            // therefore treats the first two lists as yearly amounts and the third as monthly
            // amounts.
            int src = 12;
            int sbs = 1;
            if(!monatswerte) {
                src = 1;
                sbs = 12;
            }
            for(int z=0;z<nettoVersorgung.size();z++) {
                // The suffix becomes "p.M." or "p.a." in the titles below.
                string ending = monatswerte ? "M." : "a.";

                barNettobeitrag.Add(nettoVersorgung.get(z).getJahr(), (double)nettoVersorgung.get(z).getBetragswert() / src);
                barSteuerbelastung.Add(steuerBelastung.get(z).getJahr(), (double)steuerBelastung.get(z).getBetragswert() / src);
                barSozialversicherung.Add(sozialversicherung.get(z).getJahr(), (double)sozialversicherung.get(z).getBetragswert() * sbs);


                // Titles are assigned inside the loop, so with an empty nettoVersorgung the series
                // keep no title; on later iterations they are reassigned the same text.
                barNettobeitrag.Title = "Nettoversorgung p." + ending;
                barSteuerbelastung.Title = "Steuerbelastung p." + ending;
                barSozialversicherung.Title = "Sozialversicherung p." + ending;
            }
            
            barNettobeitrag.MultiBar = MultiBars.Stacked;
            barNettobeitrag.Brush.Color = getBlau();
            barNettobeitrag.Marks.Visible = false;

            barSteuerbelastung.MultiBar = MultiBars.Stacked;
            barSteuerbelastung.Brush.Color = getWeinrot();
            barSteuerbelastung.Marks.Visible = false;

            barSozialversicherung.MultiBar = MultiBars.Stacked;
            barSozialversicherung.Brush.Color = getGelb();
            barSozialversicherung.Marks.Visible = false;

            chart.Series.Add(barNettobeitrag);
            chart.Series.Add(barSteuerbelastung);
            chart.Series.Add(barSozialversicherung);
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }

        /// <summary>
        /// Convenience overload that passes usepatterns = false and otherwise forwards every
        /// argument unchanged.
        /// </summary>
        public static Chart createPieChartAngespartesKapital(decimal nettoBeitragProzent, decimal zinsenProzent, decimal steuerErsparnisProzent, decimal sonstigeFoerderung, IListJN<string> labelTexte,decimal arbeitgeberfoerderung, bool mitArbeitgeberfoerderung, bool showZinsen) {
            return createPieChartAngespartesKapital(nettoBeitragProzent,  zinsenProzent,  steuerErsparnisProzent,  sonstigeFoerderung, labelTexte, false, arbeitgeberfoerderung, mitArbeitgeberfoerderung, showZinsen);
        }

        /// <summary>
        /// Builds a 3D pie of the shares making up accumulated capital. Each slice is a value with
        /// a label from labelTexte at a fixed index (0 to 4) and a fixed colour.
        /// </summary>
        public static Chart createPieChartAngespartesKapital(decimal nettoBeitragProzent, decimal zinsenProzent, decimal steuerErsparnisProzent, decimal sonstigeFoerderung, IListJN<string> labelTexte,bool usepatterns, decimal arbeitgeberfoerderung, bool mitArbeitgeberfoerderung, bool showZinsen) {
            Chart chart = createDefaultChart();
            Pie pie = new Pie();
            // The net contribution and tax saving slices are always added, even when zero. Zinsen
            // needs showZinsen and reads label index 1; with showZinsen false that index is simply
            // skipped.
            pie.Add((double)nettoBeitragProzent, labelTexte.get(0), getBlau());
         
            if(showZinsen) {
                pie.Add((double)zinsenProzent, labelTexte.get(1), getGelbOrange());
            }
            

            
            
            pie.Add((double)steuerErsparnisProzent, labelTexte.get(2), getSteuerersparnis());

            // Other subsidies appear only when strictly positive; zero or negative values add no
            // slice and leave labelTexte index 3 unread.
            if(sonstigeFoerderung > 0) {
                pie.Add((double)sonstigeFoerderung, labelTexte.get(3), getGelb());
            }

            // The employer slice needs both a positive amount and the flag, so either condition
            // alone adds nothing.
            if(arbeitgeberfoerderung > 0) {
                if(mitArbeitgeberfoerderung) {
                    pie.Add((double)arbeitgeberfoerderung, labelTexte.get(4), getGruen());
                }
            }

            // Percent marks show each slice's share of the pie's total, not the passed value. For
            // example, inputs 60, 10 and 30 are labelled 60 %, 10 % and 30 %, and inputs 3, 1 and
            // 1 are labelled 60 %, 20 % and 20 %.
            pie.Marks.Style = MarksStyles.Percent;
            // Hatch patterns are switched only in black-and-white print mode, where colours alone
            // could not tell slices apart; in colour mode UsePatterns is not touched.
            if(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.SCHWARZWEISS) {

                pie.UsePatterns = usepatterns;
            }
            // Tilts the pie into a 3D view at 35 % depth, elevation 315 and rotation 360, with no
            // perspective. Both the integer and float variants of elevation and rotation are set
            // to the same values.
            chart.Aspect.Chart3DPercent = 35;
            chart.Aspect.Elevation = 315;
            chart.Aspect.ElevationFloat = 315;
            chart.Aspect.Orthogonal = false;
            chart.Aspect.Perspective = 0;
            chart.Aspect.Rotation = 360;
            chart.Aspect.RotationFloat = 360;
            chart.Aspect.SmoothingMode = SmoothingMode.HighQuality;
            chart.Aspect.TextRenderingHint = TextRenderingHint.ClearTypeGridFit;
            chart.Aspect.Zoom = 95;
            chart.Aspect.ClipPoints = false;
            // Gives every axis the same styling: automatic range, dashed grid, no text shadows and
            // fonts in world units. The same settings repeat below for each axis.
            chart.Axes.Bottom.Automatic = true;
            chart.Axes.Bottom.Grid.Style = DashStyle.Dash;
            chart.Axes.Bottom.Grid.ZPosition = 0;
            chart.Axes.Bottom.Labels.Font.Shadow.Visible = false;
            chart.Axes.Bottom.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Bottom.Labels.Shadow.Visible = false;
            chart.Axes.Bottom.Title.Font.Shadow.Visible = false;
            chart.Axes.Bottom.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Bottom.Title.Shadow.Visible = false;
            chart.Axes.Depth.Automatic = true;
            chart.Axes.Depth.Grid.Style = DashStyle.Dash;
            chart.Axes.Depth.Grid.ZPosition = 0;
            chart.Axes.Depth.Labels.Font.Shadow.Visible = false;
            chart.Axes.Depth.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Depth.Labels.Shadow.Visible = false;
            chart.Axes.Depth.Title.Font.Shadow.Visible = false;
            chart.Axes.Depth.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Depth.Title.Shadow.Visible = false;
            chart.Axes.DepthTop.Automatic = true;
            chart.Axes.DepthTop.Grid.Style = DashStyle.Dash;
            chart.Axes.DepthTop.Grid.ZPosition = 0;
            chart.Axes.DepthTop.Labels.Font.Shadow.Visible = false;
            chart.Axes.DepthTop.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.DepthTop.Labels.Shadow.Visible = false;
            chart.Axes.DepthTop.Title.Font.Shadow.Visible = false;
            chart.Axes.DepthTop.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.DepthTop.Title.Shadow.Visible = false;
            chart.Axes.Left.Automatic = true;
            chart.Axes.Left.Grid.Style = DashStyle.Dash;
            chart.Axes.Left.Grid.ZPosition = 0;
            chart.Axes.Left.Labels.Font.Shadow.Visible = false;
            chart.Axes.Left.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Left.Labels.Shadow.Visible = false;
            chart.Axes.Left.Title.Font.Shadow.Visible = false;
            chart.Axes.Left.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Left.Title.Shadow.Visible = false;
            // The left axis, which shows "###0 €" labels in the default chart, is hidden so no
            // value scale appears beside the pie.
            chart.Axes.Left.Visible = false;
            chart.Axes.Right.Automatic = true;
            chart.Axes.Right.Grid.Style = DashStyle.Dash;
            chart.Axes.Right.Grid.ZPosition = 0;
            chart.Axes.Right.Labels.Font.Shadow.Visible = false;
            chart.Axes.Right.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Right.Labels.Shadow.Visible = false;
            chart.Axes.Right.Title.Font.Shadow.Visible = false;
            chart.Axes.Right.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Right.Title.Shadow.Visible = false;
            chart.Axes.Top.Automatic = true;
            chart.Axes.Top.Grid.Style = DashStyle.Dash;
            chart.Axes.Top.Grid.ZPosition = 0;
            chart.Axes.Top.Labels.Font.Shadow.Visible = false;
            chart.Axes.Top.Labels.Font.Unit = GraphicsUnit.World;
            chart.Axes.Top.Labels.Shadow.Visible = false;
            chart.Axes.Top.Title.Font.Shadow.Visible = false;
            chart.Axes.Top.Title.Font.Unit = GraphicsUnit.World;
            chart.Axes.Top.Title.Shadow.Visible = false;
            chart.Footer.Font.Shadow.Visible = false;
            chart.Footer.Font.Unit = GraphicsUnit.World;
            chart.Footer.Shadow.Visible = false;
            chart.Header.Font.Shadow.Visible = false;
            chart.Header.Font.Unit = GraphicsUnit.World;
            // The header text is filled in but then hidden, so it is not rendered unless a caller
            // makes the header visible again.
            chart.Header.Lines = new string[] {
				"Angespartes Kapital",
				string.Empty};
            chart.Header.Shadow.Visible = false;
            chart.Header.Visible = false;
            chart.Legend.Alignment = LegendAlignments.Bottom;
            chart.Legend.Font.Shadow.Visible = false;
            chart.Legend.Font.Unit = GraphicsUnit.World;
            chart.Legend.TextStyle = LegendTextStyles.Plain;
            chart.Legend.Title.Font.Bold = true;
            chart.Legend.Title.Font.Shadow.Visible = false;
            chart.Legend.Title.Font.Unit = GraphicsUnit.World;
            chart.Legend.Title.Pen.Visible = false;
            chart.Legend.Title.Shadow.Visible = false;
            chart.Panel.Bevel.Outer = BevelStyles.None;
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            chart.Panel.Shadow.Visible = false;
            // The pie is the chart's only series, so the legend lists exactly the slices added
            // above.
            chart.Series.Add(pie);
            chart.SubFooter.Font.Shadow.Visible = false;
            chart.SubFooter.Font.Unit = GraphicsUnit.World;
            chart.SubFooter.Shadow.Visible = false;
            chart.SubHeader.Font.Shadow.Visible = false;
            chart.SubHeader.Font.Unit = GraphicsUnit.World;
            chart.SubHeader.Shadow.Visible = false;
            chart.Walls.Back.AutoHide = false;
            chart.Walls.Back.Shadow.Visible = false;
            chart.Walls.Bottom.AutoHide = false;
            chart.Walls.Bottom.Shadow.Visible = false;
            chart.Walls.Left.AutoHide = false;
            chart.Walls.Left.Shadow.Visible = false;
            chart.Walls.Right.AutoHide = false;
            chart.Walls.Right.Shadow.Visible = false;
            // The panel colour is set to transparent again after all styling, the last of several
            // identical assignments.
            chart.Panel.Brush.Color = Color.FromArgb(0, 255, 255, 255);
            return chart;
        }


    }
}
