/*
 * Lists the employees of one chosen group in a grid, either all of them or only those whose
 * surname starts with a typed prefix, and opens per-employee dialogs from that grid. Picking a
 * group in the combo forces the all-employees option and rebuilds the table. Toggling the radio
 * buttons or pressing search also rebuilds it. Each rebuild creates a fresh DataTable, fills it
 * from the scenario's group and binds it to the grid. Each row carries a hidden GUID, which the
 * cell handlers use together with the current group to find the employee, either to write its
 * transfer flag back or to open the consultation dialog.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Core.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinGrid;
using Tool_Core.VALNENO.Model.Interfaces;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_UI.VALNENO.ApplicationFrames;
using Infragistics.Shared;
using System.Data;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;


namespace Tool_UI.VALNENO.ApplicationControls
{
    /// <summary>
    /// Derives from UIBasis, whose Kunde, baseController, checkValidation and setVisualStyle
    /// members are used here and whose DataUpdated is overridden.
    /// </summary>
    public class Einzelberatung : UIBasis
    {
        private IContainer components;
        private UltraGroupBox groupBox3;
        private UltraGroupBox groupBox1;
        private UltraGroupBox groupBox2;
        /// <summary>
        /// Search prefix read by fillDataTable and passed unchanged to the transfer dialog;
        /// DataUpdated enables it only in search mode.
        /// </summary>
        protected UltraTextEditor txtMitarbeitername;
        /// <summary>
        /// Has no handler of its own; because it shares groupBox1 with rdbAlleMitarbeiter, checking
        /// it unchecks that button and so runs rdbAlleMitarbeiter_CheckedChanged.
        /// </summary>
        protected RadioButton rdbMitarbeiterSuche;
        private RadioButton rdbAlleMitarbeiter;
        protected UltraComboEditor cbMitarbeitergruppe;
        public UltraLabel label5;
        /// <summary>
        /// Bound to a new DataTable on every rebuild; its designer-defined band columns give the
        /// layout, so the DataTable column keys must match them.
        /// </summary>
        protected Common_UI.Components.Grids.MainGrid mainGrid1;
        private UltraLabel label4;
        private UltraLabel label2;
        private UltraLabel label1;
        private UltraLabel label3;
        private UltraButton btnSuche;
        private UltraButton btnUebernahme;
        private UltraDataSource ultraDataSource1;


        public Einzelberatung()
        {
            InitializeComponent();
            setVisualStyle();

            // Without an application context, as in the forms designer, the resource image is not
            // loaded.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            btnUebernahme.Appearance.Image = ResourceHelper.getResourceImage("Verschieben.png");     
            
        }
        

        
        protected override void OnLoad(EventArgs e)
        {
            // Without an application context there is no customer scenario to read groups from.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            // Groups are added with the group object as key, so cbMitarbeitergruppe.Value is the
            // group itself and can be cast back to IMitarbeiterGruppe.
            foreach (Mitarbeitergruppe g in ((VALNENOSzenario)Kunde.getSzenario()).getMitarbeitergruppen())
            {
                if (string.IsNullOrEmpty(g.getBezeichnung()))
                {
                    // An unnamed group gets a single space as its text so the combo entry is still
                    // selectable.
                    cbMitarbeitergruppe.Items.Add(g, " ");
                } else
                {
                    cbMitarbeitergruppe.Items.Add(g, g.getBezeichnung());
                }
                // Setting the index inside the loop resets the selection to the first group on
                // every pass; with no groups the combo stays empty and no table is built.
                cbMitarbeitergruppe.SelectedIndex = 0;
            }
        }
        
        /// <summary>
        /// Runs the base validation first, then makes the search controls follow the radio state.
        /// </summary>
        public override void DataUpdated()
        {
            checkValidation();

            // Name search is only possible while the search radio button is checked.
            btnSuche.Enabled = txtMitarbeitername.Enabled = rdbMitarbeiterSuche.Checked;                
        }

        /// <summary>
        /// Wired to the combo's ValueChanged in InitializeComponent, despite its name. If the
        /// all-employees button was not yet checked, setting it raises its CheckedChanged, which
        /// already rebuilds the table once before the rebuild below.
        /// </summary>
        private void cbMitarbeitergruppe_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Switching groups always falls back to listing all employees, so a search term from
            // the previous group is not applied to the new one.
            rdbAlleMitarbeiter.Checked = true;
            createDataTable();
        }

        /// <summary>
        /// Fires both when this button becomes checked and when it becomes unchecked, so it covers
        /// switching into and out of search mode.
        /// </summary>
        private void rdbAlleMitarbeiter_CheckedChanged(object sender, EventArgs e)
        {
            // DataUpdated runs first so the search box and button are enabled or disabled before
            // the table is refilled.
            DataUpdated();
            createDataTable();
        }

        /// <summary>
        /// Rebuilds with the current prefix; DataUpdated keeps this button enabled only in search
        /// mode.
        /// </summary>
        private void btnSuche_Click(object sender, EventArgs e)
        {
            createDataTable();
        }

        /// <summary>
        /// Builds a new table whose column keys match the designer grid columns, lets fillDataTable
        /// add the rows, then binds the table. The header-sort, name-sort and pen-image settings
        /// are applied to the grid band on every call.
        /// </summary>
        protected void createDataTable()
        {
            mainGrid1.DisplayLayout.Bands[0].Override.HeaderClickAction = HeaderClickAction.SortSingle;
            DataTable tableEinzelberatung = new DataTable();
            DataColumn column = new DataColumn("Anrede", typeof (string));
            tableEinzelberatung.Columns.Add(column);
            column = new DataColumn("Vorname", typeof (string));
            tableEinzelberatung.Columns.Add(column);
            column = new DataColumn("Name", typeof (string));
            tableEinzelberatung.Columns.Add(column);
            // Sorting by surname is set up on the grid band before binding, so every rebuild shows
            // rows sorted ascending by name.
            mainGrid1.DisplayLayout.Bands[0].SortedColumns.Add("Name",false );
            column = new DataColumn("Geburtsdatum", typeof (DateTime));
            tableEinzelberatung.Columns.Add(column);
            column = new DataColumn("Einzelberatung", typeof (string));
            tableEinzelberatung.Columns.Add(column);
            // The column key must match the designer-defined grid column "Einzelberatung"; this
            // indexer throws if it is renamed.
            mainGrid1.DisplayLayout.Bands[0].Columns["Einzelberatung"].CellAppearance.Image = ResourceHelper.getResourceImage("Stift.png");            
            column = new DataColumn("Uebertragung", typeof(bool));
            column.Caption = "Übertragung";
            tableEinzelberatung.Columns.Add(column);
            // The hidden GUID column links each row back to its employee for the cell handlers.
            column = new DataColumn("GUID", typeof (string));
            tableEinzelberatung.Columns.Add(column);
            
            fillDataTable(tableEinzelberatung);
            mainGrid1.DataSource = tableEinzelberatung;
            mainGrid1.DataBind();
           
        }

        
        /// <summary>
        /// Virtual so a subclass can supply other rows, which must use the column keys created in
        /// createDataTable. With no group found the table stays empty and an empty grid is bound.
        /// Example: with search on and the text "Mei", "Meier" is kept while "meier" and "Bauer"
        /// are skipped.
        /// </summary>
        protected virtual void fillDataTable(DataTable dataTable)
        {
            IMitarbeiterGruppe gruppe = getMitarbeiterGruppe();
            if (gruppe == null) return;
            foreach (Mitarbeiter mitarbeiter in gruppe.getMitarbeiter())
            {
                // In search mode a row is kept only if the surname starts with the typed text,
                // case-sensitive; an empty search box shows no rows at all rather than everyone.
                if (rdbMitarbeiterSuche.Checked && (!mitarbeiter.getName().StartsWith(txtMitarbeitername.Text) || string.IsNullOrEmpty(txtMitarbeitername.Text))) continue;
                DataRow row = dataTable.NewRow();
                
                 // The salutation is shown through its enum text pair rather than its raw value.
                 row["Anrede"] = EnumTextPairProvider.getEnumTextPair(mitarbeiter.getAnrede()).getText();
                 row["Vorname"] = mitarbeiter.getVorname();
                 row["Name"] = mitarbeiter.getName();
                 // getDateTime yields the DateTime the column was created with.
                 row["Geburtsdatum"] = mitarbeiter.getGeburtsdatum().getDateTime();
                 // Fixed link text; clicks on this column are handled in mainGrid1_ClickCell.
                 row["Einzelberatung"] = "Öffnen";
                 row["Uebertragung"] = mitarbeiter.isUebertragung();
                 // Both cell handlers read this value to find the employee again.
                 row["GUID"] = mitarbeiter.getGuid();

                dataTable.Rows.Add(row);
            }
        }

        /// <summary>
        /// Because of the as-cast, a combo value that is not a group is treated like no selection.
        /// </summary>
        private IMitarbeiterGruppe getMitarbeiterGruppe()
        {
            // With no group selected the lookup runs with an empty guid; the null it may return is
            // handled by checkMitarbeitergruppeExists in the transfer path and by fillDataTable.
            var guid = string.Empty;
            var gewaehlteGruppe = cbMitarbeitergruppe.Value as IMitarbeiterGruppe;
            if (gewaehlteGruppe != null)
            {
                guid = gewaehlteGruppe.getGuid();
            }

            IMitarbeiterGruppe mitarbeitergruppe = ((VALNENOSzenario)Kunde.getSzenario()).findGroup(guid);

            return mitarbeitergruppe;
        }
      
       

                
        /// <summary>
        /// Virtual so a subclass can replace the transfer step; for a missing group, a message is
        /// shown instead of the dialog.
        /// </summary>
        protected virtual void btnUebernahme_Click(object sender, EventArgs e)
        {
            IMitarbeiterGruppe mitarbeitergruppe = getMitarbeiterGruppe();
            if (checkMitarbeitergruppeExists(mitarbeitergruppe))
            {
                // The dialog receives the search state and text so the transfer can apply the same
                // filter as the grid.
                var dialog = new Kundenuebernahme(mitarbeitergruppe, rdbMitarbeiterSuche.Checked,
                                                  txtMitarbeitername.Text);
                dialog.ShowDialog();
            }

        }

        /// <summary>
        /// The designer makes every other visible column NoEdit, so this is the only key handled
        /// here. The employee is found through the changed row's hidden GUID and the current group.
        /// </summary>
        protected virtual void mainGrid1_CellChange(object sender, CellEventArgs e)
        {
            if (e.Cell.Column.Key == "Uebertragung")
            {
                string guid = (string)e.Cell.Row.Cells["GUID"].Value;
                Mitarbeiter mitarbeiter = ((VALNENOSzenario)Kunde.getSzenario()).findMitarbeiter(getMitarbeiterGruppe(), guid);
                // The cell text is parsed rather than the cell value, because CellChange fires
                // while the checkbox is still being edited; bool.Parse throws on anything but
                // "True" or "False".
                mitarbeiter.setUebertragung(bool.Parse(e.Cell.Text));
            }

        }

        /// <summary>
        /// Clicks on any other column are ignored.
        /// </summary>
        protected virtual void mainGrid1_ClickCell(object sender, ClickCellEventArgs e)
        {
            if (e.Cell.Column.Key == "Einzelberatung")
            {
                string guid = (string)e.Cell.Row.Cells["GUID"].Value;
                Mitarbeiter mitarbeiter = ((VALNENOSzenario)Kunde.getSzenario()).findMitarbeiter(getMitarbeiterGruppe(), guid);
                
                

                // getMitarbeiterGruppe is called again here, so the group is looked up from the
                // combo's current value a second time.
                var dialog = new EinzelberatungDialog(mitarbeiter, getMitarbeiterGruppe().getRententyp());
                dialog.ShowDialog();

                // The dialog may change the employee, so the table is rebuilt from the model and
                // the screen is marked as changed.
                createDataTable();
                baseController.SetDataChanged(true);
            }
        }
        
        /// <summary>
        /// Returns true for an existing group; for null it shows a modal message asking the user to
        /// add a group and returns false.
        /// </summary>
        protected bool checkMitarbeitergruppeExists(IMitarbeiterGruppe mitarbeitergruppe)
        {
            if (mitarbeitergruppe == null)
            {
                CustomMessageBox box = new CustomMessageBox("Bitte fügen Sie eine Mitarbeitergruppe hinzu");
                box.ShowDialog();
                return false;
            }
            return true;
        }

        /// <summary>
        /// Disposes the designer container before the base control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout: the band defines seven columns keyed like the DataTable columns, with
        /// GUID hidden and the first five not editable, and turns off adding, deleting, column
        /// moving, grouping and filtering. The combo uses its item keys as values (ValueMember
        /// "Key"), and its ValueChanged is wired to cbMitarbeitergruppe_SelectedIndexChanged.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Anrede");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Vorname");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Name");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Geburtsdatum");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Einzelberatung");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Uebertragung");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("GUID");
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Einzelberatung));
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.mainGrid1 = new Common_UI.Components.Grids.MainGrid();
            this.txtMitarbeitername = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.rdbMitarbeiterSuche = new System.Windows.Forms.RadioButton();
            this.rdbAlleMitarbeiter = new System.Windows.Forms.RadioButton();
            this.cbMitarbeitergruppe = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.btnSuche = new Infragistics.Win.Misc.UltraButton();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnUebernahme = new Infragistics.Win.Misc.UltraButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.groupBox3.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.mainGrid1)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label4);
            this.groupBox3.Location = new System.Drawing.Point(13, 3);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(769, 52);
            this.groupBox3.TabIndex = 9;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Einzelberatung";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(10, 16);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(744, 22);
            this.label4.TabIndex = 1;
            this.label4.Text = "Hier können Sie den einzelnen Mitarbeiter persönlich beraten und festlegen, wie d" +
    "er Mitarbeiter seine bAV individuell gestalten möchte.";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.mainGrid1);
            this.groupBox1.Controls.Add(this.txtMitarbeitername);
            this.groupBox1.Controls.Add(this.rdbMitarbeiterSuche);
            this.groupBox1.Controls.Add(this.rdbAlleMitarbeiter);
            this.groupBox1.Controls.Add(this.cbMitarbeitergruppe);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.btnSuche);
            this.groupBox1.Location = new System.Drawing.Point(13, 61);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(769, 336);
            this.groupBox1.TabIndex = 10;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Mitarbeiter - Auswahl";
            // 
            // mainGrid1
            // 
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(68, 0);
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(124, 0);
            ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(171, 0);
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(96, 0);
            ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect;
            ultraGridColumn5.Header.VisiblePosition = 4;
            ultraGridColumn6.Header.Caption = "Übertragung";
            ultraGridColumn6.Header.VisiblePosition = 5;
            ultraGridColumn7.Header.VisiblePosition = 6;
            ultraGridColumn7.Hidden = true;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7});
            ultraGridBand1.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            ultraGridBand1.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            ultraGridBand1.Override.SpecialRowSeparator = Infragistics.Win.UltraWinGrid.SpecialRowSeparator.SummaryRow;
            ultraGridBand1.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            ultraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout;
            this.mainGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.mainGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.mainGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.mainGrid1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.mainGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.mainGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.mainGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.mainGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed;
            this.mainGrid1.DisplayLayout.Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed;
            this.mainGrid1.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None;
            this.mainGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.mainGrid1.DisplayLayout.Override.AllowRowLayoutCellSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
            this.mainGrid1.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None;
            this.mainGrid1.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.mainGrid1.DisplayLayout.Override.AllowRowLayoutLabelSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
            this.mainGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.mainGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.mainGrid1.DisplayLayout.UseFixedHeaders = true;
            this.mainGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.mainGrid1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.mainGrid1.Location = new System.Drawing.Point(13, 118);
            this.mainGrid1.Name = "mainGrid1";
            this.mainGrid1.ShowContextMenuExportToExcel = false;
            this.mainGrid1.ShowContextMenuExportToPdf = false;
            this.mainGrid1.Size = new System.Drawing.Size(706, 208);
            this.mainGrid1.TabIndex = 16;
            this.mainGrid1.Text = "mainGrid1";
            this.mainGrid1.UseOwnExport = false;
            this.mainGrid1.CellChange += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.mainGrid1_CellChange);
            this.mainGrid1.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.mainGrid1_ClickCell);
            // 
            // txtMitarbeitername
            // 
            this.txtMitarbeitername.Location = new System.Drawing.Point(482, 73);
            this.txtMitarbeitername.Name = "txtMitarbeitername";
            this.txtMitarbeitername.Size = new System.Drawing.Size(138, 20);
            this.txtMitarbeitername.TabIndex = 4;
            // 
            // rdbMitarbeiterSuche
            // 
            this.rdbMitarbeiterSuche.Location = new System.Drawing.Point(13, 73);
            this.rdbMitarbeiterSuche.Name = "rdbMitarbeiterSuche";
            this.rdbMitarbeiterSuche.Size = new System.Drawing.Size(282, 22);
            this.rdbMitarbeiterSuche.TabIndex = 3;
            this.rdbMitarbeiterSuche.TabStop = true;
            this.rdbMitarbeiterSuche.Text = "einen bestimmten Mitarbeiter suchen";
            // 
            // rdbAlleMitarbeiter
            // 
            this.rdbAlleMitarbeiter.Location = new System.Drawing.Point(13, 47);
            this.rdbAlleMitarbeiter.Name = "rdbAlleMitarbeiter";
            this.rdbAlleMitarbeiter.Size = new System.Drawing.Size(282, 22);
            this.rdbAlleMitarbeiter.TabIndex = 2;
            this.rdbAlleMitarbeiter.TabStop = true;
            this.rdbAlleMitarbeiter.Text = "alle erfassten Mitarbeiter anzeigen";
            this.rdbAlleMitarbeiter.CheckedChanged += new System.EventHandler(this.rdbAlleMitarbeiter_CheckedChanged);
            // 
            // cbMitarbeitergruppe
            // 
            this.cbMitarbeitergruppe.DisplayMember = "Value";
            this.cbMitarbeitergruppe.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbMitarbeitergruppe.Location = new System.Drawing.Point(220, 22);
            this.cbMitarbeitergruppe.Name = "cbMitarbeitergruppe";
            this.cbMitarbeitergruppe.Size = new System.Drawing.Size(196, 21);
            this.cbMitarbeitergruppe.TabIndex = 1;
            this.cbMitarbeitergruppe.ValueMember = "Key";
            this.cbMitarbeitergruppe.ValueChanged += new System.EventHandler(this.cbMitarbeitergruppe_SelectedIndexChanged);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(335, 73);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(141, 22);
            this.label5.TabIndex = 11;
            this.label5.Text = "Name des Mitarbeiters";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(10, 20);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(169, 23);
            this.label3.TabIndex = 10;
            this.label3.Text = "Auswahl Mitarbeitergruppe";
            // 
            // btnSuche
            // 
            this.btnSuche.BackColor = System.Drawing.SystemColors.Window;
            this.btnSuche.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnSuche.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3DOldStyle;
            this.btnSuche.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnSuche.Location = new System.Drawing.Point(626, 70);
            this.btnSuche.Name = "btnSuche";
            this.btnSuche.Size = new System.Drawing.Size(93, 25);
            this.btnSuche.TabIndex = 5;
            this.btnSuche.TabStop = false;
            this.btnSuche.Tag = "buttonDefault";
            this.btnSuche.Text = "Suchen";
            this.btnSuche.Click += new System.EventHandler(this.btnSuche_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btnUebernahme);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Location = new System.Drawing.Point(13, 403);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(769, 96);
            this.groupBox2.TabIndex = 11;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Weitergehende persönliche Beratungen";
            // 
            // btnUebernahme
            // 
            this.btnUebernahme.BackColor = System.Drawing.SystemColors.Window;
            this.btnUebernahme.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnUebernahme.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3DOldStyle;
            this.btnUebernahme.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnUebernahme.Location = new System.Drawing.Point(558, 62);
            this.btnUebernahme.Name = "btnUebernahme";
            this.btnUebernahme.Size = new System.Drawing.Size(161, 25);
            this.btnUebernahme.TabIndex = 8;
            this.btnUebernahme.TabStop = false;
            this.btnUebernahme.Tag = "buttonDefault";
            this.btnUebernahme.Text = "Übertragen";
            this.btnUebernahme.Click += new System.EventHandler(this.btnUebernahme_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(10, 63);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(542, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "Ausgewählte Mitarbeiter in allgemeine Kundenübersicht übertragen";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(10, 16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(744, 44);
            this.label1.TabIndex = 2;
            this.label1.Text = resources.GetString("label1.Text");
            // 
            // Einzelberatung
            // 
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.groupBox3);
            this.Name = "Einzelberatung";
            this.Size = new System.Drawing.Size(815, 611);
            this.groupBox3.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.mainGrid1)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
