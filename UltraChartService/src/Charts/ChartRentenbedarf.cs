/*
 * Draws current net income against the pension need today and at the year retirement starts, as a
 * stacked 3D column chart. setData puts the values into a three-row table and passes it to the
 * inherited setData(DataTable). setChart adds a top legend and euro Y labels on top of the base
 * settings.
 */
using System;
using System.Data;
using UltraChartService.Factory.SpecificCharts;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared;


using Infragistics.UltraChart.Shared.Styles;
using EvraRia.Util;
using Common_Base.Config;
using ChartingFactory.Interfaces.InputInterfaces;

namespace UltraChartService.Factory.Charts
{
    class ChartRentenbedarf : Stack3DColumnChart, IChartRentenbedarf
    {
        public void setData(decimal jahresNettoeinkommen, decimal rentenbedarfHeuteProJahr, decimal getRentenbedarfZuRentenbeginnProJahr,
            DateTimeJN aktuellesDatum, int rentenbeginnJahr)
        {
            
            DataTable dt = new DataTable();

            dt.Columns.Add("Jahr", typeof(String));
            dt.Columns.Add("Nettoeinkommen p. M.", typeof(Decimal));
            dt.Columns.Add("Rentenbedarf p. M.", typeof(decimal));

            // The first two rows share the current year as their label. Each row fills only one
            // series, so income and today's need show as separate columns.
            dt.Rows.Add(aktuellesDatum.getYear().ToString(), jahresNettoeinkommen, 0);
            dt.Rows.Add(aktuellesDatum.getYear().ToString(), 0, rentenbedarfHeuteProJahr);
            dt.Rows.Add(rentenbeginnJahr.ToString(), 0, getRentenbedarfZuRentenbeginnProJahr);

            setData(dt);
        }

        public override void setChart()
        {
            // The base settings are applied first, so the legend and label settings below replace
            // them rather than being overwritten.
            base.setChart();

            this.Legend.Location = LegendLocation.Top;
            this.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE: #,##0 €>";

        }

    }
}
