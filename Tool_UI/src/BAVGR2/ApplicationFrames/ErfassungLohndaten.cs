/*
 * Dialog for entering further pay data of one person in a BAVGRSzenario2: existing bAV ways, a
 * yearly § 40b direct insurance premium, other gross pay items, and net additions and deductions.
 * The constructor fixes the customer, the vipa value, the scenario, the person and a one-time bAV
 * calculation. OnLoad then binds the three grids from the record, adds calculated read-only rows
 * through updateGrids, and sets the radio buttons in fillGUI. Calculated rows carry true in a
 * trailing "generated" column, are rebuilt whenever the bAV grid changes, and are never written
 * back. OK writes the grids into the record through extractValues and then applies the § 40b
 * choice, while Abbrechen puts back § 40b ways that were removed while the dialog was open.
 */
#region Using Directives
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using System.Reflection;
using Tool_Core.BAVGR2.Model.SzenarioDaten;
using Common_Core.Model.Kundendaten;
using EvraRia.Collection;
using Common_Core.Util;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Base;
using Common_Base.Enums;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_Base_Calc.Types.Personendaten.Lohndaten;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Common_UI.ButtonControls;
using Common_Base_Calc.Types.Personendaten;
using Common_Core.Model.Adapter.BAV.Output;


#endregion
namespace Tool_UI.BAVGR2.ApplicationFrames
{
    /// <summary>
    /// Summary description for ErfassungLohndaten.
    /// </summary>
    public class ErfassungLohndaten : UIDetailmasken
    {
        #region Private Fields

        /// <summary>
        /// Passed to every lookup on the customer, scenario and care situation, so all reads and
        /// writes in this dialog concern the same vipa.
        /// </summary>
        private readonly VIPA vipa;
        /// <summary>
        /// Obtained by cast in the constructor and used there to find personBAVGR and to run the
        /// bAV calculation.
        /// </summary>
        private readonly BAVGRSzenario2 szenario;
        /// <summary>
        /// Holds the Gesamtbeitrag flag, which rdbGesamtbeitragJa_CheckedChanged writes directly.
        /// </summary>
        private readonly PersonBAVGR personBAVGR;
        /// <summary>
        /// The customer record the grids are read from and written back to.
        /// </summary>
        private readonly Kunde kundeControl;
        /// <summary>
        /// Result of the single bAV calculation in the constructor. initializeGeneratedRows reads
        /// the PKV/PPV subsidy and the RV shares from its pre-conversion part.
        /// </summary>
        private IOutputBAV outputBav;
        /// <summary>
        /// Snapshot of the § 40b ways at construction time. btnAbbrechen_Click adds back any of
        /// these that are no longer in the record.
        /// </summary>
        private readonly IListJN<VersorgungswegBestand> wege40b;

        /// <summary>
        /// Calculated rows for the netto grid. Each is an object[] of text, amount, Be-/Abzug flag
        /// and true, in the column order of getGridDescriptionNettoBeAbzuege.
        /// </summary>
        private readonly IListJN<object[]> valuesNettobezuegeGenerated = new ListJN<object[]>();
        
        /// <summary>
        /// Calculated rows for the brutto grid, each in the six-column order of
        /// getGridDescriptionSonstigeBezuege and ending with true.
        /// </summary>
        private readonly IListJN<object[]> valuesSonstigeBezuegeGenerated = new ListJN<object[]>();
        private UltraGroupBox gbBruttoBezuege;
        

        private System.ComponentModel.IContainer components;
        private UltraGroupBox gbNettoBeAbzuege;
        /// <summary>
        /// Grid of bAV ways in monthly amounts. Any change to its rows is mirrored into
        /// mainGridNettoBeAbzuege through updateGrids.
        /// </summary>
        private MainGrid mainGridBAV;
        protected UltraButton btnBAVLoeschen;
        protected UltraButton btnBAVNeu;
        public UltraLabel label4;
        private MainGrid mainGridSonstigeBezuege;
        /// <summary>
        /// rdbJa and rdbNein sit in the same group box, so checking one unchecks the other. Only
        /// rdbJa has a CheckedChanged handler, and that handler therefore also runs when Nein is
        /// chosen.
        /// </summary>
        private RadioButton rdbNein;
        private RadioButton rdbJa;
        protected UltraButton btnSonstigeBezuegeLoeschen;
        protected UltraButton btnSonstigeBezuegeNeu;
        protected UltraButton btnNettoBeAbzuegeLoeschen;
        protected UltraButton btnNettoBeAbzuegeNeu;
        private MainGrid mainGridNettoBeAbzuege;
        private InfoButton infoBrutto;
        private InfoButton infoBAV;
        private InfoButton infoNetto;
        private InfoButton btnInfoDV;
        /// <summary>
        /// Paired like rdbJa and rdbNein, but inside pnlAusweisgesamtbeitragVersorgungswerk. Only
        /// rdbGesamtbeitragJa carries a handler.
        /// </summary>
        private RadioButton rdbGesamtbeitragNein;
        private RadioButton rdbGesamtbeitragJa;
        public UltraLabel ultraLabel1;
        private Panel pnlAusweisgesamtbeitragVersorgungswerk;
        public UltraLabel labelBeitrag40b;
        /// <summary>
        /// Holds a yearly amount. btnOk_Click stores its value unchanged as the savings amount of
        /// the first § 40b way.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neBeitrag40b;
        #endregion

        /// <summary>
        /// kunde1 and vipa1 are kept for the dialog's lifetime. The scenario, the person, the § 40b
        /// snapshot and the bAV output are all derived from them here, before the form loads.
        /// </summary>
        public ErfassungLohndaten(Kunde kunde1, VIPA vipa1)
        {
            // Runs first so the controls exist before the key handler and the visual style are
            // applied to the form.
            this.InitializeComponent();


            this.registerKeyEventHandler(this);
            this.setVisualStyle();

            this.kundeControl = kunde1;
            this.vipa = vipa1;
            // The customer's scenario must be a BAVGRSzenario2, otherwise this cast throws.
            this.szenario = (BAVGRSzenario2)this.kundeControl.getSzenario();
            this.personBAVGR = this.szenario.getPersonBAVGR(this.vipa);
            // Taken before any radio button event can remove § 40b ways, so it reflects the record
            // as it was when the dialog opened.
            this.wege40b = this.kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes40b(), this.vipa);

            outputBav = this.szenario.berechneBAV(kunde1, vipa1, 0, null, false);
        }

        #region Custom Initialization

        /// <summary>
        /// Init the controls
        /// </summary>
        private void customInitialization()
        {
            // Without an application context, for example in the designer, the images and grids
            // are not set up.
            if (Common_Base.Application.AppContextProvider.getApplicationContext() == null) { return; }

            // Both "Neu" buttons and the netto "Neu" button share one image, and the three
            // "Löschen" buttons share the other.
            this.btnBAVNeu.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("NeuerKunde.png");
            this.btnBAVLoeschen.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Loeschen.png");
            this.btnNettoBeAbzuegeNeu.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("NeuerKunde.png");
            this.btnNettoBeAbzuegeLoeschen.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Loeschen.png");
            this.btnSonstigeBezuegeNeu.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("NeuerKunde.png");
            this.btnSonstigeBezuegeLoeschen.Appearance.Image = Common_Core.Util.ResourceHelper.getResourceImage("Loeschen.png");

            // initializeGrids must come first, because updateGrids reads mainGridBAV rows and
            // inserts into the bound bands of the other two grids.
            this.initializeGrids();
            this.updateGrids();
        }

