/*
 * Shows a grouped grid of available funds next to a selection list held by a child control, and
 * lets the user move funds between them and set the FENTATIA fund option and its share. The
 * constructor adds the six fixed fund-group rows, and setData stores the model objects and context
 * flags, then calls fillGUI. fillGUI rebuilds the whole view from investmentData, rente and the
 * context flags, including the list of funds not yet selected. The select and deselect buttons,
 * double-clicks, radio changes and share edits write to investmentData and then trigger a refresh.
 * The shared updating flag stops the refresh's own control assignments from being written back as
 * user input.
 */
#region

using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.INVEST.Model;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types.Enums;
using ZaldeNor.Zeitdaten.Input;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Beraterdaten;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.SzenarioDaten;
using Common_Core.UserConfig;
using Common_Core.Util;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Input;
using Common_UI.Util;
using EvraRia.Util;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;
using Infragistics;

#endregion

namespace DrateMex.CustomControls.INVEST
{
    /// <summary>
    /// The control holds no fund list of its own. Each refresh rebuilds the grid and the FENTATIA
    /// panel from investmentData, and every user action changes investmentData before redrawing.
    /// </summary>
    public class ctrlEFAInvestment : Common_UI.ApplicationImplementation.Base.UIBasisControl
    {
        /// <summary>
        /// Is true only while fillGUI runs. rdbFENTATIAFondsJa_CheckedChanged reads it to tell
        /// refresh assignments apart from clicks.
        /// </summary>
        private bool updating = false;
  
        /// <summary>
        /// These fields are set only by setData. fillGUI reads investmentData and investmentFragen
        /// without a null check, so setData must run before any refresh.
        /// </summary>
        private InvestmentData investmentData;
        private InvestmentFragen investmentFragen;
        private DateTimeJN versicherungsbeginn;
        /// <summary>
        /// Picks the FENTATIA path in fillGUI. When true, the share and radios come from
        /// investmentData and are written back. When false, they are read from rente and locked.
        /// </summary>
        private bool isStandalone;
        /// <summary>
        /// May be null. Each use in fillGUI checks for null first.
        /// </summary>
        private VersorgungswegRente rente;

        private bool isEBT;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpFondauswahl;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid1;
        private System.Windows.Forms.BindingSource dataSetFendeDorsBindingSource;
        /// <summary>
        /// Holds two related tables. DataTableFondsChoosable has one row per fund group, and
        /// DataTableDataChoosable has one row per available fund. The grid shows the funds as child
        /// rows through the relation whose name is the child band key.
        /// </summary>
        private DataSet_FendeDors dataSet_FendeDors;
        /// <summary>
        /// The selection list. It receives the same model in fillGUI and reports double-clicks and
        /// selection changes back through its two events.
        /// </summary>
        internal ctrlEFAInvestmentFonds ctrlEFAInvestmentFonds1;
        private Common_UI.ButtonControls.InfoButton btnInfoAuswahl;
        private Infragistics.Win.Misc.UltraPanel pnlSelection;
        private Infragistics.Win.Misc.UltraPanel pnlFENTATIA;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAWahl;
        private Common_UI.Components.Input.PercentageInput neFENTATIAAnteil;
        private System.Windows.Forms.RadioButton rdbFENTATIAFondsJa;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAAnteil;
        /// <summary>
        /// This radio has no handler of its own. Checking it unchecks rdbFENTATIAFondsJa in the
        /// same panel, and that change reaches rdbFENTATIAFondsJa_CheckedChanged.
        /// </summary>
        private System.Windows.Forms.RadioButton rdbFENTATIAFondsNein;
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        private Infragistics.Win.Misc.UltraButton btnSelect;
        private Infragistics.Win.Misc.UltraButton btnDeselect;
        private System.Windows.Forms.ToolTip toolTipBtnSelect;
        internal ctrlAnlegertypBestimmen ctrlAnlegertypBestimmen1;
        private Common_UI.ButtonControls.InfoButton btnFENTATIAFonds;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAHinweis;
        private Infragistics.Win.Misc.UltraLabel lblFENTATIAWarning;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraButton btnGarantieschieber;

        /// <summary>
        /// Builds the designer layout first. Without an application context it returns early, so
        /// the group rows, the child-control events and the tooltips are not set up.
        /// </summary>
        public ctrlEFAInvestment()
        {
            InitializeComponent();

            // because of testing MDI-Form with only 'Kundenauswahl'-menue:
            if (AppContextProvider.getApplicationContext() == null)
                return;

            // These six rows are the parent group rows. The fund rows in DataTableDataChoosable
            // attach to them through the Fondgruppe relation, so a fund whose group is missing
            // here has no parent row in the grid.
            DataRow row = dataSet_FendeDors.DataTableFondsChoosable.NewRow();
            row["Fondgruppe"] = Fondgruppe.MONEYMARKETFUNDS;
            row["Fondgruppenbezeichnung"] = EnumTextPairProvider.getEnumTextPair(Fondgruppe.MONEYMARKETFUNDS).getText();
            dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(row);

            row = dataSet_FendeDors.DataTableFondsChoosable.NewRow();
            row["Fondgruppe"] = Fondgruppe.PENSIONFUNDS;
            row["Fondgruppenbezeichnung"] = EnumTextPairProvider.getEnumTextPair(Fondgruppe.PENSIONFUNDS).getText();
            dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(row);

            row = dataSet_FendeDors.DataTableFondsChoosable.NewRow();
            row["Fondgruppe"] = Fondgruppe.UWPFUNDS;
            row["Fondgruppenbezeichnung"] = EnumTextPairProvider.getEnumTextPair(Fondgruppe.UWPFUNDS).getText();
            dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(row);

            row = dataSet_FendeDors.DataTableFondsChoosable.NewRow();
            row["Fondgruppe"] = Fondgruppe.BALANCEDFUNDS;
            row["Fondgruppenbezeichnung"] = EnumTextPairProvider.getEnumTextPair(Fondgruppe.BALANCEDFUNDS).getText();
            dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(row);

            row = dataSet_FendeDors.DataTableFondsChoosable.NewRow();
            row["Fondgruppe"] = Fondgruppe.INDEXFUNDS;
            row["Fondgruppenbezeichnung"] = EnumTextPairProvider.getEnumTextPair(Fondgruppe.INDEXFUNDS).getText();
            dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(row);

            row = dataSet_FendeDors.DataTableFondsChoosable.NewRow();
            row["Fondgruppe"] = Fondgruppe.EQUITYFUNDS;
            row["Fondgruppenbezeichnung"] = EnumTextPairProvider.getEnumTextPair(Fondgruppe.EQUITYFUNDS).getText();
            dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(row);

            // Double-clicking a row in the selection list removes that fund, the same as the
            // deselect button.
            ctrlEFAInvestmentFonds1.doubleClickRowEvent += deselectRow;
            // Lets changeArrowColor recolour the deselect arrow when cells are selected in the
            // selection list.
            ctrlEFAInvestmentFonds1.afterSelectChangeEvent += ctrlEFAInvestmentFonds1_afterSelectChangeEvent;

            // Both arrow buttons share one tooltip text.
            toolTipBtnSelect.SetToolTip(this.btnSelect, "Mit den Pfeilbuttons können Sie markierte Fonds verschieben.");
            toolTipBtnSelect.SetToolTip(this.btnDeselect, "Mit den Pfeilbuttons können Sie markierte Fonds verschieben.");
        }

