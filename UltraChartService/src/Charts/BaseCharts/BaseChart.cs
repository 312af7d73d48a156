/*
 * Base for every chart type here: an Infragistics UltraChart with shared styling, placement
 * setters, data binding and PNG export. setChart lays down the common legend, font, tooltip and
 * colour model settings, which subclasses extend by calling base.setChart first. getImage reruns
 * that chain through setReportChart, can map each palette or skin colour to a grey, and returns
 * the rendered image as PNG bytes. set3DSettings and Set2DSettings are hooks the chart types call
 * after base.setChart.
 */
namespace UltraChartService.Factory.Charts.BaseCharts {
    using System;
    using System.Data;
    using System.Drawing;
    using System.Drawing.Imaging;
    using EvraRia.Collection;
    using EvraRia.Collection.Interfaces;
    using Common_Print;
    using Common_Print.Util;
    using ChartingFactory.Interfaces;
    using Infragistics.UltraChart.Shared.Styles;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.Win.UltraWinChart;
    using Infragistics.UltraChart.Resources;
    using Common_Base.Config;

    public class BaseChart : UltraChart, IChartBase {
        /// <summary>
        /// One Arial 8.75 pt font for this instance's legend, titles and axis labels; AxisChart
        /// swaps most label fonts for the configured default when an application context exists.
        /// </summary>
        protected readonly System.Drawing.Font font =
            new System.Drawing.Font("Arial", (float) 8.75, System.Drawing.FontStyle.Regular,
                System.Drawing.GraphicsUnit.Point);

