/*
 * Loan calculator form that reads principal, interest rate, term in years and payment interval,
 * computes a yearly repayment schedule and shows it as a grid and a stacked chart. Each input's
 * Validated event and the interval combo's ValueChanged event call fillGUI, which checks the
 * inputs, calls Darlehenrechner.berechneDarlehen and stores the schedule in
 * outputDarlehensrechner. fillGUI then converts the schedule to a DataTable for the grid and calls
 * updateChart, which reads the same field. chart1 is read by updateChart, so the constructor
 * creates the chart before its own call to fillGUI.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;

using ZaldeNor.Calc_Financial.Rechner;
using ZaldeNor.Calc_Financial.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base.Enums;
using Common_Base.Types.Chart.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using ChartingFactory.Interfaces.InputInterfaces;
using Common_UI.Components.Charting;


namespace Common_UI.ApplicationFrames.Rechentools
{
    public partial class Darlehen : UIDetailmasken
    {
        /// <summary>
        /// Last computed schedule. Only fillGUI assigns it, and only when the inputs pass its
        /// check; updateChart iterates it, so it must be assigned before updateChart runs.
        /// </summary>
        private IListJN<OutputDarlehensrechner> outputDarlehensrechner;

        /// <summary>
        /// Chart taken from chartingContainer1 and prepared by initializeChart; updateChart passes
        /// each new schedule to it.
        /// </summary>
        private IChartDarlehen chart1;

        public Darlehen()
        {
            // Order matters: the combo must hold a Zahlungsweise and chart1 must exist before the
            // final fillGUI call, which may reach updateChart.
            InitializeComponent();
            registerKeyEventHandler(this);
            // Results stay hidden until fillGUI finds a valid set of inputs.
            ultraTabControl1.Visible = false;
            initcbZahlungsweise();
            lblTitel.Text = "Darlehens-Rechner";
            initializeChart();
            fillGUI();
        }

        private void initializeChart()
        {
            chart1 = chartingContainer1.getChart<IChartDarlehen>();
            // setChart runs once here; later updates only call setData.
            chart1.setChart();
        }

        private void initcbZahlungsweise()
        {
            // Key holds the enum value and Value its display text, matching the designer's
            // ValueMember "Key" and DisplayMember "Value". So cbZahlungsweise.Value is the enum
            // itself, which fillGUI tests with "is Zahlungsweise". Entries appear in the order
            // they are added.
            KeyValuePairJN<Enum, string> p = new KeyValuePairJN<Enum, string>(Zahlungsweise.Jahreszahlung, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.Jahreszahlung).getText());
            bindingZahlungsweise.Add(p);
            p = new KeyValuePairJN<Enum, string>(Zahlungsweise.Quartal, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.Quartal).getText());
            bindingZahlungsweise.Add(p);
            p = new KeyValuePairJN<Enum, string>(Zahlungsweise.Monat, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.Monat).getText());
            bindingZahlungsweise.Add(p);
            p = new KeyValuePairJN<Enum, string>(Zahlungsweise.Tag, EnumTextPairProvider.getEnumTextPair(Zahlungsweise.Tag).getText());
            bindingZahlungsweise.Add(p);

            // Preselects the first entry (Jahreszahlung). This raises ValueChanged and so runs
            // fillGUI while the constructor is still inside initcbZahlungsweise.
            cbZahlungsweise.SelectedIndex = 0;
        }

        /// <summary>
         /// Method to fill the edit fields into the GUI.
         /// </summary>
        private void fillGUI()
        {
            // Interest may be zero, but term and principal must be positive and a payment interval
            // chosen (not typed text); otherwise the result tabs are hidden and the previous
            // schedule in outputDarlehensrechner is kept.
            if (Convert.ToDecimal(neZins.Value) >= 0 && Convert.ToInt32(nelaufzeit.Value) > 0 && Convert.ToDecimal(neKapital.Value) > 0 && cbZahlungsweise.Value is Zahlungsweise)
            {
                ultraTabControl1.Visible = true;
                // The interval is passed with the fixed intra-year method EffektivZins. The result
                // replaces the previous schedule and is reused by updateChart below.
                outputDarlehensrechner = Darlehenrechner.berechneDarlehen(Convert.ToDecimal(neKapital.Value), Convert.ToDecimal(neZins.Value), Convert.ToInt32(nelaufzeit.Value), (Zahlungsweise)cbZahlungsweise.Value, UnterjaehrigeVerzinsungsart.EffektivZins);
                DataTable tabelldarlehens =  ToDataTable(outputDarlehensrechner);
                ultraGrid1.DataSource = tabelldarlehens;

                // Column keys come from OutputDarlehensrechner property names through ToDataTable
                // and must match them exactly. VisiblePosition 0 to 4 orders the columns Jahr,
                // Restschuld, Tilgung, Zinsen, Annuität; columns not named here keep their default
                // layout.
                ultraGrid1.DisplayLayout.Bands[0].Columns["Jahr"].Width = 45;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Jahr"].CellAppearance.TextHAlign = HAlign.Center;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Jahr"].CellActivation = Activation.NoEdit;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Jahr"].Header.VisiblePosition = 0;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Restbuchwert"].Header.Caption = "Restschuld";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Restbuchwert"].Width = 119;
                // "C2" formats as currency with two decimals in the current culture, e.g. 1234.5
                // shows as 1.234,50 € under German culture.
                ultraGrid1.DisplayLayout.Bands[0].Columns["Restbuchwert"].Format = "C2";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Restbuchwert"].CellAppearance.TextHAlign = HAlign.Center;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Restbuchwert"].CellActivation = Activation.NoEdit;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Restbuchwert"].Header.VisiblePosition = 1;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Tilgung"].Header.Caption = "Tilgung p.a.";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Tilgung"].Width = 119;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Tilgung"].Format = "C2";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Tilgung"].CellAppearance.TextHAlign = HAlign.Center;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Tilgung"].CellActivation = Activation.NoEdit;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Tilgung"].Header.VisiblePosition = 2;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Zinsen"].Header.Caption = "Zinsen p.a.";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Zinsen"].Width = 119;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Zinsen"].Format = "C2";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Zinsen"].CellAppearance.TextHAlign = HAlign.Center;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Zinsen"].CellActivation = Activation.NoEdit;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Zinsen"].Header.VisiblePosition = 3;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Annuitaet"].Header.Caption = "Annuität p.a.";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Annuitaet"].Width = 119;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Annuitaet"].Format = "C2";
                ultraGrid1.DisplayLayout.Bands[0].Columns["Annuitaet"].CellAppearance.TextHAlign = HAlign.Center;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Annuitaet"].CellActivation = Activation.NoEdit;
                ultraGrid1.DisplayLayout.Bands[0].Columns["Annuitaet"].Header.VisiblePosition = 4;
                updateChart();
            }
            else
            {
                ultraTabControl1.Visible = false;
            }
            
        }

        /// <summary>
        /// converts an IList to a datatable
        /// </summary>
        /// <typeparam name="T">any type</typeparam>
        /// <param name="data">a list of an object</param>
        /// <returns>returns a datatable with the object as rows</returns>
        private DataTable ToDataTable<T>(IListJN<T> data)
        {
            // Builds one column per property of T, named and typed after the property, then one
            // row per list item. An empty list yields a table with columns but no rows.
            PropertyDescriptorCollection props = TypeDescriptor.GetProperties(typeof(T));
            DataTable table = new DataTable();
            for (int i = 0; i < props.Count; i++)
            {
                PropertyDescriptor prop = props[i];
                table.Columns.Add(prop.Name, prop.PropertyType);
            }
            // Rows.Add copies the array's values into the new row, so one array serves every item.
            object[] values = new object[props.Count];
            foreach (T item in data)
            {
                for (int i = 0; i < values.Length; i++)
                {
                    values[i] = props[i].GetValue(item);
                }
                table.Rows.Add(values);
            }
            return table;
        }

        /// <summary>
        /// One stacked column per year of the schedule: repayment and interest, which add up to
        /// the year's annuity.
        /// </summary>
        public void updateChart()
        {
            // Only repayment and interest per year are charted; remaining debt and annuity stay in
            // the grid.
            DataTable dt = new DataTable();
            dt.Columns.Add("Jahr", typeof(string));
            dt.Columns.Add("Tilgung", typeof(decimal));
            dt.Columns.Add("Zinsen", typeof(decimal));

            foreach (OutputDarlehensrechner l in outputDarlehensrechner)
            {
                // The year becomes text, e.g. 3 becomes "3", to match the string column.
                dt.Rows.Add(l.Jahr.ToString(), l.Tilgung, l.Zinsen);
            }

            chart1.setData(dt);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // btnAbbrechen is hidden by the designer, so this "Schließen" button is the form's
            // only closing button.
            Close();
        }

        /// <summary>
        /// Recalculation runs once focus leaves the field and validation succeeds, not on each
        /// keystroke.
        /// </summary>
        private void neKapital_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        private void neZins_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        private void nelaufzeit_Validated(object sender, EventArgs e)
        {
            fillGUI();
        }

        /// <summary>
        /// Wired to ValueChanged, not SelectedIndexChanged. The combo allows typed text, in which
        /// case Value is not a Zahlungsweise and fillGUI hides the results.
        /// </summary>
        private void cbZahlungsweise_SelectedIndexChanged(object sender, EventArgs e)
        {
            fillGUI(); 
        }
    }
}