        /// <summary>
        /// Stores every argument before calling fillGUI, because the refresh reads all of these
        /// fields.
        /// </summary>
        public void setData(InvestmentData investmentData1, InvestmentFragen investmentFragen1, DateTimeJN versicherungsbeginn1,  bool isStandalone1, VersorgungswegRente rente1, bool isEBT1)
        {
            investmentData = investmentData1; 
            investmentFragen = investmentFragen1;
            versicherungsbeginn = versicherungsbeginn1;
            isStandalone = isStandalone1;
            rente = rente1;
            this.isEBT = isEBT1;

            // EBT always runs the standalone path for the share and the radios, but the panel's
            // visibility still follows the EBT branch in fillGUI.
            if (isEBT)
                isStandalone = true;

            fillGUI();
        }

        /// <summary>
        /// Runs in a fixed order: it resets visibility and buttons, updates the child list, works
        /// out the FENTATIA panel, rebuilds the available-fund rows, then updates the investor-type
        /// control.
        /// </summary>
        public override void fillGUI()
        {
            // updating stays true for the whole refresh so that CheckedChanged handlers fired by
            // the assignments below are ignored. It has to be reset at the very end.
            updating = true;
            
            // hinweis
            lblHinweis.Visible = false;
            // The visibility flags are set again on every refresh, so a refresh shows these parts
            // even if something hid them earlier.
            pnlSelection.Visible = true;
            ctrlAnlegertypBestimmen1.Visible = true;

            // Fondsauswahl
            grpFondauswahl.Visible = true;  

            // Fondsauswahl - Buttons
            ctrlEFAInvestmentFonds1.Visible = true;

            // Both labels start hidden each time. The standalone branch below decides again which
            // one, if any, is shown.
            lblFENTATIAWarning.Visible = false;
            lblFENTATIAHinweis.Visible = false;

            // The selection holds at most 10 funds. The same limit is checked again in selectRow,
            // because double-clicking a row bypasses this button.
            btnSelect.Enabled = investmentData.getFondsSelected().size() < 10;

            if (btnSelect.Enabled)
            {
                // The grey arrow matches the enabled state. changeArrowColor may later change it
                // to blue while a fund cell is selected.
                btnSelect.Appearance.Image = ResourceHelper.getResourceImage("Move Next Arrow Grey16.png");
            }
            else
            {
                btnSelect.Appearance.Image = ResourceHelper.getResourceImage("Move Next Arrow GreyDisabled16.png");
            }
            // Removing funds makes sense only when at least one fund is selected.
            btnDeselect.Enabled = investmentData.getFondsSelected().size() != 0;

            if (btnDeselect.Enabled)
            {
                btnDeselect.Appearance.Image = ResourceHelper.getResourceImage("Move Previous Arrow Grey16.png");
            }
            else
            {
                btnDeselect.Appearance.Image = ResourceHelper.getResourceImage("Move Previous Arrow GreyDisabled16.png");
            }

            // Fondsauswahl - selektierte Fonds 
            ctrlEFAInvestmentFonds1.setData(investmentData, investmentFragen, versicherungsbeginn, isStandalone, false, rente, isEBT);

            // FENTATIA
            if (isStandalone)
            {
                // In standalone mode the share is editable only while the FENTATIA option is set, and
                // the two radios mirror that flag.
                neFENTATIAAnteil.ReadOnly = !investmentData.isFENTATIAVorgabe();
                // The share is stored as a fraction, so for example 0.3 is shown as 30 %.
                neFENTATIAAnteil.Value = investmentData.getFENTATIAFondsAnteil();
                rdbFENTATIAFondsJa.Checked = investmentData.isFENTATIAVorgabe();
                rdbFENTATIAFondsNein.Checked = !investmentData.isFENTATIAVorgabe();
            }
            else
            {
                // Outside standalone mode with Standard or TVs, nothing is set here and the values
                // from the previous refresh remain. For other products the values come from rente
                // and are locked; if rente is null, only the editor becomes read-only.
                if (investmentData.getProduktauswahl() != Produktauswahl.FKP && investmentData.getProduktauswahl() != Produktauswahl.GIR)
                { 
                    neFENTATIAAnteil.ReadOnly = true;
                    if (rente != null)
                    {
                        neFENTATIAAnteil.Value = rente.getAnteilFENTATIAFonds();
                        rdbFENTATIAFondsJa.Checked = rente.isFENTATIAFondsVorhanden();
                        rdbFENTATIAFondsNein.Checked = !rente.isFENTATIAFondsVorhanden();
                        // Once disabled here, the radios are enabled again only in the standalone
                        // branch of a later refresh.
                        rdbFENTATIAFondsJa.Enabled = false;
                        rdbFENTATIAFondsNein.Enabled = false;
                    }
                }
            }

            // A read-only editor is dropped from the tab order so keyboard focus skips it.
            neFENTATIAAnteil.TabStop = !neFENTATIAAnteil.ReadOnly;

            // For FKP the panel is hidden whatever the standalone or EBT setting is.
            if (investmentData.getProduktauswahl() == Produktauswahl.FKP)
            {
                pnlFENTATIA.Visible = false;
            }
            else
            {
                if (!isStandalone)
                {
                    if (isEBT)
                    {
                        pnlFENTATIA.Visible = false;
                    }
                    else
                    {
                        // In the embedded path only the share line is kept. The yes/no choice is
                        // hidden, since its values come from rente.
                        lblFENTATIAWahl.Visible = false;
                        rdbFENTATIAFondsJa.Visible = false;
                        rdbFENTATIAFondsNein.Visible = false; 

                        if (rente != null && rente.isFENTATIAFondsVorhanden())
                        {
                            // The label text depends on whether rente already has a FENTATIA fund:
                            // "gewünscht" if it does, "empfohlen" if not.
                            lblFENTATIAAnteil.Text = "gewünschter FENTATIA-Anteil in % des Beitrags";
                        }
                        else
                        {
                            lblFENTATIAAnteil.Text = "empfohlener FENTATIA-Anteil in % des Beitrags";
                        }

                        if (investmentData.getProduktauswahl() == Produktauswahl.GNP)
                        {
                            // With RentenOption, the panel is hidden when there is no rente or the
                            // contribution is a single premium, and shown only for other
                            // contribution types.
                            if (rente == null || rente.getBeitragsvariante() == Beitragsvariante.Einmalbeitrag)
                            {
                                pnlFENTATIA.Visible = false;
                            }
                            else
                            {
                                pnlFENTATIA.Visible = true;
                            }
                        }
                        else
                        {
                            pnlFENTATIA.Visible = true;
                        }
                    }
                }
                else
                {
                    // The standalone path starts with both radios enabled. The GNR checks and the
                    // 10-fund check below can only disable them again.
                    rdbFENTATIAFondsJa.Enabled = rdbFENTATIAFondsNein.Enabled = true;

                    // The length of the saving phase runs from the insurance start to the
                    // customer's pension start date, with monthly payments. Only the count of
                    // whole years is used below.
                    IInputZeitdaten inputZeitdaten = new InputZeitdaten(versicherungsbeginn, base.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.VI), ConfigManager.getInstance().getApplicationSettings().getSetzungAnsparjahre(), Zahlungsweise.monatlich);
                    // The settings value for saving years and the monthly payment mode go into the
                    // time calculation together with the two dates.
                    ZeitdatenService zeitdatenService = new ZeitdatenService(inputZeitdaten);
                    // For example, a gap of 11 whole years between insurance start and pension
                    // start gives 11. For GNR with an entry age of 68 or less, that falls in the
                    // 10 to 11 band below.
                    int anzahlGanzeJahreAnsparphase = zeitdatenService.getOutputZeitdaten().getAnzahlGanzeJahreAnsparphase();

                    if (investmentData.getProduktauswahl() == Produktauswahl.GNR)
                    {
                        // The entry age is measured at the insurance start, not at the current
                        // date.
                        int eintrittsAlter = base.Kunde.getInteressent().getAlterExakt(versicherungsbeginn);
                        // The age check is tested first, so when both conditions fail, the age
                        // message is the one shown. Entry age 68 is still allowed; 69 is not.
                        if (anzahlGanzeJahreAnsparphase < 10 || eintrittsAlter > 68)
                        {
                            if (eintrittsAlter > 68)
                            {
                                lblFENTATIAWarning.Text = "Voraussetzung FENTATIA-Fonds: Höchsteintrittsalter 68 Jahre";
                            }
                            else
                            {
                                lblFENTATIAWarning.Text = "Voraussetzung FENTATIA-Fonds: Mindestaufschubdauer 10 Jahre.";
                            }
                            lblFENTATIAWarning.Visible = true;
                            lblFENTATIAHinweis.Visible = false;
                            // Both radios are locked, so the current FENTATIA choice cannot be
                            // changed while either condition fails.
                            rdbFENTATIAFondsJa.Enabled = rdbFENTATIAFondsNein.Enabled = false;
                        }

                        // Between 10 and 11 whole years the option can be chosen, but only while
                        // the FENTATIA flag is already set. In that case the hint about the 12-year
                        // minimum is shown in place of the warning. For 12 or more years nothing
                        // here changes the radios.
                        if (anzahlGanzeJahreAnsparphase >= 10 && anzahlGanzeJahreAnsparphase < 12 && eintrittsAlter <= 68)
                        {
                            if (investmentData.isFENTATIAVorgabe())
                            {
                                lblFENTATIAWarning.Visible = false;
                                lblFENTATIAHinweis.Visible = true;
                                rdbFENTATIAFondsJa.Enabled = true;
                                rdbFENTATIAFondsNein.Enabled = true;
                            }
                        }
                    }

                    // When 10 funds are already selected and FENTATIA is not set, both radios are
                    // locked, so the FENTATIA option cannot be switched on.
                    if (investmentData.getFondsSelected().size() == 10)
                    {
                        if (investmentData.isFENTATIAVorgabe() == false)
                        {
                            rdbFENTATIAFondsJa.Enabled = rdbFENTATIAFondsNein.Enabled = false;
                        }
                    }

                    // In the standalone path the panel is always shown, even when the radios are
                    // locked.
                    pnlFENTATIA.Visible = true;
                }
            }

