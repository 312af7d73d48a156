/*
 * Builds the chart objects for the BIO print report, each from a customer or scenario object,
 * returning them as UltraChart instances. Most methods fill a DataTable whose column order matches
 * the values added per row, then pass it to a prebuilt chart class or chart factory. The
 * lifetime-income chart adds rows through InitializeRow, which must receive the same
 * hausfrauselbst flag that chose the table's columns. Several methods switch to a report palette
 * when PrintSettings reports GraphicsColor.Reportformat, and others to monochrome when it reports
 * Schwarzweiss.
 */
using System;
using System.Data;

using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Base.Application;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Module;
using ZaldeNor.GRV.Input;
using ZaldeNor.GRV.Output;

using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.Win.UltraWinChart;
using Common_Base.Charting;
using Common_Base.Charting.CylinderColumnChart3D;
using Common_Base.Charting.ColumnChart;
using System.Drawing;
using Common_Base.Charting.CylinderStackColumnChart3D;
using Common_Base.Charting.ChartUtil;
using Common_Base_Calc.Types.Enums;
using Common_Base.Print;
using Common_Base.Types.Chart.Enums;

namespace DrateMex.BIO.Print
{
    /// <summary>
    /// Only static methods and no fields, so every call builds a new DataTable and a new chart and
    /// shares no state with other calls.
    /// </summary>
    class TXTTextGenReportChart
    {


        public static UltraChart setChartLebenseinkommen(Kunde kunde)
        {
            // Set for the Hausfrau and Selbstständig occupational groups; it selects a single
            // income column instead of the net and gross pair, and InitializeRow has to receive
            // the same value.
            bool hausfrauselbst =false;

            if (kunde.getInteressent().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Hausfrau ||
                kunde.getInteressent().getBerufsgruppe() == Common_Base_Calc.Types.Enums.Berufsgruppe.Selbstständig)
            {
                hausfrauselbst = true;
            }

            DataTable dt = new DataTable("Einkommensverlust");
            dt.Columns.Add("AnzahlJahre", typeof(String));
            // Column order matters: InitializeRow adds values positionally, net before gross in
            // the two-column layout.
            if (!hausfrauselbst)
            {
                dt.Columns.Add("Nettoeinkommen", typeof(decimal));
                dt.Columns.Add("Bruttoeinkommen", typeof(decimal));

            }
            else
            {
                dt.Columns.Add("Einkommen", typeof(decimal));
            }
            // Whole calendar years between the calculation date and the pension start for BIO,
            // found by subtracting the year parts only.
            int anzahlJahreBisRente = kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.BIO).getYear()
                - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear();

            int factor;
            // Step width of the bars. For example, 35 years to go gives steps of 10, and 25 years
            // gives steps of 5.
            if (anzahlJahreBisRente > 30)
            {
                factor = 10;
            }
            else
            {
                factor = 5;
            }
            int anzahlJahre = factor;

            // Scaled by 12 into the yearly value that the net lifetime-income calculation receives
            // for every horizon.
            decimal nettoBisherJahreswert = ModulEinkommen.getNettoLohnNachLohnsteuer(kunde, VIPA.BIO, 
                AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;

            // At most four rows: up to three step rows, then one row for the full span to the
            // pension. Trace with 25 years: rows for 5, 10 and 15 years, then 25 and stop. With 35
            // years: 10, 20, 30, then 35. With 12 years: 5, 10, then 12 at i = 2, since 12 > 15
            // fails.
            for (int i = 0; i < 4; i++)
            {
                decimal bruttoEinkommen = 0;
                // Once the next step would reach or pass the pension start, control goes to the
                // final branch. If anzahlJahreBisRente is not above factor, the very first pass
                // produces the only row.
                if (i < 3 && anzahlJahreBisRente > anzahlJahre)
                {
                    bruttoEinkommen = ModulEinkommen.getLebensArbeitseinkommen(kunde, VIPA.BIO, 
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + anzahlJahre);

                    decimal nettoEinkommen = ModulEinkommen.getNettoLebensArbeitseinkommen(kunde, 
                        VIPA.BIO, nettoBisherJahreswert, 
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + anzahlJahre);
                    if (anzahlJahre != 1)
                    {
                        InitializeRow(dt, "für " + anzahlJahre + " Jahre ", bruttoEinkommen,
                            nettoEinkommen, hausfrauselbst);
                    }
                    else
                    {
                        InitializeRow(dt, "für " + anzahlJahre + " Jahr ", bruttoEinkommen,
                            nettoEinkommen, hausfrauselbst);
                    }
                    // Advanced only after a step row, so the next pass compares the following
                    // horizon against the years left.
                    anzahlJahre += factor;
                }
                else
                {
                    // Final row covers the calculation year up to the pension year; the break ends
                    // the loop, so no later step rows appear.
                    bruttoEinkommen = ModulEinkommen.getLebensArbeitseinkommen(kunde, VIPA.BIO, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + anzahlJahreBisRente);
                    decimal nettoEinkommen = ModulEinkommen.getNettoLebensArbeitseinkommen(kunde, VIPA.BIO, nettoBisherJahreswert,
                       AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() + anzahlJahreBisRente);

                    InitializeRow(dt, "für " + anzahlJahreBisRente + " Jahre ", bruttoEinkommen,
                        nettoEinkommen, hausfrauselbst);
                    break;
                }
            }

            

            // The chart class receives the finished table, so every row must be added before
            // setData is called.
            CylinderColumnChart3DLebenseinkommenVersion2 chart3D = new CylinderColumnChart3DLebenseinkommenVersion2();
            chart3D.setData(dt);
            chart3D.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Reportformat);

