/*
 * Provides a TeeChart control that the concrete charts inherit to get shared styling, a palette of
 * configured colours and PNG export. Construction applies the defaults from ChartUtils, a subclass
 * then fills the series, and getImage redraws the chart and returns it as PNG bytes. The colour
 * fields are static and are read once from the configuration singleton when the class is first
 * initialised. Every chart instance therefore shares them, and configuration changes made
 * afterwards are not seen.
 */
using System.IO;
using System.Drawing;
using Steema.TeeChart;
using Steema.TeeChart.Drawing;
using Steema.TeeChart.Styles;
using TeeChartService.Factory.Utils;

namespace TeeChartService.Factory.BaseCharts
{
   public class BaseChart : TChart {

      /// <summary>
      /// Each value is cast explicitly to Color, so if the configuration returns anything else the
      /// cast throws inside the static initialiser and the whole type becomes unusable.
      /// </summary>
      private static readonly Color BLAU = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
      private static readonly Color GELB = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorGELB();
      private static readonly Color WEINROT = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWEINROT();
      private static readonly Color GRUEN = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorGRUEN();
      private static readonly Color WuZGRUEN = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRUEN();
      private static readonly Color WuZGELB = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZGELB();
      private static readonly Color WuZROT = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZROT();
      private static readonly Color WuZGRAU = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorWuZGRAU();
      private static readonly Color GELB_ORANGE = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorGELB_ORANGE();
      private static readonly Color UMGESETZTE_RentenProdukte = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_RentenProdukte();
      private static readonly Color BESTEHENDE_BU_VERSORGUNG = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBESTEHENDE_BU_VERSORGUNG();
      private static readonly Color UMGESETZTE_KapitalProdukte = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorUMGESETZTE_KapitalProdukte();
      private static readonly Color REALBEITRAG = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorREALBEITRAG();
      private static readonly Color STEUERERSPARNIS = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorSTEUERERSPARNIS();
      /// <summary>
      /// Reads the same configuration entry as BLAU, so getLebenserwartung and getBlau return equal
      /// colours.
      /// </summary>
      private static readonly Color LEBENSERWARTUNG = (Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getChartColorBLAU();
      public static Color getBlau() { return BLAU; }
      public static Color getWeinrot() { return WEINROT; }
      public static Color getGruen() { return GRUEN; }
      public static Color getWuZgruen() { return WuZGRUEN; }
      public static Color getWuZgelb() { return WuZGELB; }
      public static Color getWuZrot() { return WuZROT; }
      public static Color getWuZgrau() { return WuZGRAU; }
      public static Color getUmgesetzteRentenProdukte() { return UMGESETZTE_RentenProdukte; }
      public static Color getBestehendeBuVersorgung() { return BESTEHENDE_BU_VERSORGUNG; }
      public static Color getUmgesetzteKapitalProdukte() { return UMGESETZTE_KapitalProdukte; }
      public static Color getRealbeitrag() { return REALBEITRAG; }
      public static Color getSteuerersparnis() { return STEUERERSPARNIS; }
      public static Color getLebenserwartung() { return LEBENSERWARTUNG; }
      public static Color getGelbOrange() { return GELB_ORANGE; }
      public static Color getGelb() { return GELB; }

      //Metoden
      public BaseChart() {
         // Runs after the TChart base constructor, so Chart already exists, and setters called
         // later by subclasses can override these defaults, as ChartRentenbedarf does with the
         // legend alignment.
         ChartUtils.createDefaultChart(Chart);
      }

      public byte[] getImage(bool multicolored)
      {
          setChart(); 

          // Has to precede Save: it replaces the transparent panel left by the defaults and by
          // setData, so the PNG gets a white background.
          Panel.Brush.Color = Color.White;

          // Passing true renders in colour, and false makes the export grey scale.
          Export.Image.PNG.GrayScale = !multicolored;

          // ToArray copies the stream's whole content no matter where Save left the position.
          MemoryStream mstr = new MemoryStream();
          Export.Image.PNG.Save(mstr);

          return mstr.ToArray();
      }

      public void setChart() { Refresh(); }
      /// <summary>
      /// Location is a Point struct, so a changed copy is assigned back in full, and only the named
      /// coordinate differs from before.
      /// </summary>
      public void setX(int x) { Location = new Point(x, Location.Y); }
      public void setY(int y) { Location = new Point(Location.X, y); }
      public void setWidth(int width) { Width = width; }
      public void setHeight(int height) { Height = height; }
   }
}