            // Fondsauswahl - nicht selektierte Fonds
            dataSet_FendeDors.DataTableDataChoosable.Clear();
            // Rows are rebuilt from scratch on each refresh. A fund that is in the selection is
            // left out, so it appears only in the child list.
            foreach (FendeDor fond in investmentData.getFondsVorhanden())
            {
                if (!investmentData.isFondInAuswahl(fond.getId()))
                {
                    DataRow row = dataSet_FendeDors.DataTableDataChoosable.NewRow();
                    row["Fondgruppe"] = fond.getFondgruppe();
                    row["Name"] = fond.getName();
                    // The recommendation is worked out from the fund's risk class, the investor
                    // answers, the insurance start and the EBT flag.
                    Empfehlung empfehlung = investmentFragen.getEmpfehlung(fond.getRisikoklasse(), false, versicherungsbeginn, isEBT);

                    row["Empfehlung"] = empfehlung;
                    row["Id"] = fond.getId();
                    // The ISIN query is added only when the fund has an ISIN and is marked for use
                    // in the info link. Otherwise the plain URL is stored.
                    if(string.IsNullOrEmpty(fond.getIsin()) || !fond.isUseInInfo())
                    {
                        row ["Info"] = fond.getUrl();
                    }
                    else
                    {
                        // For example, a URL u and an ISIN i give "u?isin=i". ultraGrid1_ClickCell
                        // later opens this text.
                        row["Info"] = fond.getUrl() + "?isin="+fond.getIsin();
                    }
                    
                    // The display text starts as the enum's paired text. It is replaced just below
                    // for PROZENT0 only.
                    String empfehlungString = EnumTextPairProvider.getEnumTextPair(empfehlung).getText();
                    
                    // A recommendation of "keine" is shown as "0%" instead of its enum text.
                    if (empfehlung == Empfehlung.PROZENT0)
                    {
                        empfehlungString = "0%";
                    }

                    // EmpfehlungText is the visible "Kategorie" column. The raw enum stays in the
                    // hidden Empfehlung column for InitializeRow.
                    row["EmpfehlungText"] = empfehlungString;
                    dataSet_FendeDors.DataTableDataChoosable.Rows.Add(row);
                }
            }

