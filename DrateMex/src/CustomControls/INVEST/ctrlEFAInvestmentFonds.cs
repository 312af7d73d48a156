/*
 * Shows the selected investment funds in a two-level grid, grouped under recommendation headers
 * that carry share limits, and writes edited shares back to the investment model. setData stores
 * the model objects and calls fillGUI, which clears and refills the two tables of the bound data
 * set: header rows in DataTableFonds and fund rows in DataTableData, shown by the grid as its
 * outer and inner band. Grid events then colour the headers, flag group and grand totals that
 * break their limit, store edited percentages as fractions and open fund links. Two buttons build
 * query strings from the selected funds and open them externally. setData has to run before
 * fillGUI or any handler that reads investmentData.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Util;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvraRia.Util;
using Common_Base.Application;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Core.Util;
using Infragistics.Win;

namespace DrateMex.CustomControls.INVEST
{
    /// <summary>
    /// Grid control for the chosen funds and their shares. It raises its own events for row
    /// double-clicks and selection changes, and exposes the grid and its active row to the hosting
    /// screen.
    /// </summary>
    public class ctrlEFAInvestmentFonds : UIBasisControl
    {
        /// <summary>
        /// Id of the FENTATIA fund. fillGUI compares fund ids with it to give that fund the fixed
        /// FENTATIA recommendation, and btnFlipchart_Click compares with it to send that fund as a
        /// flag instead of an ISIN.
        /// </summary>
        private const string ID_FONDS_FENTATIA = "{4482C231-ED19-4f43-9A59-C14AF73BF51F}";

        /// <summary>
        /// Signature for doubleClickRowEvent, which passes the grid's active row at the time of the
        /// double-click.
        /// </summary>
        public delegate void DoubleClickRow(UltraGridRow row);
        /// <summary>
        /// Raised from ultraGrid2_DoubleClickRow, except when the active cell is in the share
        /// column.
        /// </summary>
        public event DoubleClickRow doubleClickRowEvent;

        public delegate void AfterSelectChange(SelectedCellsCollection selectedCellsCollection);
        /// <summary>
        /// Raised from ultraGrid2_AfterSelectChange with the grid's currently selected cells. It is
        /// not raised when no handler is attached.
        /// </summary>
        public event AfterSelectChange afterSelectChangeEvent;

        /// <summary>
        /// Model objects and flags stored by setData. They are null or false until setData runs,
        /// and fillGUI, AfterCellUpdate and both link buttons dereference investmentData.
        /// </summary>
        private InvestmentData investmentData;
        private InvestmentFragen investmentFragen;
        private DateTimeJN versicherungsbeginn;
        private bool isStandalone;
        /// <summary>
        /// Pension data checked in non-standalone mode. A null value leaves the FENTATIA group
        /// hidden.
        /// </summary>
        private Common_Core.Model.SzenarioDaten.VersorgungswegRente rente;
        bool isEBT;

        /// <summary>
        /// Holds the designer components and is disposed in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid2;
        /// <summary>
        /// Binding source over dataSet_FendeDors. The grid binds to its DataTableFonds member, so
        /// the header table forms the outer band and related fund rows form the inner band.
        /// </summary>
        private System.Windows.Forms.BindingSource dataSetFendeDorsBindingSource;
        private DataSet_FendeDors dataSet_FendeDors;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraButton btnFlipchart;
        private Infragistics.Win.Misc.UltraButton btnPortfolio;
        private Infragistics.Win.Misc.UltraPanel pnlLegende;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label8;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.Misc.UltraLabel label10;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Common_UI.ButtonControls.InfoButton btnInfo;
        private Common_UI.ButtonControls.InfoButton infoFlipchart;

        public ctrlEFAInvestmentFonds()
        {
            //
            // Required for Windows.Forms Class Composition Designer support
            //
            this.InitializeComponent();

            AppContextProvider.getApplicationContext();
        }

        /// <summary>
        /// isErgebnis is not stored. It only decides, once, whether the share column is locked
        /// after this fill.
        /// </summary>
        public void setData(InvestmentData investmentData, InvestmentFragen investmentFragen, DateTimeJN versicherungsbeginn, bool isStandalone, bool isErgebnis, Common_Core.Model.SzenarioDaten.VersorgungswegRente rente, bool isEBT)
        {
            this.investmentData = investmentData;
            this.investmentFragen = investmentFragen;
            this.versicherungsbeginn = versicherungsbeginn;
            this.isStandalone = isStandalone;
            this.rente = rente;
            this.isEBT = isEBT;

            if (isEBT)
            {
                // EBT always runs in standalone mode, whatever the caller passed.
                this.isStandalone = true;
            }
            fillGUI();

            if (isErgebnis)
            {
                // In the result view the share column of the fund band becomes read-only. This is
                // set after fillGUI, so it applies to the rows just built.
                ultraGrid2.DisplayLayout.Bands[1].Columns["Anteil"].CellActivation = Activation.NoEdit;
            }
        }

        /// <summary>
        /// Rebuilds both tables from the stored model objects. Header rows are added first, so that
        /// fund rows added afterwards find a parent group.
        /// </summary>
        public override void fillGUI()
        {
            // Only the header table is cleared here. The fund table is cleared just before its own
            // refill further down.
            this.dataSet_FendeDors.DataTableFonds.Clear();


            // Stays false when no product is chosen yet, when rente is null, or for the one-off
            // contribution case below.
            bool isFENTATIAEmpfehlungAngezeigt = false;
            if (isStandalone)
            {
                // Standalone mode, which setData also forces for EBT, takes the FENTATIA group only
                // from the data's FENTATIA setting. The other branch decides from the product choice
                // and the pension's FENTATIA share.
                isFENTATIAEmpfehlungAngezeigt = investmentData.isFENTATIAVorgabe();
            }
            else
            {
                //solange noch nicht ausgewählt
                if (investmentData.getProduktauswahl() == Produktauswahl.NICHTGEWAEHLT)
                {
                    //gar nichts
                }
                else if (rente != null)
                {
                    // A one-off contribution with this product choice shows no FENTATIA group, even
                    // when the pension has a FENTATIA share.
                    if (investmentData.getProduktauswahl() == Produktauswahl.GNP && rente.getBeitragsvariante() == Beitragsvariante.EINMAL)
                    {

                    }
                    else if (rente.getAnteilFENTATIAFonds() > 0)
                    {
                        isFENTATIAEmpfehlungAngezeigt = true;
                    }
                }
            }

            // Enabled only when the model's share sum is exactly 1, the fraction form of a 100 %
            // total. For example, shares of 0.6 and 0.4 enable the button, while 0.6 and 0.3
            // disable it. This is only re-checked when fillGUI runs.
            this.btnPortfolio.Enabled = investmentData.getSummeAnteileSelectedFonds() == 1;

            // Each row here is a group header in the outer band. The fund rows added below attach
            // to these through the Empfehlung relation, so a fund whose recommendation has no
            // header row here has no group to show under.
            DataRow dataRow = this.dataSet_FendeDors.DataTableFonds.NewRow();
            // The row taken above is used for FENTATIA only when that group is shown. Otherwise
            // the same unused row carries the first group of the next block.
            if (isFENTATIAEmpfehlungAngezeigt)
            {
                //FENTATIA
                dataRow["Empfehlung"] = Empfehlung.UWPFOND;
                dataRow["EmpfehlungText"] = EnumTextPairProvider.getEnumTextPair(Empfehlung.UWPFOND).getText();
                this.dataSet_FendeDors.DataTableFonds.Rows.Add(dataRow);
                // A fresh row is taken after each Add, because an added DataRow is already part of
                // the table and cannot hold the next group.
                dataRow = this.dataSet_FendeDors.DataTableFonds.NewRow();
            }

            // A neutral investor type gets one neutral group. Any other type gets four groups,
            // ordered from open through dynamic and balanced to protective.
            if (investmentFragen.getAnlegertyp(false, this.versicherungsbeginn) != Anlegertyp.NONE)
            {
                // The header text is "Investment " followed by the enum's display text. Only the
                // FENTATIA header is shown without that prefix.
                dataRow["Empfehlung"] = Empfehlung.PROZENT100;
                dataRow["EmpfehlungText"] = "Investment " + EnumTextPairProvider.getEnumTextPair(Empfehlung.PROZENT100).getText();
                this.dataSet_FendeDors.DataTableFonds.Rows.Add(dataRow);
                dataRow = this.dataSet_FendeDors.DataTableFonds.NewRow();

                dataRow["Empfehlung"] = Empfehlung.PROZENT70;
                dataRow["EmpfehlungText"] = "Investment " + EnumTextPairProvider.getEnumTextPair(Empfehlung.PROZENT70).getText();
                this.dataSet_FendeDors.DataTableFonds.Rows.Add(dataRow);
                dataRow = this.dataSet_FendeDors.DataTableFonds.NewRow();


                dataRow["Empfehlung"] = Empfehlung.PROZENT50;
                dataRow["EmpfehlungText"] = "Investment " + EnumTextPairProvider.getEnumTextPair(Empfehlung.PROZENT50).getText();
                this.dataSet_FendeDors.DataTableFonds.Rows.Add(dataRow);
                dataRow = this.dataSet_FendeDors.DataTableFonds.NewRow();

                dataRow["Empfehlung"] = Empfehlung.PROZENT20;
                dataRow["EmpfehlungText"] = "Investment " + EnumTextPairProvider.getEnumTextPair(Empfehlung.PROZENT20).getText();
                this.dataSet_FendeDors.DataTableFonds.Rows.Add(dataRow);
            }
            else
            {
                // This replaces the row taken from the table above without adding that row.
                dataRow = this.dataSet_FendeDors.DataTableFonds.NewRow();
                dataRow["Empfehlung"] = Empfehlung.PROZENT0;
                dataRow["EmpfehlungText"] = "Investment " + EnumTextPairProvider.getEnumTextPair(Empfehlung.PROZENT0).getText();
                this.dataSet_FendeDors.DataTableFonds.Rows.Add(dataRow);
            }

            // The legend with the 20/50/70/100 % limits is shown only when all questions are
            // answered or an individual investor type is set.
            pnlLegende.Visible = investmentFragen.isAlleFragenBeantwortet(false) || investmentFragen.getAnlegertypIndividuell() != null;



            this.dataSet_FendeDors.DataTableData.Clear();
            // One fund row is added for each selected fund, in the order the model returns them.
            foreach (InvestmentFond investmentFond in investmentData.getFondsSelected())
            {
                // Catalogue data such as the name, ISIN, URL and flags comes from this lookup by
                // id. The share comes from the selected fund entry.
                FendeDor fond = investmentData.getFendeDorById(investmentFond.getId());

                dataRow = this.dataSet_FendeDors.DataTableData.NewRow();

                string name = fond.getName();
                // The FENTATIA fund gets the fixed FENTATIA recommendation and so lands under the FENTATIA group
                // row, if that row was added above. Other funds are grouped by the recommendation
                // for their risk class.
                if (investmentFond.getId() == ID_FONDS_FENTATIA)
                {
                    dataRow["Empfehlung"] = Empfehlung.UWPFOND;
                }
                else
                {
                    Empfehlung empfehlung = investmentFragen.getEmpfehlung(fond.getRisikoklasse(), false, this.versicherungsbeginn, isEBT);
                    dataRow["Empfehlung"] = empfehlung;
                    dataRow["Name"] = fond.getName();
                }
                // This overwrites the name set in the branch above, so every row, FENTATIA included,
                // gets the fund's name.
                dataRow["Name"] = name;
                // Shares are stored as fractions and shown as percent: a share of 0.25 becomes 25
                // here and shows as "25%" through the column format.
                dataRow["Anteil"] = investmentFond.getAnteil() * 100;
                // The Id is stored in a hidden column. AfterCellUpdate reads it to find the model
                // fund whose share was edited.
                dataRow["Id"] = investmentFond.getId();
                // The ISIN is added to the info link only when it is present and the fund is
                // marked for use in the info link. Otherwise the plain URL is used.
                if (string.IsNullOrEmpty(fond.getIsin()) || !fond.isUseInInfo())
                {
                    dataRow["Info"] = fond.getUrl();
                }
                else
                {
                    dataRow["Info"] = fond.getUrl() + "?isin=" + fond.getIsin();
                }
                this.dataSet_FendeDors.DataTableData.Rows.Add(dataRow);
            }
        }

        /// <summary>
        /// Runs for every row in both bands when the grid binds or refreshes them. Header rows get
        /// their group colour, and fund rows get edit locking and the chart icon.
        /// </summary>
        private void ultraGrid2_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Every row is expanded while it is initialised, so the fund rows stay visible under
            // their group after each refill.
            ultraGrid2.Rows.ExpandAll(true);

            // Header rows are coloured by their Empfehlung value. The colours match the legend
            // labels: the "bis 20%" label uses 98,182,240, "bis 50%" uses 0,120,187, "bis 70%"
            // uses 0,70,255 and "bis 100%" uses 37,82,130. The Empfehlung column is disabled, so
            // its disabled colours are set to the group colour and it blends with the text cell.
            if (e.Row.Band.Key == "DataTableFonds")
            {
                Empfehlung empfehlung = (Empfehlung)e.Row.Cells["Empfehlung"].Value;
                switch (empfehlung)
                {
                    case Empfehlung.UWPFOND:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(139, 13, 25); //Dunkelrot
                        e.Row.Cells["Empfehlung"].Appearance.BackColorDisabled = Color.FromArgb(139, 13, 25); //Dunkelrot
                        e.Row.Cells["Empfehlung"].Appearance.ForeColorDisabled = Color.FromArgb(139, 13, 25); //Dunkelrot
                        break;
                    case Empfehlung.PROZENT20:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(98, 182, 240); //Hellblau
                        e.Row.Cells["Empfehlung"].Appearance.BackColorDisabled = Color.FromArgb(98, 182, 240); //Hellblau
                        e.Row.Cells["Empfehlung"].Appearance.ForeColorDisabled = Color.FromArgb(98, 182, 240); //Hellblau
                        break;
                    case Empfehlung.PROZENT50:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(0, 120, 187); //Blau
                        e.Row.Cells["Empfehlung"].Appearance.BackColorDisabled = Color.FromArgb(0, 120, 187); //Blau
                        e.Row.Cells["Empfehlung"].Appearance.ForeColorDisabled = Color.FromArgb(0, 120, 187); //Blau
                        break;
                    case Empfehlung.PROZENT70:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(0, 70, 255); //Dunkelblau
                        e.Row.Cells["Empfehlung"].Appearance.BackColorDisabled = Color.FromArgb(0, 70, 255); //Dunkelblau
                        e.Row.Cells["Empfehlung"].Appearance.ForeColorDisabled = Color.FromArgb(0, 70, 255); //Dunkelblau
                        break;
                    case Empfehlung.PROZENT0:
                    case Empfehlung.PROZENT100:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(37, 82, 130);
                        e.Row.Cells["Empfehlung"].Appearance.BackColorDisabled = Color.FromArgb(37, 82, 130);
                        e.Row.Cells["Empfehlung"].Appearance.ForeColorDisabled = Color.FromArgb(37, 82, 130);
                        break;
                }
            }
            // The inner band's key is the relation name, so this block runs only for fund rows.
            if (e.Row.Band.Key == "DataTableFonds_DataTableData")
            {

                // FENTATIA shares cannot be edited in the grid.
                if (e.Row.Cells["Empfehlung"].Value != null && (Empfehlung)e.Row.Cells["Empfehlung"].Value == Empfehlung.UWPFOND)
                {
                    e.Row.Cells["Anteil"].Activation = Activation.NoEdit; //schreibgeschützt setzen
                }

                // The cell's value stays the link that ClickCell opens. The cell shows a chart
                // icon and a tooltip over it.
                e.Row.Cells["Info"].Appearance.ForeColor = Color.White;
                e.Row.Cells["Info"].Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
                e.Row.Cells["Info"].Appearance.ForegroundAlpha = Alpha.Opaque;
                e.Row.Cells["Info"].ToolTipText = "MultiChart öffnen";
            }
        }

        private void ultraGrid2_ClickCell(object sender, ClickCellEventArgs e)
        {
            // Only the Info column opens anything. Its text is the URL that fillGUI built, with or
            // without the ISIN parameter.
            if (e.Cell.Column.Key == "Info")
            {
                ExternProzessStarter.openLink(e.Cell.Text);
            }
        }

        public UltraGridRow getActiveRow()
        {
            // The grid's active row, which may be a header row or a fund row.
            return ultraGrid2.ActiveRow;
        }

        /// <summary>
        /// Recolours totals whenever a summary changes, for example after a share edit. Totals of
        /// the outer band are checked against exactly 100. Totals of each inner group are checked
        /// against that group's upper limit.
        /// </summary>
        private void ultraGrid2_SummaryValueChanged(object sender, SummaryValueChangedEventArgs e)
        {
            if (e.SummaryValue.ParentRows.Band.Key == "DataTableFonds")
            {
                // Unlike the group check, the grand total is flagged whenever it differs from 100,
                // so a total of 95 is as red as 105. Summaries[1] is the percentage sum;
                // Summaries[0] only shows the caption text.
                if ((decimal)e.SummaryValue.Value != 100)
                {
                    e.SummaryValue.ParentRows.Band.Summaries[1].Appearance.ForeColor = Color.FromArgb(212, 30, 29);
                }
                else
                {
                    e.SummaryValue.ParentRows.Band.Summaries[1].Appearance.ForeColor = Color.White;
                }
            }

            if (e.SummaryValue.ParentRows.Band.Key == "DataTableFonds_DataTableData")
            {
                // The limit for a group comes from the Empfehlung of the parent row in the outer
                // band, not from the fund rows themselves.
                Empfehlung empfehlung = (Empfehlung)e.SummaryValue.ParentRows.ParentRow.Cells["Empfehlung"].Value;
                // Starts at 100, so any recommendation not listed in the switch is checked against
                // the full total.
                decimal prozent = 100;
                switch (empfehlung)
                {
                    case Empfehlung.UWPFOND:
                    case Empfehlung.PROZENT0:
                    case Empfehlung.PROZENT100:
                        prozent = 100;
                        break;
                    case Empfehlung.PROZENT20:
                        prozent = 20;
                        break;
                    case Empfehlung.PROZENT50:
                        prozent = 50;
                        break;
                    case Empfehlung.PROZENT70:
                        prozent = 70;
                        break;
                }

                // A group is flagged only when its sum is above the limit, so exactly 20, 50 or 70
                // stays white. FENTATIA, neutral and open groups use 100 and turn red only above the
                // full total.
                if ((decimal)e.SummaryValue.Value > prozent)
                {
                    e.SummaryValue.Appearance.ForeColor = Color.FromArgb(212, 30, 29);
                }
                else
                {
                    e.SummaryValue.Appearance.ForeColor = Color.White;
                }
            }
        }

        /// <summary>
        /// Writes an edited share back to the model after the grid commits it.
        /// </summary>
        private void ultraGrid2_AfterCellUpdate(object sender, CellEventArgs e)
        {
            if (e.Cell.Band.Key == "DataTableFonds_DataTableData")
            {
                // Every selected fund is checked against the edited row's Id, so the loop does not
                // stop at the first match.
                foreach (InvestmentFond investmentFond in investmentData.getFondsSelected())
                {
                    if (investmentFond.getId() == (string)e.Cell.Row.Cells["Id"].Value)
                    {
                        // The grid shows shares as whole percent while the model keeps fractions,
                        // so an entry of 35 is stored as 0.35. Every selected fund with the same
                        // Id gets the new share.
                        investmentFond.setAnteil(((decimal)e.Cell.Value) / 100);
                    }
                }
            }
            // This runs for every cell update, including the outer band, so listeners refresh even
            // when no share changed.
            base.fireUpdateGUI();
        }

        private void ultraGrid2_CellDataError(object sender, CellDataErrorEventArgs e)
        {
            // Reads the grid's active cell rather than the cell in the event arguments. The check
            // assumes the failing value belongs to the cell being edited.
            UltraGridCell activeCell = ultraGrid2.ActiveCell;
            if (activeCell.Column.Key == "Anteil")
            {
                // The limits come from the column settings of 5 and 100. The message texts repeat
                // those numbers, so both have to change together.
                decimal minValue = Convert.ToDecimal(activeCell.Column.MinValue);
                decimal maxValue = Convert.ToDecimal(activeCell.Column.MaxValue);
                // A cleared cell counts as a share of 0, so it gets the message on the minimum.
                decimal anteil = string.IsNullOrWhiteSpace(activeCell.Text) ? 0 : Convert.ToDecimal(activeCell.Text);
                if (anteil < minValue)
                {
                    CustomMessageBox customMessageBox = new CustomMessageBox("Der Anteil muss mindestens 5% betragen.", "Hinweis");
                    customMessageBox.ShowDialog();
                    // The cell falls back to its old value and the grid's own error dialog is
                    // suppressed, so the user only sees this message.
                    e.RestoreOriginalValue = true;
                    e.RaiseErrorEvent = false;
                }
                // This is checked separately from the minimum, but a single value can trigger at
                // most one of the two messages.
                if (anteil > maxValue)
                {
                    CustomMessageBox customMessageBox = new CustomMessageBox("Der Anteil darf 100 % nicht übersteigen.", "Hinweis");
                    customMessageBox.ShowDialog();
                    e.RestoreOriginalValue = true;
                    e.RaiseErrorEvent = false;
                }
            }
        }

        private void btnInfo_Click(object sender, EventArgs e)
        {
            // Opens the info box from the base class for the portfolio generator entry.
            openInfoBox("InfoInvestmentPLANERPortfoliogenerator", "Portfolio-Generator", "Portfolio-Generator");
        }

        private void ultraGrid2_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter leaves edit mode, which commits the typed share. This can then raise
            // CellDataError or AfterCellUpdate.
            if (e.KeyCode == Keys.Enter)
            {
                ultraGrid2.PerformAction(UltraGridAction.ExitEditMode);
            }
        }

        /// <summary>
        /// Besides raising doubleClickRowEvent, this toggles the active row: an expanded row
        /// collapses with its children, and a collapsed one expands fully.
        /// </summary>
        private void ultraGrid2_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            UltraGridRow activeRow = ultraGrid2.ActiveRow;

            // The event is not raised when the share column is double-clicked, so editing a share
            // does not also trigger the row action. Expanding or collapsing happens either way.
            if (doubleClickRowEvent != null && !ultraGrid2.ActiveCell.Column.Key.Equals("Anteil"))
            {
                doubleClickRowEvent(activeRow);
            }

            if (activeRow.Expanded)
            {
                activeRow.CollapseAll();
            }
            else
            {
                activeRow.ExpandAll();
            }

        }

        /// <summary>
        /// Gives callers direct access to the grid, including its bands and selection.
        /// </summary>
        public UltraGrid getGrid()
        {
            return ultraGrid2;
        }

        private void ultraGrid2_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            if (afterSelectChangeEvent != null)
            {
                afterSelectChangeEvent(ultraGrid2.Selected.Cells);
            }
        }

        /// <summary>
        /// Builds a query with one ISIN and one percentage per qualifying fund and opens it. With
        /// no qualifying fund, the bare base address is opened.
        /// </summary>
        private void btnPortfolio_Click(object sender, EventArgs e)
        {
            // Base address. The fund parameters are appended to it in the loop below.
            String portfolioUrl = "https://portfolio.fondsdaten.example/Portfolio/portfoliogenerator.php";

            int cnt = 0;
            foreach (InvestmentFond investmentFond in investmentData.getFondsSelected())
            {
                FendeDor fond = investmentData.getFendeDorById(investmentFond.getId());
                // Only funds that have an ISIN and are marked for the portfolio go into the link,
                // so the link can carry fewer funds than are selected.
                if (!string.IsNullOrEmpty(fond.getIsin()) && fond.isUseInPortfolio())
                {
                    String pattern = "?";
                    // The first parameter starts the query with "?" and later ones are joined with
                    // "&". The index in data[n] counts only the funds included.
                    if (cnt > 0)
                    {
                        pattern = "&";
                    }

                    // The culture is copied so the decimal point can be changed without touching
                    // the current culture. A share of 0.125 is sent as pc=12.5 whatever the user's
                    // locale.
                    System.Globalization.CultureInfo culture = new System.Globalization.CultureInfo(System.Globalization.CultureInfo.CurrentCulture.ToString());
                    System.Globalization.NumberFormatInfo formatInfo = culture.NumberFormat;
                    formatInfo.NumberDecimalSeparator = ".";

                    // For example, two funds with shares 0.6 and 0.4 append
                    // "?data[0][isin]=…&data[0][pc]=60.0&data[1][isin]=…&data[1][pc]=40.0". The N1
                    // format always gives one decimal place.
                    portfolioUrl += pattern + "data[" + cnt + "][isin]=" + fond.getIsin() + "&data[" + cnt + "][pc]=" + (investmentFond.getAnteil() * 100).ToString("N1", culture);
                    cnt++;
                }
            }

            ExternProzessStarter.openLink(portfolioUrl);
        }

        /// <summary>
        /// Builds a fund overview query from the selected funds' ISINs and opens it. The FENTATIA
        /// fund is sent as a separate flag at the end.
        /// </summary>
        private void btnFlipchart_Click(object sender, EventArgs e)
        {
            String flipchartUrl = "https://factsheets.fondsdaten.example/product/brochure";

            int cnt = 0;
            bool hasFENTATIA = false;
            foreach (InvestmentFond investmentFond in investmentData.getFondsSelected())
            {
                FendeDor fond = investmentData.getFendeDorById(investmentFond.getId());

                // The FENTATIA fund is never listed by ISIN. It is sent once as the fentatia=true flag
                // instead.
                if (fond.getId() == ID_FONDS_FENTATIA)
                {
                    hasFENTATIA = true;
                }
                else  if (!string.IsNullOrEmpty(fond.getIsin()) || fond.isUseInFlipChart())
                {
                    String pattern = "?";
                    if (cnt > 0)
                    {
                        pattern = "&";
                    }

                    // The alternative ISIN is used when present. Otherwise the fund's real ISIN is
                    // sent.
                    string isin = fond.getIsinFake();

                    if (string.IsNullOrEmpty(isin))
                    {
                        isin = fond.getIsin();
                    }

                    // For example, two listed funds give "?isins[0]=A&isins[1]=B", and a selected
                    // FENTATIA fund then adds "&fentatia=true".
                    flipchartUrl += pattern + "isins[" + cnt + "]=" + isin;

                    cnt++;
                }
            }

            if(hasFENTATIA)
            {
                // If only the FENTATIA fund was selected, no parameter came before this flag, so it has
                // to start the query itself.
                if (cnt == 0)
                {
                    flipchartUrl += "?fentatia=true";
                }
                else
                {
                    flipchartUrl += "&fentatia=true";
                }
            }

            ExternProzessStarter.openLink(flipchartUrl);
        }

        private void infoFlipchart_Click(object sender, EventArgs e)
        {
            // Opens the info box from the base class for the fund overview entry.
            openInfoBox("InfoInvestmentPLANERFondsFlipchart", "Fondsübersicht", "Fondsübersicht");
        }

        /// <summary>
        /// Disposes the designer container when disposing from code, then lets the base class
        /// release the rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Builds the layout. The outer band "DataTableFonds" shows the group text and a grand
        /// total, and the inner band "DataTableFonds_DataTableData" shows name, share, a hidden Id
        /// and the Info link. The share column's MinValue of 5 and MaxValue of 100 are what
        /// CellDataError reads, and its "{double:3.0}" mask allows whole numbers only. Each band's
        /// Summaries[1] sums Anteil and shows it as "{0:0'%}", which SummaryValueChanged recolours.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("DataTableFonds", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Empfehlung");
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EmpfehlungText");
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DataTableFonds_DataTableData");
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings1 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Formula, null, "EmpfehlungText", 1, true, "DataTableFonds", 0, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "EmpfehlungText", 1, true);
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings2 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Sum, null, "Anteil", 2, true, "DataTableFonds_DataTableData", 1, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "Empfehlung", 0, true);
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("DataTableFonds_DataTableData", 0);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Empfehlung");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Name");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Anteil");
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Id");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Info");
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings3 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Formula, null, null, -1, false, null, -1, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "Name", 1, true);
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings4 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Sum, null, "Anteil", 2, true, "DataTableFonds_DataTableData", 1, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "Anteil", 2, true);
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            this.dataSetFendeDorsBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dataSet_FendeDors = new DataSet_FendeDors();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoFlipchart = new Common_UI.ButtonControls.InfoButton();
            this.btnInfo = new Common_UI.ButtonControls.InfoButton();
            this.pnlLegende = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.label10 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnFlipchart = new Infragistics.Win.Misc.UltraButton();
            this.btnPortfolio = new Infragistics.Win.Misc.UltraButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraGrid2 = new Infragistics.Win.UltraWinGrid.UltraGrid();
            ((System.ComponentModel.ISupportInitialize)(this.dataSetFendeDorsBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSet_FendeDors)).BeginInit();
            this.groupBox3.SuspendLayout();
            this.pnlLegende.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid2)).BeginInit();
            this.SuspendLayout();
            // 
            // dataSetFendeDorsBindingSource
            // 
            this.dataSetFendeDorsBindingSource.DataSource = this.dataSet_FendeDors;
            this.dataSetFendeDorsBindingSource.Position = 0;
            // 
            // dataSet_FendeDors
            // 
            this.dataSet_FendeDors.DataSetName = "DataSet_FendeDors";
            this.dataSet_FendeDors.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.infoFlipchart);
            this.groupBox3.Controls.Add(this.btnInfo);
            this.groupBox3.Controls.Add(this.pnlLegende);
            this.groupBox3.Controls.Add(this.btnFlipchart);
            this.groupBox3.Controls.Add(this.btnPortfolio);
            this.groupBox3.Controls.Add(this.label2);
            this.groupBox3.Controls.Add(this.label1);
            this.groupBox3.Controls.Add(this.ultraGrid2);
            this.groupBox3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox3.Location = new System.Drawing.Point(0, 0);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(388, 432);
            this.groupBox3.TabIndex = 5;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "ausgewählte Fonds";
            // 
            // infoFlipchart
            // 
            this.infoFlipchart.BackColor = System.Drawing.Color.Red;
            this.infoFlipchart.ForeColor = System.Drawing.Color.Red;
            this.infoFlipchart.Location = new System.Drawing.Point(188, 299);
            this.infoFlipchart.Name = "infoFlipchart";
            this.infoFlipchart.Size = new System.Drawing.Size(22, 22);
            this.infoFlipchart.TabIndex = 55;
            this.infoFlipchart.TabStop = false;
            this.infoFlipchart.Tag = "infoButton";
            this.infoFlipchart.Click += new System.EventHandler(this.infoFlipchart_Click);
            // 
            // btnInfo
            // 
            this.btnInfo.BackColor = System.Drawing.Color.Red;
            this.btnInfo.ForeColor = System.Drawing.Color.Red;
            this.btnInfo.Location = new System.Drawing.Point(188, 270);
            this.btnInfo.Name = "btnInfo";
            this.btnInfo.Size = new System.Drawing.Size(22, 22);
            this.btnInfo.TabIndex = 48;
            this.btnInfo.TabStop = false;
            this.btnInfo.Tag = "infoButton";
            this.btnInfo.Click += new System.EventHandler(this.btnInfo_Click);
            // 
            // pnlLegende
            // 
            this.pnlLegende.ClientArea.Controls.Add(this.label7);
            this.pnlLegende.ClientArea.Controls.Add(this.label8);
            this.pnlLegende.ClientArea.Controls.Add(this.label9);
            this.pnlLegende.ClientArea.Controls.Add(this.label10);
            this.pnlLegende.ClientArea.Controls.Add(this.label5);
            this.pnlLegende.ClientArea.Controls.Add(this.label6);
            this.pnlLegende.ClientArea.Controls.Add(this.label4);
            this.pnlLegende.ClientArea.Controls.Add(this.label3);
            this.pnlLegende.Location = new System.Drawing.Point(3, 324);
            this.pnlLegende.Name = "pnlLegende";
            this.pnlLegende.Size = new System.Drawing.Size(383, 105);
            this.pnlLegende.TabIndex = 54;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(65, 78);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(315, 22);
            this.label7.TabIndex = 61;
            this.label7.Text = "Die Summe dieser Fonds sollte 20 % nicht übersteigen.";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(65, 52);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(315, 22);
            this.label8.TabIndex = 60;
            this.label8.Text = "Die Summe dieser Fonds sollte 50 % nicht übersteigen.";
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(65, 26);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(315, 22);
            this.label9.TabIndex = 59;
            this.label9.Text = "Die Summe dieser Fonds sollte 70 % nicht übersteigen. ";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(65, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(315, 22);
            this.label10.TabIndex = 58;
            this.label10.Text = "Die Summe aller Fonds kann bis zu 100 % betragen.";
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.FromArgb(98, 182, 240);
            this.label5.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.White;
            this.label5.Location = new System.Drawing.Point(0, 78);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(63, 22);
            this.label5.TabIndex = 57;
            this.label5.Tag = "ignore";
            this.label5.Text = "bis 20%";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.FromArgb(0, 120, 187);
            this.label6.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.White;
            this.label6.Location = new System.Drawing.Point(0, 52);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(63, 22);
            this.label6.TabIndex = 56;
            this.label6.Tag = "ignore";
            this.label6.Text = "bis 50%";
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.FromArgb(0, 70, 255);
            this.label4.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.White;
            this.label4.Location = new System.Drawing.Point(0, 26);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(63, 22);
            this.label4.TabIndex = 55;
            this.label4.Tag = "ignore";
            this.label4.Text = "bis 70%";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.FromArgb(37, 82, 130);
            this.label3.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.White;
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(63, 22);
            this.label3.TabIndex = 54;
            this.label3.Tag = "ignore";
            this.label3.Text = "bis 100%";
            // 
            // btnFlipchart
            // 
            this.btnFlipchart.BackColor = System.Drawing.Color.White;
            this.btnFlipchart.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnFlipchart.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnFlipchart.ForeColor = System.Drawing.Color.Black;
            this.btnFlipchart.Location = new System.Drawing.Point(213, 297);
            this.btnFlipchart.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnFlipchart.Name = "btnFlipchart";
            this.btnFlipchart.Size = new System.Drawing.Size(166, 25);
            this.btnFlipchart.TabIndex = 2;
            this.btnFlipchart.Tag = "buttonDefault";
            this.btnFlipchart.Text = "Fondsübersicht";
            this.btnFlipchart.Click += new System.EventHandler(this.btnFlipchart_Click);
            // 
            // btnPortfolio
            // 
            this.btnPortfolio.BackColor = System.Drawing.Color.White;
            this.btnPortfolio.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnPortfolio.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnPortfolio.ForeColor = System.Drawing.Color.Black;
            this.btnPortfolio.Location = new System.Drawing.Point(213, 268);
            this.btnPortfolio.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnPortfolio.Name = "btnPortfolio";
            this.btnPortfolio.Size = new System.Drawing.Size(166, 25);
            this.btnPortfolio.TabIndex = 1;
            this.btnPortfolio.Tag = "buttonDefault";
            this.btnPortfolio.Text = "Portfolio-Generator";
            this.btnPortfolio.Click += new System.EventHandler(this.btnPortfolio_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 297);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(179, 22);
            this.label2.TabIndex = 2;
            this.label2.Text = "Details zu den Fonds";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 268);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(179, 25);
            this.label1.TabIndex = 1;
            this.label1.Text = "Wertentwicklung simulieren";
            // 
            // ultraGrid2
            // 
            this.ultraGrid2.DataMember = "DataTableFonds";
            this.ultraGrid2.DataSource = this.dataSetFendeDorsBindingSource;
            ultraGridBand1.ColHeadersVisible = false;
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
            appearance1.BackColor = System.Drawing.Color.White;
            appearance1.BackColorDisabled = System.Drawing.Color.White;
            appearance1.BackColorDisabled2 = System.Drawing.Color.White;
            appearance1.ForeColor = System.Drawing.Color.White;
            ultraGridColumn1.CellAppearance = appearance1;
            ultraGridColumn1.Header.VisiblePosition = 1;
            ultraGridColumn1.Width = 79;
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance2.FontData.BoldAsString = "True";
            appearance2.ForeColor = System.Drawing.Color.White;
            ultraGridColumn2.CellAppearance = appearance2;
            ultraGridColumn2.ColSpan = ((short)(2));
            ultraGridColumn2.Header.Caption = "Kategorie";
            ultraGridColumn2.Header.VisiblePosition = 0;
            ultraGridColumn2.Width = 242;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3});
            ultraGridBand1.Override.GroupByRowExpansionStyle = Infragistics.Win.UltraWinGrid.GroupByRowExpansionStyle.Disabled;
            ultraGridBand1.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance3.BackColor = System.Drawing.Color.FromArgb(51, 51, 51);
            appearance3.FontData.SizeInPoints = 11F;
            ultraGridBand1.Override.SummaryFooterAppearance = appearance3;
            ultraGridBand1.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.FromArgb(51, 51, 51);
            appearance4.FontData.BoldAsString = "True";
            appearance4.ForeColor = System.Drawing.Color.White;
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            summarySettings1.Appearance = appearance4;
            summarySettings1.DisplayFormat = "Summe aller Fonds";
            summarySettings1.GroupBySummaryValueAppearance = appearance5;
            summarySettings1.ShowCalculatingText = Infragistics.Win.DefaultableBoolean.False;
            summarySettings1.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed;
            appearance6.BackColor = System.Drawing.Color.FromArgb(51, 51, 51);
            appearance6.FontData.BoldAsString = "True";
            appearance6.ForeColor = System.Drawing.Color.White;
            appearance6.TextHAlignAsString = "Center";
            appearance6.TextVAlignAsString = "Middle";
            summarySettings2.Appearance = appearance6;
            summarySettings2.DisplayFormat = "{0:0'%}";
            summarySettings2.GroupBySummaryValueAppearance = appearance7;
            summarySettings2.ShowCalculatingText = Infragistics.Win.DefaultableBoolean.False;
            summarySettings2.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed;
            summarySettings2.Tag = new decimal(new int[] {
            0,
            0,
            0,
            0});
            ultraGridBand1.Summaries.AddRange(new Infragistics.Win.UltraWinGrid.SummarySettings[] {
            summarySettings1,
            summarySettings2});
            ultraGridBand1.SummaryFooterCaption = "Summe aller Fonds";
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn4.Header.VisiblePosition = 0;
            ultraGridColumn4.Hidden = true;
            ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn5.Header.Caption = "Fondsname";
            ultraGridColumn5.Header.VisiblePosition = 1;
            ultraGridColumn5.Width = 190;
            ultraGridColumn6.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn6.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn6.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            ultraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None;
            ultraGridColumn6.AutoSizeEdit = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn6.AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.None;
            appearance8.TextHAlignAsString = "Center";
            appearance8.TextVAlignAsString = "Middle";
            ultraGridColumn6.CellAppearance = appearance8;
            ultraGridColumn6.Format = "0'%";
            ultraGridColumn6.Header.VisiblePosition = 3;
            ultraGridColumn6.MaskInput = "{double:3.0}";
            ultraGridColumn6.MaxValue = 100;
            ultraGridColumn6.MinValue = 5;
            ultraGridColumn6.PromptChar = ' ';
            ultraGridColumn6.Width = 79;
            ultraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn7.Header.VisiblePosition = 4;
            ultraGridColumn7.Hidden = true;
            ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance9.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle;
            ultraGridColumn8.CellAppearance = appearance9;
            ultraGridColumn8.Header.VisiblePosition = 2;
            ultraGridColumn8.Width = 33;
            ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8});
            ultraGridBand2.Override.GroupByRowExpansionStyle = Infragistics.Win.UltraWinGrid.GroupByRowExpansionStyle.Disabled;
            ultraGridBand2.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance10.BackColor = System.Drawing.Color.FromArgb(141, 132, 121);
            ultraGridBand2.Override.SummaryFooterAppearance = appearance10;
            ultraGridBand2.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance11.BackColor = System.Drawing.Color.FromArgb(141, 132, 121);
            appearance11.FontData.BoldAsString = "True";
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            summarySettings3.Appearance = appearance11;
            summarySettings3.DisplayFormat = "Bereich gesamt";
            summarySettings3.GroupBySummaryValueAppearance = appearance12;
            summarySettings3.ShowCalculatingText = Infragistics.Win.DefaultableBoolean.False;
            summarySettings3.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed;
            appearance13.BackColor = System.Drawing.Color.FromArgb(141, 132, 121);
            appearance13.FontData.BoldAsString = "True";
            appearance13.TextHAlignAsString = "Center";
            appearance13.TextVAlignAsString = "Middle";
            summarySettings4.Appearance = appearance13;
            summarySettings4.DisplayFormat = "{0:0'%}";
            summarySettings4.GroupBySummaryValueAppearance = appearance14;
            summarySettings4.ShowCalculatingText = Infragistics.Win.DefaultableBoolean.False;
            summarySettings4.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed;
            summarySettings4.Tag = new decimal(new int[] {
            0,
            0,
            0,
            0});
            ultraGridBand2.Summaries.AddRange(new Infragistics.Win.UltraWinGrid.SummarySettings[] {
            summarySettings3,
            summarySettings4});
            ultraGridBand2.SummaryFooterCaption = "Bereich gesamt";
            this.ultraGrid2.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultraGrid2.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.ultraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Inset;
            this.ultraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid2.DisplayLayout.InterBandSpacing = 1;
            this.ultraGrid2.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid2.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid2.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell;
            this.ultraGrid2.Location = new System.Drawing.Point(3, 16);
            this.ultraGrid2.Name = "ultraGrid2";
            this.ultraGrid2.Size = new System.Drawing.Size(380, 249);
            this.ultraGrid2.TabIndex = 0;
            this.ultraGrid2.Text = "ultraGrid2";
            this.ultraGrid2.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.ultraGrid2.AfterCellUpdate += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.ultraGrid2_AfterCellUpdate);
            this.ultraGrid2.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.ultraGrid2_InitializeRow);
            this.ultraGrid2.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.ultraGrid2_AfterSelectChange);
            this.ultraGrid2.CellDataError += new Infragistics.Win.UltraWinGrid.CellDataErrorEventHandler(this.ultraGrid2_CellDataError);
            this.ultraGrid2.SummaryValueChanged += new Infragistics.Win.UltraWinGrid.SummaryValueChangedEventHandler(this.ultraGrid2_SummaryValueChanged);
            this.ultraGrid2.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.ultraGrid2_ClickCell);
            this.ultraGrid2.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ultraGrid2_DoubleClickRow);
            this.ultraGrid2.KeyUp += new System.Windows.Forms.KeyEventHandler(this.ultraGrid2_KeyUp);
            // 
            // ctrlEFAInvestmentFonds
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox3);
            this.Name = "ctrlEFAInvestmentFonds";
            this.Size = new System.Drawing.Size(388, 432);
            ((System.ComponentModel.ISupportInitialize)(this.dataSetFendeDorsBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSet_FendeDors)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.pnlLegende.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid2)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