        /// <summary>
        /// base.OnLoad runs first, then the grids are built, and fillGUI runs last.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            this.customInitialization();
            this.fillGUI();
        }

        #endregion

        #region Methods

        #region Public Methods

        #endregion

        #region Protected Methods

        /// <summary>
        /// Sets the § 40b controls and the Versorgungswerk panel from the record. Setting
        /// rdbJa.Checked raises rdbJa_CheckedChanged when the value changes, so this also runs that
        /// handler.
        /// </summary>
        protected virtual void fillGUI()
        {
            // A § 40b contribution counts as present only when the amount for the year of the
            // calculation date is greater than 0.
            bool beitrag40bVorhanden = 0 < Common_Core.Module.ModulBAV.getBAVBeitrag40b(this.kundeControl, this.vipa, Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear());



            // Same § 40b lookup as in btnOk_Click and rdbJa_CheckedChanged. Here it only supplies
            // the amount shown in neBeitrag40b.
            var bAVDirektversicherungText = kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes40b(), this.vipa);

            // rdbNein is assigned after rdbJa, so the pair matches the record even when rdbJa
            // keeps its value and raises no event, for example when no contribution exists and
            // rdbJa stays unchecked.
            this.rdbJa.Checked = beitrag40bVorhanden;
            this.rdbNein.Checked = !beitrag40bVorhanden;
            // Label and amount field are shown only when a contribution is present. The handler
            // sets them again when rdbJa actually changes.
            this.labelBeitrag40b.Visible = beitrag40bVorhanden;
            this.neBeitrag40b.Visible = beitrag40bVorhanden;

            

            if (beitrag40bVorhanden)
            {
                bAVDirektversicherungText = kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes40b(), this.vipa);
                if (bAVDirektversicherungText.size() >0)
                {
                    // The first § 40b way supplies the yearly amount, and further ways are not
                    // shown.
                    neBeitrag40b.Value = bAVDirektversicherungText.get(0).getSparleistung();
                }
              
            }

            // The option for showing the Gesamtbeitrag in the pay slip is visible only for people
            // whose Pflichtversorgung is Versorgungswerk.
            this.pnlAusweisgesamtbeitragVersorgungswerk.Visible = this.kundeControl.getPerson(vipa).getPflichtversorgung() == Pflichtversorgung.Versorgungswerk;
            // Setting rdbGesamtbeitragJa raises its handler only when the value changes, and the
            // handler writes the same value back to personBAVGR.
            this.rdbGesamtbeitragJa.Checked = this.personBAVGR.isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung();
            this.rdbGesamtbeitragNein.Checked = !this.personBAVGR.isAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung();
        }

        /// <summary>
        /// Extracts values from the form to the kunde-object
        /// </summary>
        private void extractValues()
        {
            //erst einmal alle Wege löschen, die rausgelöscht wurden, damit für 40b nichts gelöscht wird
            IListJN<VersorgungswegBestand> wegeAlle = kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes2(), this.vipa);

            // These two lists are cleared below and refilled only from the user rows of the two
            // lower grids.
            var sonstigeBezuege = kundeControl.getPerson(vipa).getLohndaten().getBruttoBezuege();
            var beAbzuege = kundeControl.getPerson(vipa).getLohndaten().getNettoAbBezuege();

            // The stored brutto and netto lists are rebuilt from scratch. Generated rows are
            // skipped below because they are derived from other data and recreated on every
            // updateGrids, so only user rows are kept.
            sonstigeBezuege.clear();
            beAbzuege.clear();

            
            //zuerst alle löschen, die nicht mehr im Grid sind
            bool existsInGrid;
            // First pass: a stored bAV way whose id matches no grid row was deleted in the grid,
            // so it is removed from the record. For example, with stored ids a and b and only row
            // a left in the grid, b is removed.
            foreach (VersorgungswegBestand vorhanden in wegeAlle)
            {
                existsInGrid = false;
                foreach (UltraGridRow row in mainGridBAV.Rows)
                {
                    // The hidden id cell. It holds String.Empty for rows added with btnBAVNeu.
                    string id = (string)row.Cells["id"].Value;
                    if (vorhanden.getId() == id)
                    {
                        existsInGrid = true;
                    }
                }
                if (!existsInGrid)
                {
                    kundeControl.getVersorgungssituation().removeVersorgungsweg(vorhanden);
                }
            }



            // A row added with btnBAVNeu carries String.Empty as its id, so it never matches a
            // stored way and falls through to the "add new way" branch.
            foreach (UltraGridRow row in mainGridBAV.Rows)
            {
                // Second pass: a row whose id matches a stored way updates that way in place. Any
                // other row becomes a new way below.
                existsInGrid = false;

                foreach (VersorgungswegBestand vorhanden in wegeAlle)
                {
                    if ((vorhanden.getId() == (string)row.Cells["id"].Value))
                    {
                        // Type, employer share and employee share are all taken from the row, so
                        // changing the type in the grid alters the stored way rather than creating
                        // a second one.
                        vorhanden.setVersorgungswegType((VersorgungswegType)row.Cells["bestehendeBAV"].Value);
                        // The grid shows monthly amounts and the record holds yearly ones. For
                        // example, 100 per month in the grid is stored as 1200.
                        vorhanden.setSparleistung_BAVAG((decimal)row.Cells["arbeitgeberbeitrag"].Value * 12);
                        vorhanden.setSparleistung((decimal)row.Cells["arbeitnehmerbeitrag"].Value * 12);
                        existsInGrid = true;
                    }
                }

                if (!existsInGrid)
                {
                    // A new way gets its type from the row and is tied to this dialog's vipa
                    // before it is added to the care situation.
                    VersorgungswegBestand weg = new VersorgungswegBestand((VersorgungswegType)row.Cells["bestehendeBAV"].Value);
                    weg.setSparleistung_BAVAG((decimal)row.Cells["arbeitgeberbeitrag"].Value * 12);
                    weg.setSparleistung((decimal)row.Cells["arbeitnehmerbeitrag"].Value * 12);
                    weg.setVipa(this.vipa);

                    kundeControl.getVersorgungssituation().addVersorgungsweg(weg);
                }
            }

            // Each user row becomes a BruttoBezug. The label comes from the cell text, while the
            // amount and the three flags come from cell values in grid column order.
            foreach (UltraGridRow row in mainGridSonstigeBezuege.Rows)
            {
                // Rows flagged as generated are calculated from other data and are not saved as
                // user entries.
                if ((bool)row.Cells["generated"].Value == false)
                {
                    BruttoBezug weg = new BruttoBezug();
                    weg.setBezeichnung(row.Cells["sonstigeBruttobezuege"].Text);
                    weg.setBetrag((decimal)row.Cells["betrag"].Value);
                    weg.setSteuerMerkmal((SteuerMerkmal)row.Cells["st"].Value);
                    weg.setSvMerkmal((SVMerkmal)row.Cells["sv"].Value);
                    weg.setLohnGesamtMerkmal((LohnGesamtMerkmal)row.Cells["gb"].Value);
                    sonstigeBezuege.add(weg);
                }
            }


            // Same pattern for the netto grid: each user row becomes a NettoAbBezug with text,
            // amount and Be-/Abzug flag.
            foreach (UltraGridRow row in mainGridNettoBeAbzuege.Rows)
            {
                if ((bool)row.Cells["generated"].Value == false)
                {
                    NettoAbBezug weg = new NettoAbBezug();
                    weg.setBezeichnung(row.Cells["nettobeabzuege"].Text);
                    weg.setBetrag((decimal)row.Cells["betrag"].Value);
                    weg.setNettoBeAbzugMerkmal((NettoBeAbzugMerkmal)row.Cells["beAbzug"].Value);
                    beAbzuege.add(weg);
                }
            }
        }

        /// <summary>
        /// Rebuilds the calculated rows for both lower grids from the wage data, from outputBav and
        /// from the current bAV grid. Both lists are cleared first, so repeated calls do not pile
        /// up duplicate rows.
        /// </summary>
        private void initializeGeneratedRows()
        {
            valuesSonstigeBezuegeGenerated.clear();
            valuesNettobezuegeGenerated.clear();

            // Both VL shares come from the stored wage data, not from the grids, so these rows
            // change only when that data changes.
            decimal vlArbeitgeber = kundeControl.getPerson(this.vipa).getLohndaten().getVLBeitragArbeitgeber();
            decimal vlArbeitnehmer = kundeControl.getPerson(this.vipa).getLohndaten().getVLBeitragArbeitnehmer();

            // Only the employer share counts as a gross pay item. For example, 40 gives a brutto
            // row of 40 marked as tax-liable and SV-liable.
            if (vlArbeitgeber > 0)
            {
                valuesSonstigeBezuegeGenerated.add(new object[] { "VL-Arbeitgeberbeitrag" , vlArbeitgeber,
            SteuerMerkmal.Steuerpflichtig, SVMerkmal.Beitragspflichtig, LohnGesamtMerkmal.brutto, true});
            }

            // The net row combines both VL shares. For example, an employer share of 40 and an
            // employee share of 20 give a 60 deduction.
            if (vlArbeitgeber > 0 || vlArbeitnehmer > 0)
            {
                valuesNettobezuegeGenerated.add(new object[] { "Vermögenswirksame Leistungen" , vlArbeitgeber+vlArbeitnehmer,
                NettoBeAbzugMerkmal.Abzug, true});
                }

           
           

            //Bezuege
            if (outputBav.getOutputBAV_VorUmwandlung().getAGZuschussPKVPPV() > 0)
            {
                valuesNettobezuegeGenerated.add(new object[] { "Zuschuss PKV/PPV" , 
                    outputBav.getOutputBAV_VorUmwandlung().getAGZuschussPKVPPV(),
                NettoBeAbzugMerkmal.Bezug, true});
                    }
            

            // outputBav is computed once in the constructor. These rows therefore reflect the data
            // as it was when the dialog opened.
            if (outputBav.getOutputBAV_VorUmwandlung().getRVBeitragAG() > 0)
            {
                // The Gesamtbeitrag and AG-Zuschuss rows are built only when the employer RV share
                // is positive, the Berufsgruppe is A and the Pflichtversorgung is Versorgungswerk.
                var personBerufsgruppe = kundeControl.getPerson(vipa).getBerufsgruppe();
                var personPflichtversorgung = kundeControl.getPerson(vipa).getPflichtversorgung();

                if (personBerufsgruppe == Berufsgruppe.A && personPflichtversorgung == Pflichtversorgung.Versorgungswerk)
                {
                    string textVW = (personPflichtversorgung == Pflichtversorgung.Versorgungswerk) ? " Versorgungswerk" : "";

                    // With an employee share of 300 and an employer share of 300, this adds a 600
                    // Gesamtbeitrag deduction. The next row then adds a 300 AG-Zuschuss addition.
                    if (outputBav.getOutputBAV_VorUmwandlung().getRVBeitragAN() > 0)
                    {
                        valuesNettobezuegeGenerated.add(new object[] { "Gesamtbeitrag" + textVW , 
                            outputBav.getOutputBAV_VorUmwandlung().getRVBeitragAN() + outputBav.getOutputBAV_VorUmwandlung().getRVBeitragAG(),
                        NettoBeAbzugMerkmal.Abzug, true});
                            }
                    // Added whenever the outer conditions hold, even when the employee share is 0
                    // and no Gesamtbeitrag row was added.
                    valuesNettobezuegeGenerated.add(new object[] { "AG-Zuschuss" + textVW , 
                            outputBav.getOutputBAV_VorUmwandlung().getRVBeitragAG(),
                        NettoBeAbzugMerkmal.Bezug, true});
                            } 
            }
            

            // Mirrored bAV rows go last in the list. insertGeneratedRows moves each new row to the
            // top, so they end up above the others: values VL, PKV, bav1, bav2 display as bav2,
            // bav1, PKV, VL, followed by the user rows.
            initializeNettoBeAbzuegeGenerated();
        }

        /// <summary>
        /// Every bAV grid row is mirrored into the netto grid as a deduction of its monthly
        /// employee share. Because of this, any change in the bAV grid has to trigger updateGrids.
        /// </summary>
        private void initializeNettoBeAbzuegeGenerated()
        {

            // Iterates the current grid rows, including unsaved ones from btnBAVNeu, so the netto
            // grid follows edits before OK is pressed.
            foreach (UltraGridRow row in mainGridBAV.Rows)
            {
                // The label is the display text of the type cell and the amount is the monthly
                // employee share as shown. For example, a row with 50 gives a deduction of 50.
                valuesNettobezuegeGenerated.add(new object[] { row.Cells["bestehendeBAV"].Text , row.Cells["arbeitnehmerbeitrag"].Value,
                NettoBeAbzugMerkmal.Abzug, true});
                    }
            
        }

        /// <summary>
        /// Rows that were calculated from other data cannot be deleted by the user. Nothing happens
        /// when no row is active.
        /// </summary>
        private void deleteSelectedRow(UltraGrid grid)
        {
            UltraGridRow ar = grid.ActiveRow;
            if (ar == null) { return; }
            if ((bool)ar.Cells["generated"].Value == false)
            {
                // Delete(false) removes the row without the grid's confirmation prompt.
                grid.ActiveRow.Delete(false);
            }
        }

        /// <summary>
        /// Deleting a row shifts the indexes of the rows after it. The scan therefore restarts from
        /// the top after each deletion, and it ends once a full pass finds no generated row.
        /// </summary>
        private void deleteGeneratedRows(UltraGrid grid)
        {
            // With n generated rows this makes n + 1 nested calls, and the last one finds none.
            for (int i = 0; i < grid.Rows.Count; i++)
            {
                UltraGridRow row = grid.Rows[i];
                if ((bool)row.Cells["generated"].Value == true)
                {
                    row.Delete(false);
                    deleteGeneratedRows(grid);
                    return;
                }
            }
        }

        /// <summary>
        /// The order matters: the generated values are rebuilt first, then the old generated rows
        /// are removed, and only then are the new ones inserted and locked. BeginUpdate and
        /// EndUpdate keep the grids from repainting between these steps.
        /// </summary>
        private void updateGrids()
        {
            this.mainGridSonstigeBezuege.BeginUpdate();
            this.mainGridNettoBeAbzuege.BeginUpdate();

            // Must come before the inserts. Because it reads mainGridBAV, the bAV grid has to hold
            // the current edit already.
            initializeGeneratedRows();
            // Only rows flagged true are removed, so user rows flagged false stay as they are.
            this.deleteGeneratedRows(mainGridSonstigeBezuege);
            this.deleteGeneratedRows(mainGridNettoBeAbzuege);

            this.insertGeneratedRows(mainGridSonstigeBezuege, valuesSonstigeBezuegeGenerated);
            this.insertGeneratedRows(mainGridNettoBeAbzuege, valuesNettobezuegeGenerated);

            // Runs after the inserts so the new generated rows are locked too, while user rows
            // stay editable.
            this.markGeneratedRowsReadonly(mainGridSonstigeBezuege);
            this.markGeneratedRowsReadonly(mainGridNettoBeAbzuege);

            this.mainGridSonstigeBezuege.EndUpdate();
            this.mainGridNettoBeAbzuege.EndUpdate();
        }

        /// <summary>
        /// Each object[] must follow the column order of the grid description. The last column is
        /// always the "generated" flag, and it is forced to true here.
        /// </summary>
        private void insertGeneratedRows(MainGrid grid, IListJN<object[]> values)
        {
            foreach (object[] value in values)
            {
                // AddNew appends an empty row to band 0, and its cells are then filled by
                // position.
                UltraGridRow ugr = grid.DisplayLayout.Bands[0].AddNew();
                for (int i = 0; i < value.Length; i++)
                {
                    ugr.Cells[i].Value = value[i];
                }
                ugr.Cells[ugr.Cells.Count - 1].Value = true;
                // Each new row is moved to the top of the grid, so the generated rows appear above
                // the user rows. They end up in the reverse order of the values list.
                ugr.ParentCollection.Move(ugr, 0);

                // Keeps the row that was just moved visible in the grid's scroll region.
                grid.ActiveRowScrollRegion.ScrollRowIntoView(ugr);
            }
        }

        /// <summary>
        /// Binds the three grids to their descriptions and to the data from the record. The
        /// generated rows are added afterwards by updateGrids.
        /// </summary>
        private void initializeGrids()
        {
            // The data arrays are positional, so each grid's description and data must list the
            // columns in the same order.
            this.mainGridBAV.setData(this.getGridDescriptionBAV(), this.getGridDataBAV());
            this.mainGridSonstigeBezuege.setData(this.getGridDescriptionSonstigeBezuege(), this.getGridDataSonstigeBruttoBezuege());
            this.mainGridNettoBeAbzuege.setData(this.getGridDescriptionNettoBeAbzuege(), this.getGridDataNettoBeAbzuege());

            foreach (UltraGrid grid in new UltraGrid[] { mainGridBAV, this.mainGridSonstigeBezuege, this.mainGridNettoBeAbzuege })
            {
                // Clicking a cell enters edit mode with its text selected, and Tab leaves the grid
                // after its last cell.
                grid.DisplayLayout.Bands[0].Override.CellClickAction = CellClickAction.EditAndSelectText;
                grid.DisplayLayout.TabNavigation = TabNavigation.NextControlOnLastCell;
                locateGridTextAlign(grid);
            }

            // Only the amount columns get the currency style and the reset of invalid input.
            this.SetCurrencyInputOnGridCell(this.mainGridBAV, 0, "arbeitgeberbeitrag");
            this.SetCurrencyInputOnGridCell(this.mainGridBAV, 0, "arbeitnehmerbeitrag");
            this.SetCurrencyInputOnGridCell(this.mainGridSonstigeBezuege, 0, "betrag");
            this.SetCurrencyInputOnGridCell(this.mainGridNettoBeAbzuege, 0, "betrag");
        }

        /// <summary>
        /// The column is set to non-negative currency with a minimum of 0, so entered amounts can
        /// never be negative.
        /// </summary>
        private void SetCurrencyInputOnGridCell(UltraGrid grid, int bandindex, string colName)
        {
            UltraGridColumn column = grid.DisplayLayout.Bands[bandindex].Columns[colName];
            column.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CurrencyNonNegative;
            column.PromptChar = ' ';
            // The handler is added once per call, to the editor of this one column.
            column.Editor.BeforeExitEditMode += new BeforeExitEditModeEventHandler(Editor_BeforeExitEditMode);
            column.MinValue = 0;
        }

        /// <summary>
        /// Input that is still invalid when editing ends is replaced by 0, so the decimal casts in
        /// extractValues always get a value.
        /// </summary>
        private void Editor_BeforeExitEditMode(object sender, BeforeExitEditModeEventArgs e)
        {
            // Only the currency columns set up in SetCurrencyInputOnGridCell attach this handler,
            // so sender is their editor.
            EditorWithMask editor = (EditorWithMask)sender;
            if (editor.IsValid == false)
            { editor.Value = 0; }
        }

        private void locateGridTextAlign(UltraGrid grid)
        {
            // Covers all columns of band 0, hidden ones included.
            foreach (UltraGridColumn column in grid.DisplayLayout.Bands[0].Columns)
            {
                column.Header.Appearance.TextHAlign = HAlign.Left;
            }
        }

        /// <summary>
        /// This relies on the "generated" flag being the last column, as in both grid descriptions.
        /// Generated rows become read-only so users cannot edit calculated values.
        /// </summary>
        private void markGeneratedRowsReadonly(UltraGrid grid)
        {
            foreach (UltraGridRow row in grid.Rows)
            {
                // Reads the last cell of any grid it is given. The bAV grid is never passed here,
                // because its last column is the string id.
                if ((bool)row.Cells[row.Cells.Count - 1].Value)
                {
                    row.Activation = Activation.NoEdit;
                }
            }
        }

        /// <summary>
        /// The cells of each row follow the column order of getGridDescriptionBAV: type, monthly
        /// employer share, monthly employee share, and id. The yearly stored values are divided by
        /// 12 for display.
        /// </summary>
        private IListJN<object[]> getGridDataBAV()
        {
            IListJN<object[]> data = new ListJN<object[]>();

            var bavWege = kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes2(), this.vipa);
            foreach (VersorgungswegBestand weg in bavWege)
            {
                // Stored yearly shares are divided by 12 for display. A stored 1200 shows as 100,
                // and extractValues multiplies it back to 1200.
                data.add(new object[] { weg.getVersorgungswegType(), weg.getSparleistung_BAVAG()/12,
                weg.getSparleistung()/12, weg.getId()}); 
                    }
            
            return data;
        }

        /// <summary>
        /// The generated values come first, then the stored user entries. User entries are flagged
        /// false, so extractValues saves them again.
        /// </summary>
        private IListJN<object[]> getGridDataSonstigeBruttoBezuege()
        {
            IListJN<object[]> data = new ListJN<object[]>();
            // At the first call from customInitialization this list is still empty, because
            // updateGrids fills it only afterwards.
            data.addAll(this.valuesSonstigeBezuegeGenerated);

            var sonstigeBezuege = kundeControl.getPerson(vipa).getLohndaten().getBruttoBezuege();

            foreach (IBruttoBezug berwAbz in sonstigeBezuege)
            {
                data.add(new object[] { berwAbz.getBezeichnung(), berwAbz.getBetrag(),
                berwAbz.getSteuerMerkmal(), berwAbz.getSvMerkmal(), berwAbz.getLohnGesamtMerkmal(), false});
            }

            return data;
        }

        /// <summary>
        /// Same pattern as getGridDataSonstigeBruttoBezuege for the netto grid: generated values
        /// first, then stored entries as text, amount, Be-/Abzug flag and false.
        /// </summary>
        private IListJN<object[]> getGridDataNettoBeAbzuege()
        {
            IListJN<object[]> data = new ListJN<object[]>();
            data.addAll(this.valuesNettobezuegeGenerated);

            var beAbzuege = kundeControl.getPerson(vipa).getLohndaten().getNettoAbBezuege();

            foreach (INettoAbBezug berwAbz in beAbzuege)
            {
                data.add(new object[] { berwAbz.getBezeichnung(), berwAbz.getBetrag(),
                berwAbz.getNettoBeAbzugMerkmal(), false});
            }

            return data;
        }

        /// <summary>
        /// btnBAVNeu_Click writes cells 0 to 3 in this column order, so the four columns must not
        /// be reordered.
        /// </summary>
        protected virtual IListJN<GridColumnDescription> getGridDescriptionBAV()
        {
            IListJN<GridColumnDescription> columnsDescription = new ListJN<GridColumnDescription>();


            Dictionary<object, string> dictBAV = new Dictionary<object, string>();
            // Dictionary.Add throws on a duplicate key, so the values from getValuesBAVGR2 must be
            // distinct. The dictionary supplies the dropdown texts of the type column.
            foreach (VersorgungswegType weg in EnumHelper.getValuesBAVGR2())
            {
                dictBAV.Add(weg, weg.getEnumTextPair().getText());
            }

            columnsDescription.add(new GridColumnDescription("Bestehende bAV", typeof(Enum), 380, String.Empty, true, true, dictBAV, "bestehendeBAV", false, GridColumnDescription.TextAlignment.LEFT));
            columnsDescription.add(new GridColumnDescription("Arbeitgeberbeitrag", typeof(decimal), 150, "C2", true, true, "arbeitgeberbeitrag", false));
            columnsDescription.add(new GridColumnDescription("Arbeitnehmerbeitrag", typeof(decimal), 150, "C2", true, true, "arbeitnehmerbeitrag", false));
            // The id column has width 0 and keeps the link between a grid row and its stored way.
            columnsDescription.add(new GridColumnDescription("Id", typeof(String), 0, String.Empty, false, "id", false));


            return columnsDescription;
        }

        /// <summary>
        /// The six columns match the object[] layout of valuesSonstigeBezuegeGenerated and
        /// btnSonstigeBezuegeNeu_Click. The hidden boolean generated column has to stay last.
        /// </summary>
        protected virtual IListJN<GridColumnDescription> getGridDescriptionSonstigeBezuege()
        {
            IListJN<GridColumnDescription> columnsDescription = new ListJN<GridColumnDescription>();


            Dictionary<object, string> dictSteuerMerkmal = new Dictionary<object, string>();
            foreach (SteuerMerkmal weg in EnumUtilsJN.getEnumValues(typeof(SteuerMerkmal)))
            {
                dictSteuerMerkmal.Add(weg, weg.getEnumTextPair().getText());
            }

            Dictionary<object, string> dictSVMerkmal = new Dictionary<object, string>();
            foreach (SVMerkmal weg in EnumUtilsJN.getEnumValues(typeof(SVMerkmal)))
            {
                dictSVMerkmal.Add(weg, weg.getEnumTextPair().getText());
            }

            Dictionary<object, string> dictLohnMerkmal = new Dictionary<object, string>();
            foreach (LohnGesamtMerkmal weg in EnumUtilsJN.getEnumValues(typeof(LohnGesamtMerkmal)))
            {
                dictLohnMerkmal.Add(weg, weg.getEnumTextPair().getText());
            }

            // The header text changes when an employer VL share exists, because a generated VL row
            // then appears in this grid.
            string sonstigeBruttobezuege = "Sonstige Brutto-Bezüge";
            // Evaluated when initializeGrids builds the description, so the header keeps this text
            // while the dialog is open.
            if (kundeControl.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber() > 0)
            {
                sonstigeBruttobezuege = "VL-Arbeitgeberbeitrag und sonstige  Brutto-Bezüge";
            }
            columnsDescription.add(new GridColumnDescription(sonstigeBruttobezuege, typeof(string), 380, String.Empty,
                true, true, GridColumnDescription.TextAlignment.LEFT, "sonstigeBruttobezuege", false, GridColumnDescription.TextAlignment.LEFT));
            columnsDescription.add(new GridColumnDescription("Betrag", typeof(decimal), 150, "C2", true, true, "betrag", false));
            columnsDescription.add(new GridColumnDescription("St", typeof(Enum), 50, String.Empty, true, true, dictSteuerMerkmal, "st", false, GridColumnDescription.TextAlignment.CENTER));
            columnsDescription.add(new GridColumnDescription("SV", typeof(Enum), 50, String.Empty, true, true, dictSVMerkmal, "sv", false, GridColumnDescription.TextAlignment.CENTER));
            columnsDescription.add(new GridColumnDescription("GB", typeof(Enum), 50, String.Empty, true, true, dictLohnMerkmal, "gb", false, GridColumnDescription.TextAlignment.CENTER));
            columnsDescription.add(new GridColumnDescription(String.Empty, typeof(bool), 0, String.Empty, false, "generated", false));

            return columnsDescription;
        }

         /// <summary>
         /// Four columns, with generated last, matching valuesNettobezuegeGenerated and
         /// btnNettoBeAbzuegeNeu_Click.
         /// </summary>
         protected virtual IListJN<GridColumnDescription> getGridDescriptionNettoBeAbzuege()
        {
            IListJN<GridColumnDescription> columnsDescription = new ListJN<GridColumnDescription>();

            Dictionary<object, string> dictBeAbzug = new Dictionary<object, string>();
            foreach (NettoBeAbzugMerkmal weg in EnumUtilsJN.getEnumValues(typeof(NettoBeAbzugMerkmal)))
            {
                dictBeAbzug.Add(weg, weg.getEnumTextPair().getText());
            }

            columnsDescription.add(new GridColumnDescription("Netto-Bezüge und -Abzüge", typeof(string), 380, String.Empty,
                true, true, GridColumnDescription.TextAlignment.LEFT, "nettobeabzuege", false, GridColumnDescription.TextAlignment.LEFT));
            columnsDescription.add(new GridColumnDescription("Betrag", typeof(decimal), 150, "C2", true, true, "betrag", false));
            columnsDescription.add(new GridColumnDescription("Be-/Abzug", typeof(Enum), 150, String.Empty, true, true, dictBeAbzug, "beAbzug", false, GridColumnDescription.TextAlignment.CENTER));
            columnsDescription.add(new GridColumnDescription(String.Empty, typeof(bool), 0, String.Empty,false, "generated", false));

            return columnsDescription;
        }

        #endregion

        #endregion

        #region Event Handler

        #region Click-Events

        /// <summary>
        /// Save the called data and close the input mask
        /// </summary>
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // The grids are written back first. The § 40b way is then created, updated or removed
            // according to the Ja/Nein choice.
            this.extractValues();


            // Read after extractValues, which removes only ways from the getBavTypes2 lookup.
            var bAVDirektversicherungText = kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes40b(), this.vipa);
            if (this.rdbJa.Checked)
            {
                if (bAVDirektversicherungText.size() > 0)
                {
                    // Only the first § 40b way takes the entered amount. The field holds a yearly
                    // premium and is stored without conversion.
                    bAVDirektversicherungText.get(0).setSparleistung(neBeitrag40b.Value);
                }
                else
                {
                    // Creates a § 40b way with the entered yearly amount when none is present for
                    // this vipa.
                    var zsw = new Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand(VersorgungswegType.BAV_DV_40b);
                    zsw.setSparleistung(neBeitrag40b.Value);
                    zsw.setVipa(vipa);

                    kundeControl.getVersorgungssituation().addVersorgungsweg(zsw);
                }


            }
            else
            {
                // With Nein, every § 40b way of this vipa is removed. rdbJa_CheckedChanged may
                // already have done this when Nein was chosen.
                foreach (VersorgungswegBestand weg in bAVDirektversicherungText)
                {
                    kundeControl.getVersorgungssituation().removeVersorgungsweg(weg);
                }
            }

            // Setting DialogResult lets the caller tell OK apart from Abbrechen.
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            // Nein removes the § 40b ways from the record at once: Abbrechen puts them back.
            foreach (VersorgungswegBestand weg in this.wege40b)
            {
                // A way that is still in the record is skipped, so no way is added twice.
                if (!this.kundeControl.getVersorgungssituation().getVersorgungswegListe().contains(weg))
                {
                    this.kundeControl.getVersorgungssituation().addVersorgungsweg(weg);
                }
            }
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }

        #endregion

        #region Closing Form

        /// <param name="e"></param>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Only forwards to the base class.
            base.OnFormClosing(e);
        }


        #endregion

        /// <summary>
        /// A new bAV row starts with type Unbekannt, zero amounts and an empty id, which marks it
        /// as not yet stored.
        /// </summary>
        private void btnBAVNeu_Click(object sender, System.EventArgs e)
        {
            // Cells are set by index in the column order of getGridDescriptionBAV.
            UltraGridRow row = this.mainGridBAV.DisplayLayout.Bands[0].AddNew();
            row.Cells[0].Value = VersorgungswegType.Unbekannt;
            row.Cells[1].Value = 0;
            row.Cells[2].Value = 0;
            row.Cells[3].Value = String.Empty;

            // Refreshes the netto grid so the new row appears there at once as a deduction of 0.
            updateGrids();
        }

        /// <summary>
        /// The cell indexes follow getGridDescriptionSonstigeBezuege. The last cell, set to false,
        /// marks the row as a user entry.
        /// </summary>
        private void btnSonstigeBezuegeNeu_Click(object sender, System.EventArgs e)
        {
            // Brutto rows are not mirrored into another grid, so no updateGrids call follows.
            UltraGridRow row = this.mainGridSonstigeBezuege.DisplayLayout.Bands[0].AddNew();
            row.Cells[0].Value = String.Empty;
            row.Cells[1].Value = 0;
            row.Cells[2].Value = SteuerMerkmal.Steuerpflichtig;
            row.Cells[3].Value = SVMerkmal.Beitragspflichtig;
            row.Cells[4].Value = LohnGesamtMerkmal.brutto;
            row.Cells[5].Value = false;
        }


        private void btnNettoBeAbzuegeNeu_Click(object sender, System.EventArgs e)
        {
            // Starts as a deduction of 0, and the trailing false makes it a user row that
            // extractValues saves.
            UltraGridRow row = this.mainGridNettoBeAbzuege.DisplayLayout.Bands[0].AddNew();
            row.Cells[0].Value = String.Empty;
            row.Cells[1].Value = 0;
            row.Cells[2].Value = NettoBeAbzugMerkmal.Abzug;
            row.Cells[3].Value = false;
        }

        /// <summary>
        /// The bAV grid has no generated column, so any active row can be deleted here. The
        /// deletion event then refreshes the netto grid.
        /// </summary>
        private void btnBAVLoeschen_Click(object sender, EventArgs e)
        {
            var ar = this.mainGridBAV.ActiveRow;
            if (ar != null)
            {
                ar.Delete(false);
            }
        }

        private void btnSonstigeBezuegeLoeschen_Click(object sender, EventArgs e)
        {
            // Goes through deleteSelectedRow, which refuses generated rows.
            this.deleteSelectedRow(this.mainGridSonstigeBezuege);
        }

        private void btnNettoBeAbzuegeLoeschen_Click(object sender, EventArgs e)
        {
            this.deleteSelectedRow(this.mainGridNettoBeAbzuege);
        }

        /// <summary>
        /// This is wired to cell updates, row updates and row deletions of the bAV grid, so that
        /// the mirrored deductions stay current.
        /// </summary>
        private void mainGridBAV_AfterRowInsert(object sender, EventArgs e)
        {
            // A single handler for three events with different argument types. It uses neither
            // sender nor e.
            this.updateGrids();
        }

        /// <summary>
        /// Pressing Enter clears the active cell, which ends editing and commits the value.
        /// </summary>
        private void mainGrid_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                // Only MainGrid controls subscribe to this handler, so the cast to UltraGrid
                // holds.
                UltraGrid uGrid = (UltraGrid)sender;
                uGrid.ActiveCell = null;
            }
        }
        private void mainGridBAV_AfterCellListCloseUp(object sender, CellEventArgs e)
        {
            // A further trigger for updateGrids, raised when a dropdown list in the bAV grid
            // closes, such as the type list.
            this.updateGrids();
        }


        private void btnInfoDV_Click(object sender, EventArgs e)
        {
            // Each info handler passes a key and the same text twice to openInfoBox.
            this.openInfoBox("InfoBAVGRBeitraegeDV40b", "Beitragszahlung Direktversicherung nach § 40b EStG", "Beitragszahlung Direktversicherung nach § 40b EStG");
        }

        private void btnInfoSonstigeBezuege_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBAVGRErlaeuterungStSVGB", "Sonstige Brutto-Bezüge", "Sonstige Brutto-Bezüge");
        }

        private void infoBAV_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBAVGRErlaeuterungBestehendeBAV", "Brutto-Bezug bestehende bAV", "Brutto-Bezug bestehende bAV");
        }

        private void infoNetto_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoBAVGRErlaeuterungNettoBeAbzuege", "Netto-Bezüge und -Abzüge", "Netto-Bezüge und -Abzüge");
        }

        /// <summary>
        /// The choice is stored on the person at once; the panel is not refilled, so the 40b choice
        /// made in the dialog stays.
        /// CheckedChanged fires only on an actual change, so setting the radio buttons again does
        /// not loop.
        /// </summary>
        private void rdbGesamtbeitragJa_CheckedChanged(object sender, EventArgs e)
        {
            // The value is written to personBAVGR at once, and neither OK nor Abbrechen changes it
            // afterwards.
            this.personBAVGR.setAusweisGesamtbeitragVersorgungswerkGehaltsabrechnung(this.rdbGesamtbeitragJa.Checked);
        }

        /// <summary>
        /// With Ja selected, an existing § 40b amount is shown, or a new § 40b way is added to the
        /// record. With Nein selected, all § 40b ways are removed immediately, even before OK is
        /// pressed.
        /// </summary>
        private void rdbJa_CheckedChanged(object sender, EventArgs e)
        {
            // Runs for both Ja and Nein, because checking Nein unchecks Ja.
            this.labelBeitrag40b.Visible = rdbJa.Checked;
            this.neBeitrag40b.Visible = rdbJa.Checked;
            var bAVDirektversicherungText = this.kundeControl.getVersorgungssituation().getVersorgungsweg(VersorgungswegTypeHelper.getBavTypes40b(), this.vipa);
            if (rdbJa.Checked)
            {

                if (bAVDirektversicherungText.size() > 0)
                {
                    this.neBeitrag40b.Value = bAVDirektversicherungText.get(0).getSparleistung();
                }

                else
                {
                    // The new way starts with the current field value. btnOk_Click later writes
                    // the amount present when OK is pressed.
                    var zsw = new Common_Core.Model.Personendaten.Versorgungssituation.VersorgungswegBestand(VersorgungswegType.BAV_DV_40b);
                    zsw.setSparleistung(neBeitrag40b.Value);
                    zsw.setVipa(vipa);
                    kundeControl.getVersorgungssituation().addVersorgungsweg(zsw);
                }
            }


            else
            {

                // btnAbbrechen_Click relies on wege40b to add these ways back.
                foreach (VersorgungswegBestand weg in bAVDirektversicherungText)
                {
                    this.kundeControl.getVersorgungssituation().removeVersorgungsweg(weg);
                }
            }
        }

        #endregion
          
        #region Component Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on an explicit Dispose, not from a finalizer.
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                } 
            }
            base.Dispose(disposing);
        }
        #region Windows Form Designer generated code
        /// <summary>
        /// Builds the layout and wires the events. The bAV grid's AfterCellUpdate, AfterRowsDeleted
        /// and AfterRowUpdate all call mainGridBAV_AfterRowInsert, and all three grids share
        /// mainGrid_KeyUp. Only rdbJa and rdbGesamtbeitragJa get CheckedChanged handlers.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand6 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand7 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand8 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            this.gbBruttoBezuege = new Infragistics.Win.Misc.UltraGroupBox();
            this.neBeitrag40b = new Common_UI.Components.Input.CurrencyInput();
            this.labelBeitrag40b = new Infragistics.Win.Misc.UltraLabel();
            this.infoBrutto = new Common_UI.ButtonControls.InfoButton();
            this.infoBAV = new Common_UI.ButtonControls.InfoButton();
            this.mainGridBAV = new Common_UI.Components.Grids.MainGrid();
            this.btnSonstigeBezuegeLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnSonstigeBezuegeNeu = new Infragistics.Win.Misc.UltraButton();
            this.mainGridSonstigeBezuege = new Common_UI.Components.Grids.MainGrid();
            this.rdbNein = new System.Windows.Forms.RadioButton();
            this.rdbJa = new System.Windows.Forms.RadioButton();
            this.btnInfoDV = new Common_UI.ButtonControls.InfoButton();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.btnBAVLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnBAVNeu = new Infragistics.Win.Misc.UltraButton();
            this.gbNettoBeAbzuege = new Infragistics.Win.Misc.UltraGroupBox();
            this.pnlAusweisgesamtbeitragVersorgungswerk = new System.Windows.Forms.Panel();
            this.rdbGesamtbeitragNein = new System.Windows.Forms.RadioButton();
            this.rdbGesamtbeitragJa = new System.Windows.Forms.RadioButton();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.infoNetto = new Common_UI.ButtonControls.InfoButton();
            this.btnNettoBeAbzuegeLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnNettoBeAbzuegeNeu = new Infragistics.Win.Misc.UltraButton();
            this.mainGridNettoBeAbzuege = new Common_UI.Components.Grids.MainGrid();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gbBruttoBezuege)).BeginInit();
            this.gbBruttoBezuege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag40b)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.mainGridBAV)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.mainGridSonstigeBezuege)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbNettoBeAbzuege)).BeginInit();
            this.gbNettoBeAbzuege.SuspendLayout();
            this.pnlAusweisgesamtbeitragVersorgungswerk.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.mainGridNettoBeAbzuege)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(732, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(178, 14);
            this.lblTitel.Text = "Erfassung weiterer Gehaltsbezüge";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(374, 681);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(261, 681);
            this.btnOk.TabIndex = 7;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // gbBruttoBezuege
            // 
            this.gbBruttoBezuege.Controls.Add(this.neBeitrag40b);
            this.gbBruttoBezuege.Controls.Add(this.labelBeitrag40b);
            this.gbBruttoBezuege.Controls.Add(this.infoBrutto);
            this.gbBruttoBezuege.Controls.Add(this.infoBAV);
            this.gbBruttoBezuege.Controls.Add(this.mainGridBAV);
            this.gbBruttoBezuege.Controls.Add(this.btnSonstigeBezuegeLoeschen);
            this.gbBruttoBezuege.Controls.Add(this.btnSonstigeBezuegeNeu);
            this.gbBruttoBezuege.Controls.Add(this.mainGridSonstigeBezuege);
            this.gbBruttoBezuege.Controls.Add(this.rdbNein);
            this.gbBruttoBezuege.Controls.Add(this.rdbJa);
            this.gbBruttoBezuege.Controls.Add(this.btnInfoDV);
            this.gbBruttoBezuege.Controls.Add(this.label4);
            this.gbBruttoBezuege.Controls.Add(this.btnBAVLoeschen);
            this.gbBruttoBezuege.Controls.Add(this.btnBAVNeu);
            this.gbBruttoBezuege.Location = new System.Drawing.Point(3, 38);
            this.gbBruttoBezuege.Name = "gbBruttoBezuege";
            this.gbBruttoBezuege.Size = new System.Drawing.Size(717, 365);
            this.gbBruttoBezuege.TabIndex = 32;
            this.gbBruttoBezuege.Text = "Brutto-Bezüge pro Monat";
            // 
            // neBeitrag40b
            // 
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBeitrag40b.Appearance = appearance21;
            this.neBeitrag40b.AutoSize = false;
            this.neBeitrag40b.Location = new System.Drawing.Point(612, 179);
            this.neBeitrag40b.Name = "neBeitrag40b";
            this.neBeitrag40b.PromptChar = ' ';
            this.neBeitrag40b.Size = new System.Drawing.Size(88, 22);
            this.neBeitrag40b.TabIndex = 346;
            this.neBeitrag40b.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextSection;
            // 
            // labelBeitrag40b
            // 
            this.labelBeitrag40b.Location = new System.Drawing.Point(9, 184);
            this.labelBeitrag40b.Name = "labelBeitrag40b";
            this.labelBeitrag40b.Size = new System.Drawing.Size(691, 22);
            this.labelBeitrag40b.TabIndex = 345;
            this.labelBeitrag40b.Text = "Höhe der Jahresbeiträge zu bestehenden Direktversicherungen nach § 40b EStG";
            // 
            // infoBrutto
            // 
            appearance18.BackColor = System.Drawing.Color.Red;
            appearance18.ForeColor = System.Drawing.Color.Red;
            this.infoBrutto.Appearance = appearance18;
            this.infoBrutto.BackColorInternal = System.Drawing.Color.Red;
            this.infoBrutto.ForeColor = System.Drawing.Color.Red;
            this.infoBrutto.Location = new System.Drawing.Point(584, 327);
            this.infoBrutto.Name = "infoBrutto";
            this.infoBrutto.Size = new System.Drawing.Size(127, 25);
            this.infoBrutto.TabIndex = 344;
            this.infoBrutto.TabStop = false;
            this.infoBrutto.Tag = "infoButtonBig";
            this.infoBrutto.Text = "Erläuterung";
            this.infoBrutto.Click += new System.EventHandler(this.btnInfoSonstigeBezuege_Click);
            // 
            // infoBAV
            // 
            appearance19.BackColor = System.Drawing.Color.Red;
            appearance19.ForeColor = System.Drawing.Color.Red;
            this.infoBAV.Appearance = appearance19;
            this.infoBAV.BackColorInternal = System.Drawing.Color.Red;
            this.infoBAV.ForeColor = System.Drawing.Color.Red;
            this.infoBAV.Location = new System.Drawing.Point(584, 125);
            this.infoBAV.Name = "infoBAV";
            this.infoBAV.Size = new System.Drawing.Size(127, 25);
            this.infoBAV.TabIndex = 343;
            this.infoBAV.TabStop = false;
            this.infoBAV.Tag = "infoButtonBig";
            this.infoBAV.Text = "Erläuterung";
            this.infoBAV.Click += new System.EventHandler(this.infoBAV_Click);
            // 
            // mainGridBAV
            // 
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.mainGridBAV.DisplayLayout.Appearance = appearance20;
            ultraGridBand6.Expandable = false;
            appearance26.BackColor = System.Drawing.Color.White;
            ultraGridBand6.Header.Appearance = appearance26;
            ultraGridBand6.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
            appearance27.BackColor = System.Drawing.Color.White;
            ultraGridBand6.Override.FixedRowAppearance = appearance27;
            this.mainGridBAV.DisplayLayout.BandsSerializer.Add(ultraGridBand6);
            this.mainGridBAV.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGridBAV.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance33.BackColor = System.Drawing.Color.White;
            this.mainGridBAV.DisplayLayout.EmptyRowSettings.CellAppearance = appearance33;
            appearance32.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance32.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance32.BorderColor = System.Drawing.SystemColors.Window;
            this.mainGridBAV.DisplayLayout.GroupByBox.Appearance = appearance32;
            appearance30.ForeColor = System.Drawing.SystemColors.GrayText;
            this.mainGridBAV.DisplayLayout.GroupByBox.BandLabelAppearance = appearance30;
            this.mainGridBAV.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGridBAV.DisplayLayout.GroupByBox.Hidden = true;
            appearance29.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance29.BackColor2 = System.Drawing.SystemColors.Control;
            appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance29.ForeColor = System.Drawing.SystemColors.GrayText;
            this.mainGridBAV.DisplayLayout.GroupByBox.PromptAppearance = appearance29;
            this.mainGridBAV.DisplayLayout.MaxColScrollRegions = 1;
            this.mainGridBAV.DisplayLayout.MaxRowScrollRegions = 1;
            this.mainGridBAV.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.mainGridBAV.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.mainGridBAV.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.mainGridBAV.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.mainGridBAV.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.mainGridBAV.Location = new System.Drawing.Point(9, 19);
            this.mainGridBAV.Name = "mainGridBAV";
            this.mainGridBAV.ShowContextMenuExportToExcel = false;
            this.mainGridBAV.ShowContextMenuExportToPdf = false;
            this.mainGridBAV.Size = new System.Drawing.Size(702, 100);
            this.mainGridBAV.TabIndex = 0;
            this.mainGridBAV.Text = "mainGrid1";
            this.mainGridBAV.UseOwnExport = false;
            this.mainGridBAV.AfterCellUpdate += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.mainGridBAV_AfterRowInsert);
            this.mainGridBAV.AfterRowsDeleted += new System.EventHandler(this.mainGridBAV_AfterRowInsert);
            this.mainGridBAV.AfterRowUpdate += new Infragistics.Win.UltraWinGrid.RowEventHandler(this.mainGridBAV_AfterRowInsert);
            this.mainGridBAV.AfterCellListCloseUp += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.mainGridBAV_AfterCellListCloseUp);
            this.mainGridBAV.KeyUp += new System.Windows.Forms.KeyEventHandler(this.mainGrid_KeyUp);
            // 
            // btnSonstigeBezuegeLoeschen
            // 
            this.btnSonstigeBezuegeLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance39.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSonstigeBezuegeLoeschen.Appearance = appearance39;
            this.btnSonstigeBezuegeLoeschen.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnSonstigeBezuegeLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
            this.btnSonstigeBezuegeLoeschen.Location = new System.Drawing.Point(129, 327);
            this.btnSonstigeBezuegeLoeschen.Name = "btnSonstigeBezuegeLoeschen";
            this.btnSonstigeBezuegeLoeschen.Size = new System.Drawing.Size(114, 25);
            this.btnSonstigeBezuegeLoeschen.TabIndex = 342;
            this.btnSonstigeBezuegeLoeschen.Tag = "buttonDefault";
            this.btnSonstigeBezuegeLoeschen.Text = "Löschen";
            this.btnSonstigeBezuegeLoeschen.Click += new System.EventHandler(this.btnSonstigeBezuegeLoeschen_Click);
            // 
            // btnSonstigeBezuegeNeu
            // 
            this.btnSonstigeBezuegeNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance35.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSonstigeBezuegeNeu.Appearance = appearance35;
            this.btnSonstigeBezuegeNeu.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnSonstigeBezuegeNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
            this.btnSonstigeBezuegeNeu.Location = new System.Drawing.Point(9, 327);
            this.btnSonstigeBezuegeNeu.Name = "btnSonstigeBezuegeNeu";
            this.btnSonstigeBezuegeNeu.Size = new System.Drawing.Size(114, 25);
            this.btnSonstigeBezuegeNeu.TabIndex = 341;
            this.btnSonstigeBezuegeNeu.Tag = "buttonDefault";
            this.btnSonstigeBezuegeNeu.Text = "Neu";
            this.btnSonstigeBezuegeNeu.Click += new System.EventHandler(this.btnSonstigeBezuegeNeu_Click);
            // 
            // mainGridSonstigeBezuege
            // 
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            appearance14.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.mainGridSonstigeBezuege.DisplayLayout.Appearance = appearance14;
            ultraGridBand7.Expandable = false;
            appearance16.BackColor = System.Drawing.Color.White;
            ultraGridBand7.Header.Appearance = appearance16;
            ultraGridBand7.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
            appearance41.BackColor = System.Drawing.Color.White;
            ultraGridBand7.Override.FixedRowAppearance = appearance41;
            this.mainGridSonstigeBezuege.DisplayLayout.BandsSerializer.Add(ultraGridBand7);
            this.mainGridSonstigeBezuege.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGridSonstigeBezuege.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance34.BackColor = System.Drawing.Color.White;
            this.mainGridSonstigeBezuege.DisplayLayout.EmptyRowSettings.CellAppearance = appearance34;
            appearance38.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance38.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance38.BorderColor = System.Drawing.SystemColors.Window;
            this.mainGridSonstigeBezuege.DisplayLayout.GroupByBox.Appearance = appearance38;
            appearance37.ForeColor = System.Drawing.SystemColors.GrayText;
            this.mainGridSonstigeBezuege.DisplayLayout.GroupByBox.BandLabelAppearance = appearance37;
            this.mainGridSonstigeBezuege.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGridSonstigeBezuege.DisplayLayout.GroupByBox.Hidden = true;
            appearance40.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance40.BackColor2 = System.Drawing.SystemColors.Control;
            appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance40.ForeColor = System.Drawing.SystemColors.GrayText;
            this.mainGridSonstigeBezuege.DisplayLayout.GroupByBox.PromptAppearance = appearance40;
            this.mainGridSonstigeBezuege.DisplayLayout.MaxColScrollRegions = 1;
            this.mainGridSonstigeBezuege.DisplayLayout.MaxRowScrollRegions = 1;
            this.mainGridSonstigeBezuege.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.mainGridSonstigeBezuege.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.mainGridSonstigeBezuege.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.mainGridSonstigeBezuege.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.mainGridSonstigeBezuege.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.mainGridSonstigeBezuege.Location = new System.Drawing.Point(9, 221);
            this.mainGridSonstigeBezuege.Name = "mainGridSonstigeBezuege";
            this.mainGridSonstigeBezuege.ShowContextMenuExportToExcel = false;
            this.mainGridSonstigeBezuege.ShowContextMenuExportToPdf = false;
            this.mainGridSonstigeBezuege.Size = new System.Drawing.Size(702, 100);
            this.mainGridSonstigeBezuege.TabIndex = 340;
            this.mainGridSonstigeBezuege.Text = "mainGrid2";
            this.mainGridSonstigeBezuege.UseOwnExport = false;
            this.mainGridSonstigeBezuege.KeyUp += new System.Windows.Forms.KeyEventHandler(this.mainGrid_KeyUp);
            // 
            // rdbNein
            // 
            this.rdbNein.Location = new System.Drawing.Point(655, 155);
            this.rdbNein.Name = "rdbNein";
            this.rdbNein.Size = new System.Drawing.Size(56, 24);
            this.rdbNein.TabIndex = 339;
            this.rdbNein.TabStop = true;
            this.rdbNein.Text = "Nein";
            // 
            // rdbJa
            // 
            this.rdbJa.Location = new System.Drawing.Point(612, 155);
            this.rdbJa.Name = "rdbJa";
            this.rdbJa.Size = new System.Drawing.Size(48, 24);
            this.rdbJa.TabIndex = 338;
            this.rdbJa.TabStop = true;
            this.rdbJa.Text = "Ja";
            this.rdbJa.CheckedChanged += new System.EventHandler(this.rdbJa_CheckedChanged);
            // 
            // btnInfoDV
            // 
            appearance6.BackColor = System.Drawing.Color.Red;
            appearance6.ForeColor = System.Drawing.Color.Red;
            this.btnInfoDV.Appearance = appearance6;
            this.btnInfoDV.BackColorInternal = System.Drawing.Color.Red;
            this.btnInfoDV.ForeColor = System.Drawing.Color.Red;
            this.btnInfoDV.Location = new System.Drawing.Point(584, 156);
            this.btnInfoDV.Name = "btnInfoDV";
            this.btnInfoDV.Size = new System.Drawing.Size(22, 22);
            this.btnInfoDV.TabIndex = 337;
            this.btnInfoDV.TabStop = false;
            this.btnInfoDV.Tag = "infoButton";
            this.btnInfoDV.Click += new System.EventHandler(this.btnInfoDV_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(9, 156);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(691, 22);
            this.label4.TabIndex = 7;
            this.label4.Text = "Werden im Jahresverlauf Beiträge zu einer bestehenden Direktversicherung nach § 4" +
                "0b EStG geleistet?";
            // 
            // btnBAVLoeschen
            // 
            this.btnBAVLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance36.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnBAVLoeschen.Appearance = appearance36;
            this.btnBAVLoeschen.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnBAVLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
            this.btnBAVLoeschen.Location = new System.Drawing.Point(129, 125);
            this.btnBAVLoeschen.Name = "btnBAVLoeschen";
            this.btnBAVLoeschen.Size = new System.Drawing.Size(114, 25);
            this.btnBAVLoeschen.TabIndex = 6;
            this.btnBAVLoeschen.Tag = "buttonDefault";
            this.btnBAVLoeschen.Text = "Löschen";
            this.btnBAVLoeschen.Click += new System.EventHandler(this.btnBAVLoeschen_Click);
            // 
            // btnBAVNeu
            // 
            this.btnBAVNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnBAVNeu.Appearance = appearance9;
            this.btnBAVNeu.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnBAVNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
            this.btnBAVNeu.Location = new System.Drawing.Point(9, 125);
            this.btnBAVNeu.Name = "btnBAVNeu";
            this.btnBAVNeu.Size = new System.Drawing.Size(114, 25);
            this.btnBAVNeu.TabIndex = 5;
            this.btnBAVNeu.Tag = "buttonDefault";
            this.btnBAVNeu.Text = "Neu";
            this.btnBAVNeu.Click += new System.EventHandler(this.btnBAVNeu_Click);
            // 
            // gbNettoBeAbzuege
            // 
            this.gbNettoBeAbzuege.Controls.Add(this.pnlAusweisgesamtbeitragVersorgungswerk);
            this.gbNettoBeAbzuege.Controls.Add(this.infoNetto);
            this.gbNettoBeAbzuege.Controls.Add(this.btnNettoBeAbzuegeLoeschen);
            this.gbNettoBeAbzuege.Controls.Add(this.btnNettoBeAbzuegeNeu);
            this.gbNettoBeAbzuege.Controls.Add(this.mainGridNettoBeAbzuege);
            this.gbNettoBeAbzuege.Location = new System.Drawing.Point(3, 409);
            this.gbNettoBeAbzuege.Name = "gbNettoBeAbzuege";
            this.gbNettoBeAbzuege.Size = new System.Drawing.Size(717, 234);
            this.gbNettoBeAbzuege.TabIndex = 33;
            this.gbNettoBeAbzuege.Text = "Netto-Bezüge und -Abzüge pro Monat";
            // 
            // pnlAusweisgesamtbeitragVersorgungswerk
            // 
            this.pnlAusweisgesamtbeitragVersorgungswerk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.pnlAusweisgesamtbeitragVersorgungswerk.Controls.Add(this.rdbGesamtbeitragNein);
            this.pnlAusweisgesamtbeitragVersorgungswerk.Controls.Add(this.rdbGesamtbeitragJa);
            this.pnlAusweisgesamtbeitragVersorgungswerk.Controls.Add(this.ultraLabel1);
            this.pnlAusweisgesamtbeitragVersorgungswerk.Location = new System.Drawing.Point(7, 199);
            this.pnlAusweisgesamtbeitragVersorgungswerk.Name = "pnlAusweisgesamtbeitragVersorgungswerk";
            this.pnlAusweisgesamtbeitragVersorgungswerk.Size = new System.Drawing.Size(702, 27);
            this.pnlAusweisgesamtbeitragVersorgungswerk.TabIndex = 350;
            // 
            // rdbGesamtbeitragNein
            // 
            this.rdbGesamtbeitragNein.Location = new System.Drawing.Point(648, -2);
            this.rdbGesamtbeitragNein.Name = "rdbGesamtbeitragNein";
            this.rdbGesamtbeitragNein.Size = new System.Drawing.Size(56, 24);
            this.rdbGesamtbeitragNein.TabIndex = 349;
            this.rdbGesamtbeitragNein.TabStop = true;
            this.rdbGesamtbeitragNein.Text = "Nein";
            // 
            // rdbGesamtbeitragJa
            // 
            this.rdbGesamtbeitragJa.Location = new System.Drawing.Point(605, -2);
            this.rdbGesamtbeitragJa.Name = "rdbGesamtbeitragJa";
            this.rdbGesamtbeitragJa.Size = new System.Drawing.Size(48, 24);
            this.rdbGesamtbeitragJa.TabIndex = 348;
            this.rdbGesamtbeitragJa.TabStop = true;
            this.rdbGesamtbeitragJa.Text = "Ja";
            this.rdbGesamtbeitragJa.CheckedChanged += new System.EventHandler(this.rdbGesamtbeitragJa_CheckedChanged);
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(2, 4);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(691, 18);
            this.ultraLabel1.TabIndex = 347;
            this.ultraLabel1.Text = "Ausweis Gesamtbeitrag Versorgungswerk in der Gehaltsabrechnung";
            // 
            // infoNetto
            // 
            appearance17.BackColor = System.Drawing.Color.Red;
            appearance17.ForeColor = System.Drawing.Color.Red;
            this.infoNetto.Appearance = appearance17;
            this.infoNetto.BackColorInternal = System.Drawing.Color.Red;
            this.infoNetto.ForeColor = System.Drawing.Color.Red;
            this.infoNetto.Location = new System.Drawing.Point(584, 166);
            this.infoNetto.Name = "infoNetto";
            this.infoNetto.Size = new System.Drawing.Size(127, 25);
            this.infoNetto.TabIndex = 346;
            this.infoNetto.TabStop = false;
            this.infoNetto.Tag = "infoButtonBig";
            this.infoNetto.Text = "Erläuterung";
            this.infoNetto.Click += new System.EventHandler(this.infoNetto_Click);
            // 
            // btnNettoBeAbzuegeLoeschen
            // 
            this.btnNettoBeAbzuegeLoeschen.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance10.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnNettoBeAbzuegeLoeschen.Appearance = appearance10;
            this.btnNettoBeAbzuegeLoeschen.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnNettoBeAbzuegeLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
            this.btnNettoBeAbzuegeLoeschen.Location = new System.Drawing.Point(129, 166);
            this.btnNettoBeAbzuegeLoeschen.Name = "btnNettoBeAbzuegeLoeschen";
            this.btnNettoBeAbzuegeLoeschen.Size = new System.Drawing.Size(114, 25);
            this.btnNettoBeAbzuegeLoeschen.TabIndex = 345;
            this.btnNettoBeAbzuegeLoeschen.Tag = "buttonDefault";
            this.btnNettoBeAbzuegeLoeschen.Text = "Löschen";
            this.btnNettoBeAbzuegeLoeschen.Click += new System.EventHandler(this.btnNettoBeAbzuegeLoeschen_Click);
            // 
            // btnNettoBeAbzuegeNeu
            // 
            this.btnNettoBeAbzuegeNeu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            appearance11.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnNettoBeAbzuegeNeu.Appearance = appearance11;
            this.btnNettoBeAbzuegeNeu.BackColorInternal = System.Drawing.SystemColors.Window;
            this.btnNettoBeAbzuegeNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton;
            this.btnNettoBeAbzuegeNeu.Location = new System.Drawing.Point(9, 166);
            this.btnNettoBeAbzuegeNeu.Name = "btnNettoBeAbzuegeNeu";
            this.btnNettoBeAbzuegeNeu.Size = new System.Drawing.Size(114, 25);
            this.btnNettoBeAbzuegeNeu.TabIndex = 344;
            this.btnNettoBeAbzuegeNeu.Tag = "buttonDefault";
            this.btnNettoBeAbzuegeNeu.Text = "Neu";
            this.btnNettoBeAbzuegeNeu.Click += new System.EventHandler(this.btnNettoBeAbzuegeNeu_Click);
            // 
            // mainGridNettoBeAbzuege
            // 
            appearance28.BackColor = System.Drawing.SystemColors.Window;
            appearance28.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.mainGridNettoBeAbzuege.DisplayLayout.Appearance = appearance28;
            ultraGridBand8.Expandable = false;
            appearance24.BackColor = System.Drawing.Color.White;
            ultraGridBand8.Header.Appearance = appearance24;
            ultraGridBand8.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
            appearance7.BackColor = System.Drawing.Color.White;
            ultraGridBand8.Override.FixedRowAppearance = appearance7;
            this.mainGridNettoBeAbzuege.DisplayLayout.BandsSerializer.Add(ultraGridBand8);
            this.mainGridNettoBeAbzuege.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGridNettoBeAbzuege.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance8.BackColor = System.Drawing.Color.White;
            this.mainGridNettoBeAbzuege.DisplayLayout.EmptyRowSettings.CellAppearance = appearance8;
            appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance23.BorderColor = System.Drawing.SystemColors.Window;
            this.mainGridNettoBeAbzuege.DisplayLayout.GroupByBox.Appearance = appearance23;
            appearance25.ForeColor = System.Drawing.SystemColors.GrayText;
            this.mainGridNettoBeAbzuege.DisplayLayout.GroupByBox.BandLabelAppearance = appearance25;
            this.mainGridNettoBeAbzuege.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGridNettoBeAbzuege.DisplayLayout.GroupByBox.Hidden = true;
            appearance31.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance31.BackColor2 = System.Drawing.SystemColors.Control;
            appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance31.ForeColor = System.Drawing.SystemColors.GrayText;
            this.mainGridNettoBeAbzuege.DisplayLayout.GroupByBox.PromptAppearance = appearance31;
            this.mainGridNettoBeAbzuege.DisplayLayout.MaxColScrollRegions = 1;
            this.mainGridNettoBeAbzuege.DisplayLayout.MaxRowScrollRegions = 1;
            this.mainGridNettoBeAbzuege.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.mainGridNettoBeAbzuege.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.mainGridNettoBeAbzuege.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.mainGridNettoBeAbzuege.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.mainGridNettoBeAbzuege.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.mainGridNettoBeAbzuege.Location = new System.Drawing.Point(9, 19);
            this.mainGridNettoBeAbzuege.Name = "mainGridNettoBeAbzuege";
            this.mainGridNettoBeAbzuege.ShowContextMenuExportToExcel = false;
            this.mainGridNettoBeAbzuege.ShowContextMenuExportToPdf = false;
            this.mainGridNettoBeAbzuege.Size = new System.Drawing.Size(702, 150);
            this.mainGridNettoBeAbzuege.TabIndex = 344;
            this.mainGridNettoBeAbzuege.Text = "mainGrid2";
            this.mainGridNettoBeAbzuege.UseOwnExport = false;
            this.mainGridNettoBeAbzuege.KeyUp += new System.Windows.Forms.KeyEventHandler(this.mainGrid_KeyUp);
            // 
            // ErfassungLohndaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(732, 718);
            this.Controls.Add(this.gbNettoBeAbzuege);
            this.Controls.Add(this.gbBruttoBezuege);
            this.Name = "ErfassungLohndaten";
            this.Titel = "Erfassung weiterer Gehaltsbezüge";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.gbBruttoBezuege, 0);
            this.Controls.SetChildIndex(this.gbNettoBeAbzuege, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gbBruttoBezuege)).EndInit();
            this.gbBruttoBezuege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neBeitrag40b)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.mainGridBAV)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.mainGridSonstigeBezuege)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gbNettoBeAbzuege)).EndInit();
            this.gbNettoBeAbzuege.ResumeLayout(false);
            this.pnlAusweisgesamtbeitragVersorgungswerk.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.mainGridNettoBeAbzuege)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
        #endregion      
    }
}