            // Anlagertypbestimmung:
            ctrlAnlegertypBestimmen1.setData(investmentFragen, investmentData, versicherungsbeginn, false);
            // The info button is hidden after every refresh, and its click handler does nothing.
            btnFENTATIAFonds.Visible = false;
            btnFENTATIAFonds.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("ReportWithChart16.png");
            
            // Cleared last, so radio changes made after the refresh count as user input again.
            updating = false;
        }
        
        /// <summary>
        /// Only fund rows in the child band are styled here. Group rows keep the bold, coloured
        /// look set in InitializeComponent.
        /// </summary>
        private void ultraGrid1_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Spalte 'Empfehlung' farblich markieren  
            if (e.Row.Band.Key == "DataTableFondsChoosable_DataTableDataChoosable")
            {
                e.Row.Band.Columns["EmpfehlungText"].Hidden = false;
                // The hidden Empfehlung column holds the enum that fillGUI stored, and the cast
                // depends on that. A value not listed below keeps the default appearance.
                Empfehlung empfehlung = (Empfehlung)e.Row.Cells["Empfehlung"].Value;
                
                switch(empfehlung)
                {
                    case Empfehlung.PROZENT0:
                        // The designer gives EmpfehlungText white text. PROZENT0 switches it to
                        // black and sets no background, while the other listed values keep white
                        // text on a coloured background.
                        e.Row.Cells["EmpfehlungText"].Appearance.ForeColor = Color.FromArgb(0, 0, 0);
                        break;
                    case Empfehlung.PROZENT20:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(98, 182, 240);
                        break;
                    case Empfehlung.PROZENT50:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(0, 120, 187);
                        break;
                    case Empfehlung.PROZENT70:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(0, 70, 255);
                        break;
                    case Empfehlung.PROZENT100:
                        e.Row.Cells["EmpfehlungText"].Appearance.BackColor = Color.FromArgb(37, 82, 130);
                        break;
                }
                // Band-wide settings are reapplied for every row. This repeats work but does not
                // change the result.
                e.Row.Band.Columns["Name"].AutoSizeMode = ColumnAutoSizeMode.Default;
                // The URL text is painted white and a chart icon is drawn in the cell. The cell
                // text is still the URL that ClickCell opens.
                e.Row.Cells["Info"].Appearance.ForeColor = Color.White;
                e.Row.Cells["Info"].Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("ReportWithChart16.png");
                e.Row.Cells["Info"].Appearance.ForegroundAlpha = Alpha.UseAlphaLevel;
                e.Row.Cells["Info"].ToolTipText = "MultiChart öffnen";
            }
        }

        /// <summary>
        /// A click on any other column does nothing.
        /// </summary>
        private void ultraGrid1_ClickCell(object sender, ClickCellEventArgs e)
        {
            if (e.Cell.Column.Key == "Info")
            {
                // The Info cell text is the URL built in fillGUI.
                Common_UI.Util.ExternProzessStarter.openLink(e.Cell.Text);
            }
        }

        private void btnInfoAuswahl_Click(object sender, EventArgs e)
        {
            // Opens the base class's info box for the fund-selection help topic.
            openInfoBox("InfoInvestmentPLANERFondsauswahl", "Fondsauswahl", "Fondsauswahl");
        }

        private void btnSelect_Click(object sender, EventArgs e)
        {
            // Acts on the grid's active row, which may be a group row or null. selectRow sorts out
            // these cases.
            UltraGridRow row = ultraGrid1.ActiveRow;
            selectRow(row);
        }

        /// <summary>
        /// Shared by the select button and by double-clicking in the available grid.
        /// </summary>
        private void selectRow(UltraGridRow row)
        {
            // Only fund rows from the available band can be added. For a group row or no row, the
            // refresh still runs.
            if (row != null && row.Band.Key == "DataTableFondsChoosable_DataTableDataChoosable")
            {
                if (investmentData.getFondsSelected().size() < 10)
                {
                    // The Id comes from the hidden Id column, filled from fond.getId() in fillGUI.
                    String fondsID = (String)row.Cells["Id"].Value;
                    // A newly added fund starts with a 5 % share.
                    investmentData.addInvestmentFond(fondsID, 0.05M);
                }
                else
                {
                    // Shown when the selection already holds 10 funds. investmentData is not
                    // changed in that case.
                    CustomMessageBox messageBox = new CustomMessageBox("Es dürfen maximal 10 verschiedene Fonds ausgewählt werden.", "Hinweis");
                    messageBox.ShowDialog();
                }

            }
            this.fireUpdateGUI();
        }

        private void btnDeselect_Click(object sender, EventArgs e)
        {
            // Uses the active row of the selection list, not of ultraGrid1.
            UltraGridRow row = ctrlEFAInvestmentFonds1.getActiveRow();

            deselectRow(row);
        }

        /// <summary>
        /// Shared by the deselect button and the selection list's double-click event.
        /// </summary>
        private void deselectRow(UltraGridRow row)
        {
            // The band key makes sure only fund rows from the selection list are removed.
            if (row != null && row.Band.Key == "DataTableFonds_DataTableData")
            {
                String fondsID = (String)row.Cells["Id"].Value;    

                // The fund is removed before the refresh, so fillGUI lists it again among the
                // available funds.
                investmentData.removeInvestmentFond(fondsID);

                // Removing the fund with this one hard-coded id also switches the FENTATIA radio to
                // "nein", so the FENTATIA choice does not stay "ja" after that fund has left the
                // selection. The comparison is exact and case-sensitive.
                if (fondsID.Equals("{4482C231-ED19-4f43-9A59-C14AF73BF51F}"))
                {
                    // This unchecks rdbFENTATIAFondsJa, and its handler then runs with updating
                    // false. In standalone mode it stores a share of 0 with the flag off and
                    // refreshes, before the refresh below runs as well.
                    rdbFENTATIAFondsNein.Checked = true;
                }
            }

            this.fireUpdateGUI();
        }

        /// <summary>
        /// Runs after focus leaves the editor and validation has passed.
        /// </summary>
        private void neFENTATIAAnteil_Validated(object sender, EventArgs e)
        {
            // A read-only field cannot have been edited, so the stored share is left as it is.
            if (neFENTATIAAnteil.ReadOnly)
            {
                return;
            }
 
            // The editor value is a fraction, not a whole percent: "50%" on screen arrives here as
            // 0.5.
            decimal anteil = (decimal)neFENTATIAAnteil.Value;
            // The accepted range is 5 % to 95 % inclusive, plus exactly 100 %. For example, 0.04
            // or 0.96 brings up the message and reverts to the stored share, while 0.05, 0.95 and
            // 1 are kept.
            if (anteil < 0.05M || anteil > 0.95M)
            {
                // Hack für ProduktKL
                if (anteil != 1)
                {
                    CustomMessageBox messageBox = new CustomMessageBox("Der Prozentsatz muss zwischen 5 % und 95 % bzw. 100 % liegen.", "Hinweis");
                    messageBox.ShowDialog();
                    // The share on screen is thrown away and the last stored share is written back
                    // unchanged.
                    anteil = investmentData.getFENTATIAFondsAnteil();
                }   
            }
            
         
            // The current FENTATIA flag is passed back unchanged, so only the share is updated.
            // For example, 0.3 is stored as it is.
            investmentData.setFENTATIA(anteil, investmentData.isFENTATIAVorgabe());
           
            // fillGUI runs directly here rather than through fireUpdateGUI, so the editor shows
            // the reverted value at once.
            fillGUI();
        }

        /// <summary>
        /// Handles both radios, because checking "nein" unchecks "ja" and raises this event too.
        /// </summary>
        private void rdbFENTATIAFondsJa_CheckedChanged(object sender, EventArgs e)
        {
            // fillGUI sets the radio buttons while updating is true. Without this guard, every
            // refresh would call setFENTATIA and overwrite the stored FENTATIA share with 0.05 or 0.
            if (updating)
            {
                return;
            }

            // Only the standalone path writes the radio choice back. In the embedded path the
            // radios show values from rente and are disabled, so a change there must not touch
            // investmentData.
            if (isStandalone)
            {
                if (rdbFENTATIAFondsJa.Checked)
                {
                // Choosing "ja" always resets the share to the 5 % minimum, whatever was entered
                // before. Choosing "nein" stores 0 together with the flag.
                investmentData.setFENTATIA(0.05M, true);
                }
                else
                {
                    // Reached when "ja" becomes unchecked, which means "nein" was chosen.
                    investmentData.setFENTATIA(0, false);
                }

           
                // The refresh runs only in standalone mode. In the embedded path a change here
                // leaves both model and screen untouched.
                this.fireUpdateGUI();
            }         
        }

        /// <summary>
        /// Adds the fund under the cursor in the same way as the select button, then toggles the
        /// row's expansion.
        /// </summary>
        private void ultraGrid1_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            // The active row is the row that was double-clicked.
            UltraGridRow row = ultraGrid1.ActiveRow;
            
            selectRow(row); 

            // Double-clicking a group row toggles its expansion. The active row is cleared
            // afterwards so the select button does not act on it again.
            if (row.Expanded)
            {
                row.CollapseAll();
            }
            else
            {
                row.ExpandAll();
            }

            // Clearing the active row means a later select-button click does not add this row
            // again.
            ultraGrid1.ActiveRow = null;
        }

        private void infoFENTATIA_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// ändert bei der Fondsauswahl/ -löschung die Farbe der Pfeile
        /// </summary>
        /// <param name="selectedCellsCollection">ausgewählte Zelle</param>
        /// <param name="selectButton">Linker oder Rechter Pfeil?</param>
        private void changeArrowColor(SelectedCellsCollection selectedCellsCollection, bool selectButton)
        {
            // The icon is set once for each selected cell, so the last selected cell decides the
            // colour: blue for a fund row, grey for anything else.
            foreach(UltraGridCell cell in selectedCellsCollection)
            {
                // Each cell gives its row, and the row's band decides the colour.
                UltraGridRow row = cell.Row;

                if (selectedCellsCollection != null)
                {
                    // The check accepts the fund band of either grid, so one method serves both
                    // lists. The selectButton flag decides which arrow is changed.
                    if (row.Band.Key == "DataTableFondsChoosable_DataTableDataChoosable" || row.Band.Key == "DataTableFonds_DataTableData")
                    {
                        if (selectButton)
                        {
                            btnSelect.Appearance.Image = ResourceHelper.getResourceImage("Move Next Arrow Blue16.png");
                        }
                        else
                        {
                            btnDeselect.Appearance.Image = ResourceHelper.getResourceImage("Move Previous Arrow Blue16.png");
                        }
                    }
                    else
                    {
                        if (selectButton)
                        {
                            btnSelect.Appearance.Image = ResourceHelper.getResourceImage("Move Next Arrow Grey16.png");
                        }
                        else
                        {
                            btnDeselect.Appearance.Image = ResourceHelper.getResourceImage("Move Previous Arrow Grey16.png");
                        }
                    }                   
                }
            }
        }

        /// <summary>
        /// Selection changes in the child list affect only the deselect arrow.
        /// </summary>
        private void ctrlEFAInvestmentFonds1_afterSelectChangeEvent(SelectedCellsCollection selectedCellsCollection)
        {
            changeArrowColor(selectedCellsCollection, false);
        }

        /// <summary>
        /// Selection changes in the available grid affect only the select arrow, and use all
        /// selected cells of the grid.
        /// </summary>
        private void ultraGrid1_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            changeArrowColor(ultraGrid1.Selected.Cells, true);
        }

        /// <summary>
        /// Gathers the user name, the password from the advisor data and the configured URL, then
        /// passes them to LockerUtil to open the page.
        /// </summary>
        private void btnGarantieschieber_Click(object sender, EventArgs e)
        {
            Beraterdaten beraterdaten = UserConfigManager.getInstance().getBeraterdaten();
            String benutzername = "service-user";
            String passwort = DatenAPFUtil.getDatenAPF(beraterdaten, null);
            String urlGarantieschieber = ConfigManager.getInstance().getApplicationSettings().getUrlGarantieschieber();

            // Opens the guarantee calculator with a fixed service user, using a password taken
            // from the advisor data.
            LockerUtil.openUrlWithLocker(benutzername, passwort, urlGarantieschieber, LockerUtil.AUTHORIZATION_BASE64_SYRANOR);
        }

        /// <summary>
        /// components owns the binding source and the tooltip, which were created with it. The
        /// other child controls are disposed through the base class.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout: a parent band of fund groups, and a child band of funds with hidden
        /// Fondgruppe, Empfehlung and Id columns. It binds the grid through the binding source and
        /// wires the handlers. The percentage editor has a maximum of 100 and a data filter, and
        /// only the "ja" radio gets a CheckedChanged handler.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearanceGarantieschieber = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceFENTATIAFonds = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceFENTATIAAnteil = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.UltraWinGrid.UltraGridBand bandFondsChoosable = new Infragistics.Win.UltraWinGrid.UltraGridBand("DataTableFondsChoosable", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnFondgruppe = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Fondgruppe");
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnFondgruppenbezeichnung = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Fondgruppenbezeichnung");
            Infragistics.Win.Appearance appearanceFondgruppenbezeichnung = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnDataChoosable = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DataTableFondsChoosable_DataTableDataChoosable");
            Infragistics.Win.UltraWinGrid.UltraGridBand bandDataChoosable = new Infragistics.Win.UltraWinGrid.UltraGridBand("DataTableFondsChoosable_DataTableDataChoosable", 0);
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnDataFondgruppe = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Fondgruppe");
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnName = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Name");
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnEmpfehlung = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Empfehlung");
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnId = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Id");
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnEmpfehlungText = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EmpfehlungText");
            Infragistics.Win.Appearance appearanceEmpfehlungText = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn columnInfo = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Info");
            Infragistics.Win.Appearance appearanceInfo = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceInfoAuswahl = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceDeselect = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearanceSelect = new Infragistics.Win.Appearance();
            this.grpFondauswahl = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlFENTATIA = new Infragistics.Win.Misc.UltraPanel();
            this.btnGarantieschieber = new Infragistics.Win.Misc.UltraButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblFENTATIAWarning = new Infragistics.Win.Misc.UltraLabel();
            this.lblFENTATIAHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.btnFENTATIAFonds = new Common_UI.ButtonControls.InfoButton();
            this.lblFENTATIAWahl = new Infragistics.Win.Misc.UltraLabel();
            this.neFENTATIAAnteil = new Common_UI.Components.Input.PercentageInput();
            this.rdbFENTATIAFondsJa = new System.Windows.Forms.RadioButton();
            this.lblFENTATIAAnteil = new Infragistics.Win.Misc.UltraLabel();
            this.rdbFENTATIAFondsNein = new System.Windows.Forms.RadioButton();
            this.ultraGrid1 = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.dataSetFendeDorsBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dataSet_FendeDors = new DataSet_FendeDors();
            this.btnInfoAuswahl = new Common_UI.ButtonControls.InfoButton();
            this.pnlSelection = new Infragistics.Win.Misc.UltraPanel();
            this.btnDeselect = new Infragistics.Win.Misc.UltraButton();
            this.btnSelect = new Infragistics.Win.Misc.UltraButton();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.toolTipBtnSelect = new System.Windows.Forms.ToolTip(this.components);
            this.ctrlAnlegertypBestimmen1 = new ctrlAnlegertypBestimmen();
            this.ctrlEFAInvestmentFonds1 = new ctrlEFAInvestmentFonds();
            ((System.ComponentModel.ISupportInitialize)(this.grpFondauswahl)).BeginInit();
            this.grpFondauswahl.SuspendLayout();
            this.pnlFENTATIA.ClientArea.SuspendLayout();
            this.pnlFENTATIA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSetFendeDorsBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSet_FendeDors)).BeginInit();
            this.pnlSelection.ClientArea.SuspendLayout();
            this.pnlSelection.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpFondauswahl
            // 
            this.grpFondauswahl.Controls.Add(this.pnlFENTATIA);
            this.grpFondauswahl.Controls.Add(this.ultraGrid1);
            this.grpFondauswahl.Location = new System.Drawing.Point(3, 78);
            this.grpFondauswahl.Name = "grpFondauswahl";
            this.grpFondauswahl.Size = new System.Drawing.Size(367, 456);
            this.grpFondauswahl.TabIndex = 4;
            this.grpFondauswahl.Text = "auswählbare Fonds";
            // 
            // pnlFENTATIA
            // 
            this.pnlFENTATIA.ClientArea.Controls.Add(this.btnGarantieschieber);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.ultraLabel1);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAWarning);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAHinweis);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.btnFENTATIAFonds);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAWahl);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.neFENTATIAAnteil);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.rdbFENTATIAFondsJa);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.lblFENTATIAAnteil);
            this.pnlFENTATIA.ClientArea.Controls.Add(this.rdbFENTATIAFondsNein);
            this.pnlFENTATIA.Location = new System.Drawing.Point(6, 354);
            this.pnlFENTATIA.Name = "pnlFENTATIA";
            this.pnlFENTATIA.Size = new System.Drawing.Size(355, 100);
            this.pnlFENTATIA.TabIndex = 22;
            // 
            // btnGarantieschieber
            // 
            appearanceGarantieschieber.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnGarantieschieber.Appearance = appearanceGarantieschieber;
            this.btnGarantieschieber.BackColorInternal = System.Drawing.Color.White;
            this.btnGarantieschieber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnGarantieschieber.ForeColor = System.Drawing.Color.Black;
            this.btnGarantieschieber.Location = new System.Drawing.Point(182, 49);
            this.btnGarantieschieber.Margin = new System.Windows.Forms.Padding(0, 0, 10, 0);
            this.btnGarantieschieber.Name = "btnGarantieschieber";
            this.btnGarantieschieber.Size = new System.Drawing.Size(166, 25);
            this.btnGarantieschieber.TabIndex = 58;
            this.btnGarantieschieber.Tag = "buttonDefault";
            this.btnGarantieschieber.Text = "Garantieschieber";
            this.btnGarantieschieber.Click += new System.EventHandler(this.btnGarantieschieber_Click);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(0, 52);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(276, 22);
            this.ultraLabel1.TabIndex = 57;
            this.ultraLabel1.Text = "Ermittlung des FENTATIA-Anteils";
            // 
            // lblFENTATIAWarning
            // 
            this.lblFENTATIAWarning.Location = new System.Drawing.Point(0, 76);
            this.lblFENTATIAWarning.Name = "lblFENTATIAWarning";
            this.lblFENTATIAWarning.Size = new System.Drawing.Size(369, 20);
            this.lblFENTATIAWarning.TabIndex = 55;
            this.lblFENTATIAWarning.Tag = "";
            this.lblFENTATIAWarning.Text = "Voraussetzung FENTATIA-Fonds: Mindestaufschubdauer 10 Jahre.";
            // 
            // lblFENTATIAHinweis
            // 
            this.lblFENTATIAHinweis.Location = new System.Drawing.Point(0, 76);
            this.lblFENTATIAHinweis.Name = "lblFENTATIAHinweis";
            this.lblFENTATIAHinweis.Size = new System.Drawing.Size(369, 22);
            this.lblFENTATIAHinweis.TabIndex = 56;
            this.lblFENTATIAHinweis.Tag = "";
            this.lblFENTATIAHinweis.Text = "Kein laufender Beitrag möglich, Mindestaufschubdauer 12 Jahre.";
            // 
            // btnFENTATIAFonds
            // 
            appearanceFENTATIAFonds.BackColor = System.Drawing.Color.Red;
            appearanceFENTATIAFonds.ForeColor = System.Drawing.Color.Red;
            this.btnFENTATIAFonds.Appearance = appearanceFENTATIAFonds;
            this.btnFENTATIAFonds.BackColorInternal = System.Drawing.Color.Red;
            this.btnFENTATIAFonds.ForeColor = System.Drawing.Color.Red;
            this.btnFENTATIAFonds.Location = new System.Drawing.Point(245, 24);
            this.btnFENTATIAFonds.Name = "btnFENTATIAFonds";
            this.btnFENTATIAFonds.Size = new System.Drawing.Size(22, 22);
            this.btnFENTATIAFonds.TabIndex = 54;
            this.btnFENTATIAFonds.TabStop = false;
            this.btnFENTATIAFonds.Tag = "infoButton";
            this.btnFENTATIAFonds.Text = "infoButton1";
            this.btnFENTATIAFonds.Click += new System.EventHandler(this.infoFENTATIA_Click);
            // 
            // lblFENTATIAWahl
            // 
            this.lblFENTATIAWahl.Location = new System.Drawing.Point(0, -1);
            this.lblFENTATIAWahl.Name = "lblFENTATIAWahl";
            this.lblFENTATIAWahl.Size = new System.Drawing.Size(226, 22);
            this.lblFENTATIAWahl.TabIndex = 13;
            this.lblFENTATIAWahl.Text = "Berücksichtigung des FENTATIA-Fonds?";
            // 
            // neFENTATIAAnteil
            // 
            appearanceFENTATIAAnteil.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neFENTATIAAnteil.Appearance = appearanceFENTATIAAnteil;
            this.neFENTATIAAnteil.AutoSize = false;
            this.neFENTATIAAnteil.DataFilter = percentageDataFilter1;
            this.neFENTATIAAnteil.Location = new System.Drawing.Point(270, 24);
            this.neFENTATIAAnteil.Margin = new System.Windows.Forms.Padding(0);
            this.neFENTATIAAnteil.MaskInput = "nnn\\%";
            this.neFENTATIAAnteil.MaxValue = 100;
            this.neFENTATIAAnteil.Name = "neFENTATIAAnteil";
            this.neFENTATIAAnteil.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neFENTATIAAnteil.PromptChar = ' ';
            this.neFENTATIAAnteil.Size = new System.Drawing.Size(78, 22);
            this.neFENTATIAAnteil.TabIndex = 4;
            this.neFENTATIAAnteil.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neFENTATIAAnteil.Validated += new System.EventHandler(this.neFENTATIAAnteil_Validated);
            // 
            // rdbFENTATIAFondsJa
            // 
            this.rdbFENTATIAFondsJa.Location = new System.Drawing.Point(241, -1);
            this.rdbFENTATIAFondsJa.Name = "rdbFENTATIAFondsJa";
            this.rdbFENTATIAFondsJa.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsJa.TabIndex = 2;
            this.rdbFENTATIAFondsJa.TabStop = true;
            this.rdbFENTATIAFondsJa.Text = "ja";
            this.rdbFENTATIAFondsJa.CheckedChanged += new System.EventHandler(this.rdbFENTATIAFondsJa_CheckedChanged);
            // 
            // lblFENTATIAAnteil
            // 
            this.lblFENTATIAAnteil.Location = new System.Drawing.Point(0, 24);
            this.lblFENTATIAAnteil.Name = "lblFENTATIAAnteil";
            this.lblFENTATIAAnteil.Size = new System.Drawing.Size(276, 22);
            this.lblFENTATIAAnteil.TabIndex = 12;
            this.lblFENTATIAAnteil.Text = "FENTATIA-Anteil in % des Beitrags";
            // 
            // rdbFENTATIAFondsNein
            // 
            this.rdbFENTATIAFondsNein.Location = new System.Drawing.Point(303, -1);
            this.rdbFENTATIAFondsNein.Name = "rdbFENTATIAFondsNein";
            this.rdbFENTATIAFondsNein.Size = new System.Drawing.Size(50, 22);
            this.rdbFENTATIAFondsNein.TabIndex = 3;
            this.rdbFENTATIAFondsNein.TabStop = true;
            this.rdbFENTATIAFondsNein.Text = "nein";
            // 
            // ultraGrid1
            // 
            this.ultraGrid1.DataSource = this.dataSetFendeDorsBindingSource;
            bandFondsChoosable.ColHeadersVisible = false;
            columnFondgruppe.Header.VisiblePosition = 1;
            columnFondgruppe.Hidden = true;
            columnFondgruppenbezeichnung.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearanceFondgruppenbezeichnung.BackColor = System.Drawing.Color.FromArgb(212, 30, 29);
            appearanceFondgruppenbezeichnung.FontData.BoldAsString = "True";
            appearanceFondgruppenbezeichnung.ForeColor = System.Drawing.Color.White;
            columnFondgruppenbezeichnung.CellAppearance = appearanceFondgruppenbezeichnung;
            columnFondgruppenbezeichnung.Header.VisiblePosition = 0;
            columnFondgruppenbezeichnung.Width = 310;
            columnDataChoosable.Header.VisiblePosition = 2;
            bandFondsChoosable.Columns.AddRange(new object[] {
            columnFondgruppe,
            columnFondgruppenbezeichnung,
            columnDataChoosable});
            bandFondsChoosable.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            columnDataFondgruppe.Header.VisiblePosition = 0;
            columnDataFondgruppe.Hidden = true;
            columnName.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            columnName.Header.Caption = "Fondsname";
            columnName.Header.VisiblePosition = 1;
            columnName.Width = 192;
            columnEmpfehlung.Header.VisiblePosition = 2;
            columnEmpfehlung.Hidden = true;
            columnId.Header.VisiblePosition = 3;
            columnId.Hidden = true;
            columnEmpfehlungText.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearanceEmpfehlungText.ForeColor = System.Drawing.Color.White;
            columnEmpfehlungText.CellAppearance = appearanceEmpfehlungText;
            columnEmpfehlungText.Header.Caption = "Kategorie";
            columnEmpfehlungText.Header.VisiblePosition = 5;
            columnEmpfehlungText.Width = 75;
            columnInfo.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearanceInfo.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearanceInfo.ImageVAlign = Infragistics.Win.VAlign.Middle;
            columnInfo.CellAppearance = appearanceInfo;
            columnInfo.Header.VisiblePosition = 4;
            columnInfo.Width = 33;
            bandDataChoosable.Columns.AddRange(new object[] {
            columnDataFondgruppe,
            columnName,
            columnEmpfehlung,
            columnId,
            columnEmpfehlungText,
            columnInfo});
            bandDataChoosable.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(bandFondsChoosable);
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(bandDataChoosable);
            this.ultraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.InterBandSpacing = 1;
            this.ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ultraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None;
            this.ultraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowRowLayoutCellSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None;
            this.ultraGrid1.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowRowLayoutLabelSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.ultraGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.ultraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid1.Location = new System.Drawing.Point(3, 18);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new System.Drawing.Size(358, 329);
            this.ultraGrid1.TabIndex = 1;
            this.ultraGrid1.Text = "ultraGrid1";
            this.ultraGrid1.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.ultraGrid1_InitializeRow);
            this.ultraGrid1.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.ultraGrid1_AfterSelectChange);
            this.ultraGrid1.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.ultraGrid1_ClickCell);
            this.ultraGrid1.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ultraGrid1_DoubleClickRow);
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
            // btnInfoAuswahl
            // 
            appearanceInfoAuswahl.BackColor = System.Drawing.Color.Red;
            appearanceInfoAuswahl.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAuswahl.Appearance = appearanceInfoAuswahl;
            this.btnInfoAuswahl.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoAuswahl.ForeColor = System.Drawing.Color.Red;
            this.btnInfoAuswahl.Location = new System.Drawing.Point(2, 3);
            this.btnInfoAuswahl.Name = "btnInfoAuswahl";
            this.btnInfoAuswahl.Size = new System.Drawing.Size(22, 22);
            this.btnInfoAuswahl.TabIndex = 5;
            this.btnInfoAuswahl.TabStop = false;
            this.btnInfoAuswahl.Tag = "infoButton";
            this.btnInfoAuswahl.Click += new System.EventHandler(this.btnInfoAuswahl_Click);
            // 
            // pnlSelection
            // 
            this.pnlSelection.ClientArea.Controls.Add(this.btnDeselect);
            this.pnlSelection.ClientArea.Controls.Add(this.btnInfoAuswahl);
            this.pnlSelection.ClientArea.Controls.Add(this.btnSelect);
            this.pnlSelection.Location = new System.Drawing.Point(374, 201);
            this.pnlSelection.Name = "pnlSelection";
            this.pnlSelection.Size = new System.Drawing.Size(27, 94);
            this.pnlSelection.TabIndex = 51;
            // 
            // btnDeselect
            // 
            appearanceDeselect.BackColor = System.Drawing.Color.Transparent;
            appearanceDeselect.ForeColor = System.Drawing.Color.Transparent;
            appearanceDeselect.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearanceDeselect.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.btnDeselect.Appearance = appearanceDeselect;
            this.btnDeselect.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnDeselect.Location = new System.Drawing.Point(2, 59);
            this.btnDeselect.Name = "btnDeselect";
            this.btnDeselect.ShowFocusRect = false;
            this.btnDeselect.ShowOutline = false;
            this.btnDeselect.Size = new System.Drawing.Size(22, 22);
            this.btnDeselect.TabIndex = 7;
            this.btnDeselect.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnDeselect.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnDeselect.Click += new System.EventHandler(this.btnDeselect_Click);
            // 
            // btnSelect
            // 
            appearanceSelect.BackColor = System.Drawing.Color.Transparent;
            appearanceSelect.ForeColor = System.Drawing.Color.Transparent;
            appearanceSelect.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearanceSelect.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.btnSelect.Appearance = appearanceSelect;
            this.btnSelect.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            this.btnSelect.Location = new System.Drawing.Point(2, 31);
            this.btnSelect.Name = "btnSelect";
            this.btnSelect.ShowFocusRect = false;
            this.btnSelect.ShowOutline = false;
            this.btnSelect.Size = new System.Drawing.Size(22, 22);
            this.btnSelect.TabIndex = 6;
            this.btnSelect.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.btnSelect.UseHotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.btnSelect.Click += new System.EventHandler(this.btnSelect_Click);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(3, 8);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(790, 64);
            this.lblHinweis.TabIndex = 50;
            this.lblHinweis.Text = "Bestimmung der Anlegermentalität wählen Sie bitte ein Produkt und geben an, wer die Anlageentscheidung treffen soll. ";
            // 
            // toolTipBtnSelect
            // 
            this.toolTipBtnSelect.AutomaticDelay = 1000;
            // 
            // ctrlAnlegertypBestimmen1
            // 
            this.ctrlAnlegertypBestimmen1.Location = new System.Drawing.Point(3, 8);
            this.ctrlAnlegertypBestimmen1.Name = "ctrlAnlegertypBestimmen1";
            this.ctrlAnlegertypBestimmen1.Size = new System.Drawing.Size(791, 71);
            this.ctrlAnlegertypBestimmen1.Style = null;
            this.ctrlAnlegertypBestimmen1.TabIndex = 0;
            // 
            // ctrlEFAInvestmentFonds1
            // 
            this.ctrlEFAInvestmentFonds1.Location = new System.Drawing.Point(405, 78);
            this.ctrlEFAInvestmentFonds1.Name = "ctrlEFAInvestmentFonds1";
            this.ctrlEFAInvestmentFonds1.Size = new System.Drawing.Size(388, 456);
            this.ctrlEFAInvestmentFonds1.Style = null;
            this.ctrlEFAInvestmentFonds1.TabIndex = 8;
            // 
            // ctrlEFAInvestment
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.ctrlAnlegertypBestimmen1);
            this.Controls.Add(this.pnlSelection);
            this.Controls.Add(this.ctrlEFAInvestmentFonds1);
            this.Controls.Add(this.grpFondauswahl);
            this.Controls.Add(this.lblHinweis);
            this.Name = "ctrlEFAInvestment";
            this.Size = new System.Drawing.Size(798, 548);
            ((System.ComponentModel.ISupportInitialize)(this.grpFondauswahl)).EndInit();
            this.grpFondauswahl.ResumeLayout(false);
            this.pnlFENTATIA.ClientArea.ResumeLayout(false);
            this.pnlFENTATIA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neFENTATIAAnteil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSetFendeDorsBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSet_FendeDors)).EndInit();
            this.pnlSelection.ClientArea.ResumeLayout(false);
            this.pnlSelection.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