            return chart3D;
        }

        /// <summary>
        /// Adds one row positionally: with hausfrauselbst only the gross value goes into the single
        /// income column and the net value is dropped; otherwise net comes first, then gross,
        /// matching the column order set up by the caller.
        /// </summary>
        private static void InitializeRow(DataTable dt, String jahre, decimal bruttogehalt, decimal nettogehalt, bool hausfrauselbst)
        {
            
            if (hausfrauselbst)
            {
                dt.Rows.Add(jahre, bruttogehalt);
            }
            else
            {
                dt.Rows.Add(jahre, nettogehalt, bruttogehalt);
            }
        }

        /// <summary>
        /// Builds a bar chart from four fixed label and value pairs; it reads no customer or
        /// scenario data.
        /// </summary>
        public static UltraChart setChartSKVRisken()
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("Bez", typeof(String));
            dt.Columns.Add("Wert", typeof(int));

            dt.Rows.Add("Krebs", 510000);
            // The embedded line break splits this axis label over two lines.
            dt.Rows.Add("Angioplastie am" + "\r\n" + "Herzen", 465000);
            dt.Rows.Add("Herzinfarkt ", 300000);
            dt.Rows.Add("Schlaganfall", 270000);

            CylinderColumnChart3DSchwereKrankheiten chart = new CylinderColumnChart3DSchwereKrankheiten();
            chart.setData(dt);
            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Reportformat);
            // Fixed size, and X-axis labels moved left by 22 and down by 15, for the printed
            // layout.
            chart.Width = 558;
            chart.Height = 250;
            chart.Axis.X.Labels.LabelStyle.Dx = -22;
            chart.Axis.X.Labels.LabelStyle.Dy = 15;
            return chart;

            
        }

        public static UltraChart setChartPfegefall(BIOSzenario bioSzenario)
        {
            UltraChart chart2D = new UltraChart();
            chart2D.Size = new Size(650,236);

            // The factory draws into the passed chart. The flag is true only for the Schwarzweiss
            // setting, and two explicit colors are supplied for the series. The scenario parameter
            // is not read.
            ColumnChartPflegeFactory.chartZunahmePflegerisiko(chart2D, PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Schwarzweiss, ChartFactory.getBlau(), Color.FromArgb(139, 1, 14));
            return chart2D;
        }

        /// <summary>
        /// Builds three rows, for occupational disability, basic abilities and earning incapacity.
        /// Each row holds the statutory amount, the existing private cover and the gap, in the
        /// column order defined below.
        /// </summary>
        public static UltraChart setChartArbeitskarftabsicherung(BIOSzenario szenario, Kunde kunde) 
        {
            UltraChart chart2D = new UltraChart();
            DataTable dt = new DataTable();
            dt.Columns.Add("Bez", typeof(String));
            dt.Columns.Add("gesetzliche Erwerbsminderungsrente", typeof(decimal));
            dt.Columns.Add("private Vorsorge", typeof(decimal));
            dt.Columns.Add("Versorgungslücke", typeof(decimal));

            // Statutory pension figures are computed for this customer in the BIO context and read
            // through the output object.
            IInputGRV service = new InputGRV(kunde, VIPA.BIO);
            IOutputGRV grvService = new GRVService(service).getOutputGRV();

            

            // Divided by 12 for the chart, while the gap calculations in the row setup below
            // receive the undivided statutory figures.
            decimal grvBU = grvService.getRentenhoeheteilweiseBU() / 12;

            decimal grvEW;
            // The statutory value of the earning-incapacity row depends on the scenario setting.
            // Full uses the full reduced-earning-capacity pension, and every other value uses the
            // partial one.
            if (szenario.getArbeitskraftabsicherung().getErwerbsminderungsArt() == EvnoTo.BIO.Types.Enum.Erwebsminderungsrente.volle)
                grvEW = grvService.getVolleErwerbsminderungsrente() / 12;
            else
                grvEW = grvService.getTeilweiseErwerbsminderungsrente() / 12;

            // Existing disability cover. The amount from the basic-abilities setting is added only
            // when Bu_GFV is set.
            decimal bu = szenario.getBUS().getBestehendeAbsicherung();
            if (szenario.getArbeitskraftabsicherungEinstellungen().Bu_GFV){
                bu+=szenario.getBUS().getBestehendeAbsicherungGFV();
            }
                

            decimal gfv = szenario.getGFV().getBestehendeAbsicherung();
            // Stays 0 unless VerlustGFV_Erwerbsminderungsrente is set, in which case the
            // basic-abilities row shows the same statutory amount as the earning-incapacity row.
            decimal grvGF = 0;
            if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsminderungsrente)
                grvGF = grvEW;
            // Each enabled loss setting adds a further existing cover amount to the
            // basic-abilities value. The two additions are independent and may both apply.
            if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Berufsunfaehigkeitsrente)
                gfv += szenario.getGFV().getBestehendeAbsicherungBU();
            if (szenario.getArbeitskraftabsicherungEinstellungen().VerlustGFV_Erwerbsunfaehigkeitsrente)
                gfv += szenario.getGFV().getBestehendeAbsicherungEU();

            // Sum of the existing cover from the disability and earning-incapacity objects. The
            // amount from the basic-abilities setting is added only when Ewb_GFV is set.
            decimal ew = szenario.getBUS().getBestehendeAbsicherung() + szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherung();
            if (szenario.getArbeitskraftabsicherungEinstellungen().Ewb_GFV)
            {
                ew += szenario.getErwerbsunfaehigkeit().getBestehendeAbsicherungGFV();
            }

            // The earning-incapacity gap call takes only the full and partial pension, while the
            // other two also take the partial disability pension.
            dt.Rows.Add("Berufsunfähigkeit", grvBU, bu, szenario.getBUS().getOffeneAbsicherungCL(grvService.getVolleErwerbsminderungsrente(), grvService.getTeilweiseErwerbsminderungsrente(), grvService.getRentenhoeheteilweiseBU()));
            dt.Rows.Add("Grundfähigkeit", grvGF, gfv, szenario.getGFV().getOffeneAbsicherungCL(grvService.getVolleErwerbsminderungsrente(), grvService.getTeilweiseErwerbsminderungsrente(), grvService.getRentenhoeheteilweiseBU()));
            dt.Rows.Add("Erwerbsunfähigkeit", grvEW, ew, szenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(grvService.getVolleErwerbsminderungsrente(), grvService.getTeilweiseErwerbsminderungsrente()));

            chart2D.Size = new Size(700, 250);
            chart2D.Legend.SpanPercentage = 80;
            chart2D.Axis.Y.TickmarkStyle = AxisTickStyle.Smart;
            // The table is handed to the factory after the size, legend span and tick style are
            // set. The flag is true only for the Schwarzweiss setting.
            ChartFactory.chartBUEUGF(chart2D, dt, true, PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Schwarzweiss);


            return chart2D;

        }

        /// <summary>
        /// The first column's caption depends on whether the customer is liable to wage tax. Only
        /// the caption changes, since values are added by position.
        /// </summary>
        public static UltraChart setChartKrankengeld(BIOSzenario bioSzenario, Kunde kunde)
        {
            DataTable dt = new DataTable();
            if (!kunde.getInteressent().isLohnsteuerpflichtig())
                dt.Columns.Add("Nettoeinkommen", typeof(decimal));
            else
                dt.Columns.Add("Nettogehalt", typeof(decimal));
            dt.Columns.Add("gesetzliches Krankengeld", typeof(decimal));
            dt.Columns.Add("bestehende Krankentagegeldvorsorge", typeof(decimal));
            dt.Columns.Add("Versorgungslücke", typeof(decimal));

            decimal grvKTG;

            // When isEnabledGesetzlKrankengeldNetto is false, the net statutory sick pay is used;
            // otherwise the value entered for the current year is used.
            if (!bioSzenario.getKrankentagegeld().isEnabledGesetzlKrankengeldNetto())
            {
                grvKTG = bioSzenario.getKrankentagegeld().getGesetzlKrankengeldNetto();
            }
            else
            {
                grvKTG = bioSzenario.getKrankentagegeld().getGesetzlKrankengeldNettoAktuellesJahrEingegeben();
            }

            // Two rows with zero padding: the first carries only the known net income, the second
            // only the statutory sick pay, the existing cover and the gap, so each column of the
            // stacked chart shows one side of the comparison.
            dt.Rows.Add(bioSzenario.getKrankentagegeld().getNettolohnBekannt(), 0, 0, 0);
            dt.Rows.Add(0, grvKTG, bioSzenario.getKrankentagegeld().getBestehendeAbsicherung(), bioSzenario.getKrankentagegeld().getOffeneAbsicherung());

            // Size is set before the data and the palette flag are applied.
            CylinderStackColumnChart3DKrankentagegeld chart = new CylinderStackColumnChart3DKrankentagegeld();  
            chart.Width = 570;
            chart.Height = 300;
            chart.setData(dt);
            chart.setReportChart(PrintSettings.getInstance().getGrafikfarbe() == GraphicsColor.Reportformat);

            return chart;
        }
    }

}
