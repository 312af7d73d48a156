/*
 * Applies the common look to a TeeChart Chart before any series exist; BaseChart calls it from its
 * constructor, and subclasses or getImage may overwrite single settings later.
 */
using Steema.TeeChart;
using Steema.TeeChart.Drawing;

namespace TeeChartService.Factory.Utils
{
   public class ChartUtils
   {
      internal static void createDefaultChart(Chart chart)
      {
         chart.Walls.Back.Pen.Visible = false;
         chart.Panel.Bevel.Outer = BevelStyles.None;
         chart.Panel.Brush.Color = System.Drawing.Color.FromArgb(0,255,255,255);
         chart.Panel.Shadow.Visible = false;

         chart.Legend.Alignment = Steema.TeeChart.LegendAlignments.Bottom;
         chart.Legend.Font.Size = 9;
         chart.Legend.Font.SizeFloat = 9;

         chart.Header.Visible = false;
         chart.SubHeader.Visible = false;
         // A step of 1 suits series that place their points at the positions 0, 1 and 2.
         chart.Axes.Bottom.Increment = 1;

         // Custom numeric format without grouping or decimals: 1234.6 shows as 1235 € and 0 as 0
         // €.
         chart.Axes.Left.Labels.ValueFormat = "###0 €";
         chart.Axes.Left.Labels.Font.Size = 9;
         chart.Axes.Left.Labels.Font.SizeFloat = 9;
         chart.Axes.Left.Grid.Visible = false;

         chart.Axes.Left.Title.Font.Size = 9;
         chart.Axes.Left.Title.Font.SizeFloat = 9.25f;

         chart.Axes.Bottom.Labels.ValueFormat = "###0";
         chart.Axes.Bottom.Labels.Font.Size = 9;
         chart.Axes.Bottom.Labels.Font.SizeFloat = 9;

         chart.Axes.Bottom.Title.Font.Size = 9;
         chart.Axes.Bottom.Title.Font.SizeFloat = 9.25f;

         chart.Axes.Bottom.Grid.Visible =  false;

         chart.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality; 
         
         chart.Aspect.View3D = true;

         // With zoom and panning disabled, mouse input cannot shift the view that is later
         // exported.
         chart.Zoom.Allow = false;
         chart.Panning.Allow = Steema.TeeChart.ScrollModes.None;
      }
   }
}
