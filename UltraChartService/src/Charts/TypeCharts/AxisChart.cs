/*
 * Adds axis setup to BaseChart. setChart() shows X and Y labels with wrapping, automatic X label
 * layout and smart Y tick marks, turns on grid lines for X, Y and Z, and hides labels on the
 * secondary axes. When an application context exists it uses the configured default font. The
 * overload taking an axis and range fixes that axis to a custom range, then runs the full virtual
 * setChart. Set2DSettings hides all grid lines for flat chart types.
 */
namespace UltraChartService.Factory.Charts.TypeCharts {
    using System.Drawing;
    using System.Drawing.Printing;
    using UltraChartService.Factory.Charts.BaseCharts;
    using EvraRia.Collection.Interfaces;
    using Common_Base.Types.Chart.Enums;
    using Common_Base.Application;
    using Common_Base.Config;
    using Infragistics.UltraChart.Resources;
    using Infragistics.UltraChart.Resources.Appearance;
    using Infragistics.UltraChart.Shared.Events;
    using Infragistics.UltraChart.Shared.Styles;

    public class AxisChart : BaseChart {

        /// <summary>
        /// Range values are converted from decimal to double; the shown setChart overrides never
        /// touch RangeType, so the custom range survives the virtual setChart call below, which
        /// runs the subclass's whole chain.
        /// </summary>
        public void setChart(EnumAxis axis, decimal rangeMin, decimal rangeMax) {
           AxisAppearance aa = null;
           switch(axis) {
              case EnumAxis.X:
                 aa = this.Axis.X;
                 break;
               case EnumAxis.Y:
                 aa = this.Axis.Y;
                 break;
              case EnumAxis.Z:
                 aa = this.Axis.Z;
                 break;
           }
           aa.RangeType = AxisRangeType.Custom;
           aa.RangeMin = (double)rangeMin;
           aa.RangeMax = (double)rangeMax;
           this.setChart();
        }

        public override void setChart() {
            base.setChart();
         this.Axis.X.Labels.Font = font;
            this.Axis.X.Labels.Visible = true;
         this.Axis.X.Labels.WrapText = true;
         this.Axis.X.Labels.Layout.Behavior = AxisLabelLayoutBehaviors.Auto;
         this.Axis.X.MajorGridLines.Visible = true;
         this.Axis.X.MinorGridLines.Visible = true;
         // Without an application context the Arial field font set above is kept.
         if(AppContextProvider.getApplicationContext() != null) {
            this.Axis.X.Labels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
            this.Axis.X.Labels.SeriesLabels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
         }
         this.Axis.Y.Labels.Font = font;
         this.Axis.Y.Labels.SeriesLabels.Font = font;
         this.Axis.Y.Labels.WrapText = true;
         this.Axis.Y.Labels.Visible = true;
         this.Axis.Y.TickmarkStyle = AxisTickStyle.Smart;
         this.Axis.Y.MajorGridLines.Visible = true;
         this.Axis.Y.MinorGridLines.Visible = true;
         if(AppContextProvider.getApplicationContext() != null) {
            this.Axis.Y.Labels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
            this.Axis.Y.Labels.SeriesLabels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
         }
         // The field font is assigned to Z labels afterwards, so only the Z series labels keep the
         // configured font.
         if(AppContextProvider.getApplicationContext() != null) {
            this.Axis.Z.Labels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
            this.Axis.Z.Labels.SeriesLabels.Font = ConfigManager.getInstance().getVisualStyle().getFontDefault().getFontValue();
         }
          this.Axis.Z.MajorGridLines.Visible = true;
         this.Axis.Z.MinorGridLines.Visible = true;
         this.Axis.Z.Labels.Font = font;
         this.Axis.Z.Labels.WrapText = true;
         this.Axis.X2.Labels.Visible = false;
         this.Axis.X2.Labels.WrapText = true;
         this.Axis.Y2.Labels.Visible = false;
         this.Axis.Y2.Labels.WrapText = true;
         this.Axis.Z2.Labels.Visible = false;
         this.Axis.Z2.Labels.WrapText = true;
        }

        /// <summary>
        /// Called by 2D types after base.setChart, so it undoes the grid lines switched on above; a
        /// subclass can show some again afterwards, as ChartBAVNettoaufwand does.
        /// </summary>
        protected override void Set2DSettings() {
         base.Set2DSettings();
         this.Axis.X.MajorGridLines.Visible = false;
         this.Axis.X.MinorGridLines.Visible = false;
         this.Axis.Y.MajorGridLines.Visible = false;
         this.Axis.Y.MinorGridLines.Visible = false;
         this.Axis.Z.MajorGridLines.Visible = false;
         this.Axis.Z.MinorGridLines.Visible = false;
        }

    }
}
