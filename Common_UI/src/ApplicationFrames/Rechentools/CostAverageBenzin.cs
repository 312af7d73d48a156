/*
 * Builds a twelve-row-style price table from the model, lets the user edit prices and the two
 * fixed inputs, and recomputes everything through berechnen after each edit. The model and the
 * bound DataTable are kept in step by index: row i of the table always stands for ausgaben.get(i).
 * berechnen reads inputs and prices into the model, asks it to compute, then writes the results
 * back into the table and the labels.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames.Rechentools
{
    /// <summary>
    /// Cost-average effect shown with the petrol formula: driver 1 fills up for a fixed amount each
    /// month, driver 2 a fixed number of litres. With the same monthly prices driver 1 gets the
    /// lower average price per litre, because he buys more when the price is low.
    /// </summary>
    public partial class CostAverageBenzin : UIDetailmasken
    {
        /// <summary>
        /// Example prices per litre, January to December; each can be overwritten in the table.
        /// </summary>
        private static readonly decimal[] BeispielPreise = { 1.45M, 1.52M, 1.60M, 1.48M, 1.39M, 1.55M, 1.62M, 1.50M, 1.42M, 1.58M, 1.47M, 1.53M };

        /// <summary>
        /// Computation model; the table only mirrors it for display and price entry.
        /// </summary>
        private readonly Ausgaben ausgaben = new Ausgaben();
        /// <summary>
        /// Data source of the grid; its PreisProLiter column is the only place where prices are
        /// edited.
        /// </summary>
        private readonly DataTable tabelle = new DataTable();
        /// <summary>
        /// Re-entrancy guard: berechnen writes into the bound table, and if that raises the grid's
        /// cell update event the nested call returns at once instead of recomputing again.
        /// </summary>
        private bool updating;

        public CostAverageBenzin()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            lblTitel.Text = "Cost-Average Effekt: Benzinformel";

            // BeispielPreise must have at least ausgaben.size() entries, or the indexing below
            // throws.
            ausgaben.SuspendEvents();
            for (int i = 0; i < ausgaben.size(); i++)
            {
                ausgaben.get(i).PreisProLiter = BeispielPreise[i];
            }
            ausgaben.ResumeEvents();
            // The inputs start from the model's own fixed values, so the first berechnen writes
            // the same values back.
            neAusgabenFahrer1.Value = ausgaben.AusgabenFixFahrerA;
            neLiterFahrer2.Value = ausgaben.LiterFixFahrerB;

            tabelle.Columns.Add("Monat", typeof(string));
            tabelle.Columns.Add("PreisProLiter", typeof(decimal));
            tabelle.Columns.Add("LiterFahrer1", typeof(decimal));
            tabelle.Columns.Add("AusgabenFahrer1", typeof(decimal));
            tabelle.Columns.Add("LiterFahrer2", typeof(decimal));
            tabelle.Columns.Add("AusgabenFahrer2", typeof(decimal));
            // Rows are added in enumeration order; berechnen later pairs row i with get(i), so
            // both orders must match.
            foreach (AusgabenFahrer monat in ausgaben)
            {
                // The four result columns start at zero and are filled by the berechnen call at
                // the end of the constructor.
                tabelle.Rows.Add(monat.Monat, monat.PreisProLiter, 0M, 0M, 0M, 0M);
            }
            // Binding must come before formatGrid, because the band's columns exist only once the
            // grid has a data source.
            gridAusgaben.DataSource = tabelle;
            formatGrid();
            berechnen();
        }

        /// <summary>
        /// Takes the fixed amounts and the prices of the table into the model, computes every month
        /// and shows the rows, the totals and each driver's average price per litre.
        /// </summary>
        private void berechnen()
        {
            if (updating)
            {
                return;
            }
            updating = true;
            try
            {
                ausgaben.SuspendEvents();
                ausgaben.AusgabenFixFahrerA = neAusgabenFahrer1.Value;
                ausgaben.LiterFixFahrerB = Convert.ToInt32(neLiterFahrer2.Value);
                for (int i = 0; i < ausgaben.size(); i++)
                {
                    decimal preis = Convert.ToDecimal(tabelle.Rows[i]["PreisProLiter"]);
                    // A price must be positive: litres are the amount divided by the price.
                    if (preis <= 0M)
                    {
                        // Falls back to the model's previous price and writes it into the cell, so
                        // the grid shows the value actually used; for example, entering -1.00 for
                        // a month restores the price it had before.
                        preis = ausgaben.get(i).PreisProLiter;
                        tabelle.Rows[i]["PreisProLiter"] = preis;
                    }
                    ausgaben.get(i).PreisProLiter = preis;
                }
                ausgaben.ResumeEvents();
                // Runs only after ResumeEvents, with every price and both fixed values already
                // set.
                ausgaben.BerechneAlleAusgaben();

                for (int i = 0; i < ausgaben.size(); i++)
                {
                    AusgabenFahrer monat = ausgaben.get(i);
                    tabelle.Rows[i]["LiterFahrer1"] = monat.LiterFahrer1;
                    tabelle.Rows[i]["AusgabenFahrer1"] = monat.AusgabenFahrer1;
                    tabelle.Rows[i]["LiterFahrer2"] = monat.LiterFahrer2;
                    tabelle.Rows[i]["AusgabenFahrer2"] = monat.AusgabenFahrer2;
                }

                lblSummeFahrer1.Text = string.Format("{0:N2} Liter für {1:C2}", ausgaben.SummeLiterFahrer1, ausgaben.SummeAusgabenFahrer1);
                lblSummeFahrer2.Text = string.Format("{0:N2} Liter für {1:C2}", ausgaben.SummeLiterFahrer2, ausgaben.SummeAusgabenFahrer2);
                lblDurchschnittFahrer1.Text = string.Format("{0:C3}", getDurchschnittspreis(ausgaben.SummeAusgabenFahrer1, ausgaben.SummeLiterFahrer1));
                lblDurchschnittFahrer2.Text = string.Format("{0:C3}", getDurchschnittspreis(ausgaben.SummeAusgabenFahrer2, ausgaben.SummeLiterFahrer2));
            }
            finally
            {
                updating = false;
            }
        }

        /// <summary>
        /// Zero litres yield 0 instead of a division by zero; otherwise the result is rounded to
        /// three decimals, e.g. 100 / 67 = 1.49253… gives 1.493.
        /// </summary>
        private static decimal getDurchschnittspreis(decimal summeAusgaben, decimal summeLiter)
        {
            return summeLiter == 0M ? 0M : Math.Round(summeAusgaben / summeLiter, 3);
        }

        private void formatGrid()
        {
            UltraGridBand band = gridAusgaben.DisplayLayout.Bands[0];
            // Only PreisProLiter stays editable; every other column is read-only because berechnen
            // overwrites it.
            band.Columns["Monat"].CellActivation = Activation.NoEdit;
            band.Columns["PreisProLiter"].Header.Caption = "Preis pro Liter";
            band.Columns["PreisProLiter"].Format = "C2";
            band.Columns["LiterFahrer1"].Header.Caption = "Liter Fahrer 1";
            band.Columns["LiterFahrer1"].Format = "N2";
            band.Columns["LiterFahrer1"].CellActivation = Activation.NoEdit;
            band.Columns["AusgabenFahrer1"].Header.Caption = "Ausgaben Fahrer 1";
            band.Columns["AusgabenFahrer1"].Format = "C2";
            band.Columns["AusgabenFahrer1"].CellActivation = Activation.NoEdit;
            band.Columns["LiterFahrer2"].Header.Caption = "Liter Fahrer 2";
            band.Columns["LiterFahrer2"].Format = "N2";
            band.Columns["LiterFahrer2"].CellActivation = Activation.NoEdit;
            band.Columns["AusgabenFahrer2"].Header.Caption = "Ausgaben Fahrer 2";
            band.Columns["AusgabenFahrer2"].Format = "C2";
            band.Columns["AusgabenFahrer2"].CellActivation = Activation.NoEdit;
            foreach (UltraGridColumn column in band.Columns)
            {
                // Six columns of 105 give 630 pixels, which fits the grid's width of 656.
                column.Width = 105;
                if (column.Key != "Monat")
                {
                    column.CellAppearance.TextHAlign = HAlign.Right;
                }
            }
        }

        private void eingabe_Validated(object sender, EventArgs e)
        {
            // Validated fires after the input has lost focus and passed validation, so the model
            // only sees a finished value.
            berechnen();
        }

        private void gridAusgaben_AfterCellUpdate(object sender, CellEventArgs e)
        {
            // Each edited price cell triggers a full recompute of all months and totals.
            berechnen();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // The form has no results to hand back, so closing is all this button does.
            Close();
        }
    }
}