        public virtual void setChart() {
            this.Legend.Visible = true;
            // Legend entries are built from data columns.
            this.Legend.DataAssociation = Infragistics.UltraChart.Shared.Styles.ChartTypeData.Columns;
            this.Legend.BackgroundColor = Color.Transparent;
            this.Legend.BorderColor = Color.Transparent;
            this.Legend.Font = font;
            this.TitleBottom.Font = this.TitleLeft.Font = this.TitleRight.Font = this.TitleTop.Font = font;

            this.Tooltips.Format = TooltipStyle.Custom;
            this.Tooltips.Display = TooltipDisplay.MouseMove;
            this.Tooltips.HighlightDataPoint = false;
            this.Tooltips.FormatString= "<DATA_VALUE: #,##0.00 €>";
            this.Tooltips.Overflow= TooltipOverflow.Best;
            this.Border.Thickness = 0;
            // This later assignment overrides MouseMove above, so tooltips stay off unless a
            // subclass, as ChartBAV does, turns them on again after base.setChart.
            this.Tooltips.Display= TooltipDisplay.None;
            this.BackColor = Color.White;
            this.ColorModel.ModelStyle  = ColorModels.CustomLinear;
            // Value axes start at zero by default; LineChart switches this off.
            this.Data.ZeroAligned = true;

        }
        public byte[] getImage(bool multicolored) {
            // Reruns the full setChart chain before rendering, so subclass settings such as a
            // configured palette are restored; settings that add to collections, such as skin
            // paint elements or effects, are added again on each call.
            this.setReportChart();
            if (!this.Visible) {
                return new byte[0];
            }
            // Greyscale mode: each index not yet done gets a solid grey, starting at black and
            // rising by 255 divided by the colour count.
            if(!multicolored) {
                  int dif = 0;
                  EvraRia.Collection.Interfaces.IListJN<int> alreadyDone = new ListJN<int>();
                  if(this.ColorModel.ModelStyle == ColorModels.CustomSkin) {
                     // Example: three paint elements give a step of 85, so greys 0, 85 and 170
                     // when no fill repeats.
                     int schritte = 255 / this.ColorModel.Skin.PEs.Count;
                     EvraRia.Collection.Interfaces.IListJN<Infragistics.UltraChart.Resources.Appearance.PaintElement> pes = new ListJN<PaintElement>(this.ColorModel.Skin.PEs.ToArray());
                     for(int i = 0; i < pes.size(); i++) {
                        if(!alreadyDone.contains(i)) {
                           PaintElement element = pes.get(i);
                           // Alpha is 255 here, so the grey is opaque whatever the opacity of
                           // the original colour.
                           Color c = Color.FromArgb(255, dif, dif, dif);
                           for(int r = i+1; r < pes.size(); r++) {
                              int position = -1;
                              // Records the last index from r onward whose fill equals the current
                              // element's; the r loop then continues after that index.
                              for(int j = r; j < pes.size(); j++) {
                                 if(pes.get(j).Fill.Equals(element.Fill)) {
                                    position = j;
                                 }
                              }
                              if(position == -1) {
                                 break;
                              }
                              // The match takes the same grey and is marked done, so the outer
                              // loop does not give it a grey of its own.
                              alreadyDone.add(position);
                              pes.get(position).ElementType = PaintElementType.SolidFill;
                              pes.get(position).Fill = c;
                              r = position;
                           }
                           pes.get(i).ElementType = PaintElementType.SolidFill;
                           pes.get(i).Fill = c;
                           // The skin collection is rebuilt from the list in order after each
                           // colour.
                           this.ColorModel.Skin.PEs.Clear();
                           foreach(PaintElement temp in pes) {
                              this.ColorModel.Skin.PEs.Add(temp);
                           }
                           dif += schritte;
                        }
                     }
                     this.ColorModel.ModelStyle = ColorModels.CustomSkin;
                  }else if(this.ColorModel.ModelStyle == ColorModels.CustomLinear) {
                     int schritte = 255 / this.ColorModel.CustomPalette.Length;
                     EvraRia.Collection.Interfaces.IListJN<System.Drawing.Color> customPalette = new ListJN<Color>(this.ColorModel.CustomPalette);
                     for(int i = 0; i < customPalette.size(); i++) {
                        if(!alreadyDone.contains(i)) {
                           Color c = customPalette.get(i);
                           Color newColor = Color.FromArgb(255, dif, dif, dif);
                           // Example: palette [A, B, A] gives step 85; i=0 finds A at index 2, so
                           // indices 0 and 2 become grey 0; i=1 turns B into grey 85, and index 2
                           // is skipped.
                           for(int r = i+1; r < customPalette.size(); r++) {
                              int position = -1;
                              for(int j = r; j < customPalette.size(); j++) {
                                 if(customPalette.get(j) == c) {
                                    position = j;
                                 }
                              }
                              if(position == -1) {
                                 break;
                              }
                              alreadyDone.add(position);
                              customPalette.set(position, newColor);                           
                              r = position;
                           }
                           customPalette.set(i, newColor); 
                           dif += schritte;
                        }
                     }
                     // The grey array replaces the palette; subclasses that set CustomPalette in
                     // setChart restore it on the next run.
                     this.ColorModel.CustomPalette = customPalette.toArray();
                     this.ColorModel.ModelStyle = ColorModels.CustomLinear;
                  }
            }

            // Renders the chart's current Image and converts it to PNG bytes through ImageUtil.
            return ImageUtil.ImageToByteArray(this.Image, ImageFormat.Png);
        }
        /// <summary>
        /// Fixed 3D view for the 3D types: scale 60, X rotation 120, no Y rotation and no
        /// perspective.
        /// </summary>
        protected void set3DSettings() {
            this.Transform3D.Scale = 60;
            this.Transform3D.XRotation = 120;
            this.Transform3D.YRotation = 0;
            this.Transform3D.Perspective = 0;
        }

        /// <summary>
        /// Empty here; AxisChart overrides it to hide all grid lines for 2D charts.
        /// </summary>
        protected virtual void Set2DSettings() {
        }

        /// <summary>
        /// Hook getImage uses to prepare the chart for export; by default it just runs setChart.
        /// </summary>
        protected virtual void setReportChart() {
                    this.setChart();
        }

        /// <summary>
        /// Moves only the X coordinate and keeps the current Y; setY does the reverse.
        /// </summary>
        public void setX(int x) {
                    this.Location = new Point(x, this.Location.Y);
                }
        public void setY(int y) {
                    this.Location = new Point(this.Location.X, y);
                }
        public void setWidth(int width) {
                     this.Width = width;
                }
        public void setHeight(int height) {
                     this.Height = height;
                }
        /// <summary>
        /// Binds a prepared table directly; the charts with their own setData build the table first
        /// and then bind the same way.
        /// </summary>
        public virtual void setData(DataTable dt) {
             this.DataSource = dt;
             this.DataBind();
        }

    }
}
