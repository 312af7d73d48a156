/*
 * Fills an inherited BaseChart with three stacked bars built from the amounts passed to setData,
 * plus a zero-valued second series that only adds a legend entry.
 */
using Steema.TeeChart.Styles;
using ChartingFactory.Interfaces;
using ChartingFactory.Interfaces.InputInterfaces;
using TeeChartService.Factory.BaseCharts;
using EvraRia.Util;
using System.Data;
using Common_Base.Application;


namespace TeeChartService.Factory
{
   public class ChartRentenbedarf : BaseChart, IChartRentenbedarf
   {

      #region Methods

      public void setData(decimal jahresNettoeinkommen, decimal rentenbedarfHeuteProJahr, decimal getRentenbedarfZuRentenbeginnProJahr, DateTimeJN aktuellesDatum, int rentenbeginnJahr)
      {
         Bar bar1 = new Bar();
         Bar bar2 = new Bar();

         //Kette1
         bar1.Add(0, (double)jahresNettoeinkommen, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getBlau());
         bar1.Add(1, (double)rentenbedarfHeuteProJahr, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getGelbOrange());
         bar1.Add(2, (double)getRentenbedarfZuRentenbeginnProJahr, rentenbeginnJahr.ToString(), getGelbOrange());
         bar1.Title = "Nettoeinkommen p.M.";
         bar1.Brush.Color = getBlau();
         bar1.Marks.Visible = false;
         bar1.MultiBar = MultiBars.Stacked;

            //Kette2
            bar2.Add(0, 0, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getBlau());
            bar2.Add(1, 0, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear().ToString(), getGelbOrange());
            bar2.Add(2, 0, rentenbeginnJahr.ToString(), getGelbOrange());
            bar2.Title = "Rentenbedarf p.M.";
            bar2.Brush.Color = getGelbOrange();
            bar2.Marks.Visible = false;
            bar2.MultiBar = MultiBars.Stacked;

         // Clearing first makes a repeated setData call replace the series instead of piling up
         // more.
         Series.Clear();
         Series.Add(bar1);
         Series.Add(bar2);

         Legend.Alignment = Steema.TeeChart.LegendAlignments.Right;
         Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series;
         // Alpha 0 keeps the panel transparent, and getImage sets it to white before exporting.
         Panel.Brush.Color = System.Drawing.Color.FromArgb(0, 255, 255, 255);
      }

      public void setData(DataTable dt)
      {
      }
      #endregion

   }
}
