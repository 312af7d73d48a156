/*
 * Shows and edits an employer's name and federal state, lists the employee groups of the current
 * scenario in a grid, and offers buttons to add, edit or delete a group, save Excel import
 * templates and open help texts. DataUpdated copies the Kunde data into the text box and the
 * combo, then rebuilds the grid through fillGrid and getGridValues. The change handlers write back
 * to Kunde, and the group actions open a dialog, mark the data as changed and call DataUpdated
 * again. The shared updating flag stops the events raised by that refresh from starting a second
 * refresh. The Guid in hidden cell 0 of each grid row is how the delete and edit actions find the
 * matching group in the scenario.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Grids;
using Tool_Core.VALNENO.Model.Interfaces;
using EvraRia.Collection.Interfaces;
using Infragistics.Win.UltraWinGrid;
using Common_Core.Util;
using Tool_UI.VALNENO.ApplicationFrames;
using EvraRia.Logging;
using EvraRia.Logging.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities.Types;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using Common_Base.Enums;
using Tool_Core.VALNENO.Model.Szenariodaten;



namespace Tool_UI.VALNENO.ApplicationControls
{
    /// <summary>
    /// Tab screen for the basic settings; fillGrid, countMitarbeiter and the group action handlers
    /// are virtual so derived screens can change the grid content and the actions.
    /// </summary>
    public class Vorgaben : UIBasis
    {
        #region VARIABLES

        /// <summary>
        /// Used here only to log a failed template copy in showSaveDialog.
        /// </summary>
        protected static readonly ILog LOG = LogManager.getLogger(typeof(Vorgaben));
        /// <summary>
        /// True only while DataUpdated is running; DataUpdated sets and clears it.
        /// </summary>
        private bool updating;

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpBedarfsdeckung;
        private Infragistics.Win.Misc.UltraLabel label6;
        private Infragistics.Win.Misc.UltraLabel lblName;
        private Infragistics.Win.Misc.UltraLabel label9;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtName;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbBundesland;
        private Infragistics.Win.Misc.UltraButton btnAdressdaten;
        private System.Windows.Forms.BindingSource bindingBundesland;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        protected MainGrid mainGrid1;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraButton btnSchnellkampagne;
        protected Infragistics.Win.Misc.UltraButton btnLoeschen;
        private Infragistics.Win.Misc.UltraButton btnNeu;
        protected Infragistics.Win.Misc.UltraButton btnBearbeiten;
        private Infragistics.Win.Misc.UltraButton btnDetaillierteKampagne;
        protected InfoButton btnInfoVorlage;
        private Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private Infragistics.Win.Misc.UltraGroupBox gbAnleitung;
        private Infragistics.Win.Misc.UltraButton btnAnleitung;

        #endregion


        #region UIAPP

        /// <summary>
        /// Builds the layout first, then loads images, fills the state combo and hooks up key
        /// handling when an application context exists.
        /// </summary>
        public Vorgaben()
        {
            InitializeComponent();

            // Without an application context (for example in the designer) only the bare layout is
            // built; images, states and key handling need the running application.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            // Icons are loaded by resource name; each button gets its own image.
            btnAnleitung.Appearance.Image = ResourceHelper.getResourceImage("Info.png");
            btnNeu.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
            btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
            btnBearbeiten.Appearance.Image = ResourceHelper.getResourceImage("Stift.png");
            btnSchnellkampagne.Appearance.Image = ResourceHelper.getResourceImage("Excel.png");
            // Both template buttons share the same Excel icon.
            btnDetaillierteKampagne.Appearance.Image = btnSchnellkampagne.Appearance.Image;

            // Bundesländer laden
            SortedList<string, KeyValuePairJN<Enum, string>> bundeslaender = new SortedList<string, KeyValuePairJN<Enum, string>>();
            // The pairs are keyed by their display text, so the SortedList hands them to the combo
            // in alphabetical order; two states with the same text would make Add throw.
            foreach (KeyValuePairJN<Enum, string> bundesland in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Bundesland)))
                bundeslaender.Add(bundesland.Value, bundesland);
            foreach (var bundesland in bundeslaender)
            {
                // The whole pair is bound, so the combo shows its Value text and returns its Key
                // enum, as set in InitializeComponent.
                bindingBundesland.Add(bundesland.Value);
            }
            setVisualStyle();

            registerKeyEventHandler(this);
            btnAdressdaten.Appearance.Image = ResourceHelper.getResourceImage("Home Edit16.png");
        }


        #endregion

        #region UTIL

        /// <summary>
        /// Aktualisierung der GUI bei Registerwechsel oder geladener Datei
        /// </summary>
        public override void DataUpdated()
        {
            // Re-entry guard: writing txtName and cbBundesland below can raise ValueChanged and
            // Validated, whose handlers call DataUpdated again; without the flag the refresh would
            // recurse. The flag is not reset if a call below throws, so later refreshes would be
            // skipped.
            if (updating)
            {
                return;
            }
            updating = true;
            // These assignments can raise the controls' change events, whose handlers write the
            // same values back to Kunde.
            txtName.Text = Kunde.getInteressent().getName();
            cbBundesland.Value = Kunde.getBundesland();

            // Rebuilt on every refresh, so rows added, changed or removed through the dialogs show
            // up at once.
            fillGrid();

            // Pflichtfelderfärbung prüfen
            checkValidation();
            updating = false;
        }

        /// <summary>
        /// Fügt für jede vorhandene Mitarbeitergruppe einen Datensatz im Grid hinzu.
        /// </summary>
        protected virtual void fillGrid()
        {
            // The scenario is assumed to be a VALNENOSzenario; another type fails the cast here.
            mainGrid1.setData(getGridDescription(), getGridValues(((VALNENOSzenario)Kunde.getSzenario()).getMitarbeitergruppen()));
        }

        /// <summary>
        /// Turns each group into one grid row; it is generic so derived screens can pass lists of a
        /// derived group type. A null list gives an empty row list.
        /// </summary>
        protected IListJN<object[]> getGridValues<T>(IListJN<T> mitarbeitergruppen) where T : Mitarbeitergruppe
        {
            var values = new ListJN<object[]>();
            if (mitarbeitergruppen != null)
            {
                // Delete and Edit depend on an existing row, so they are disabled while the list
                // is empty. On a null list both keep their previous state.
                btnLoeschen.Enabled = mitarbeitergruppen.size() > 0;
                btnBearbeiten.Enabled = mitarbeitergruppen.size() > 0;

                // Used to turn each group's pension type into the product name shown in the
                // Durchführungsweg column; it is read once per call, not once per row.
                CustomSettingsVersorgungswege versorgungswege = ConfigManager.getInstance().getApplicationSettings().getUiSettings().getVersorgungswege();

                foreach (T mitarbeitergruppe in mitarbeitergruppen)
                {
                    // Column order must match getGridDescription: the Guid in cell 0 is what the
                    // delete and edit handlers read back to find the group.
                    values.add(new object[]
                               {
                                   mitarbeitergruppe.getGuid(),
                                   mitarbeitergruppe.getBezeichnung(),
                                   versorgungswege.getProduktDefaultName(mitarbeitergruppe.getRententyp()),
                                   countMitarbeiter(mitarbeitergruppe),
                                   mitarbeitergruppe.getLastImported().getDateTime()
                               });
                }
            }
            // Row count equals group count; an empty or null input gives zero rows.
            return values;
        }

        /// <summary>
        /// Virtual so derived screens can count employees differently than the plain list size.
        /// </summary>
        protected virtual int countMitarbeiter(Mitarbeitergruppe mitarbeitergruppe)
        {
            // Default count is the plain size of the group's employee list, for example 12
            // employees give 12 in the column.
            return mitarbeitergruppe.getMitarbeiter().size();
        }

        /// <summary>
        /// Defines five columns. Their order and types must match the object arrays built in
        /// getGridValues: string, string, string, Int32 and DateTime.
        /// </summary>
        protected IListJN<GridColumnDescription> getGridDescription()
        {
            IListJN<GridColumnDescription> gridDescription = new ListJN<GridColumnDescription>();
            // Width 0 hides the ID column while keeping it as the lookup key in cell 0.
            gridDescription.add(new GridColumnDescription("ID", typeof(string), 0, string.Empty, false, null, false));
            // Widths are in pixels: 216 + 260 + 120 + 100 = 696, which fits the 758 pixel grid.
            gridDescription.add(new GridColumnDescription("Mitarbeitergruppe", typeof(string), 216, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            gridDescription.add(new GridColumnDescription("Durchführungsweg", typeof(string), 260, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            gridDescription.add(new GridColumnDescription("Anzahl Mitarbeiter", typeof(Int32), 120, string.Empty, true, null, false));
            // The format "d" shows the import date as a short date without the time.
            gridDescription.add(new GridColumnDescription("importiert am", typeof(DateTime), 100, "d", true, null, false));

            return gridDescription;
        }

        #endregion

        #region EVENTS

        /// <summary>
        /// Wired to the combo's ValueChanged event despite its name, so it runs for every value
        /// change, including those set by DataUpdated.
        /// </summary>
        private void cbBundesland_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Kunde == null || cbBundesland.Value == null)
            {
                return;
            }
            // ValueMember is "Key", so Value holds the enum entry of the selected pair and the
            // cast yields the Bundesland directly. The null check above covers a cleared combo and
            // the binding moment before a customer is set.
            var bundesland = (Bundesland)cbBundesland.Value;
            Kunde.setBundesland(bundesland);
        }

        /// <summary>
        /// Runs when focus leaves the name field; the text is written to the prospect object of the
        /// current customer.
        /// </summary>
        private void txtName_Validated(object sender, EventArgs e)
        {
            if (Kunde != null)
            {
                Kunde.getInteressent().setName(txtName.Text);
            }
            // Marked as changed even when no customer is set, because leaving the field always
            // counts as an edit.
            this.baseController.SetDataChanged(true);
            // Re-checks the required field highlighting after the name may have changed.
            checkValidation();
        }

        /// <summary>
        /// Opens the address dialog as a modal child of this control; the screen is not refreshed
        /// afterwards.
        /// </summary>
        private void btnAdressdaten_Click(object sender, EventArgs e)
        {
            ErfassungAdressdatenKunde eA = new ErfassungAdressdatenKunde();
            eA.ShowDialog(this);
        }

        protected virtual void btnNeu_Click(object sender, EventArgs e)
        {
            // The new group is passed in unsaved; whether it is added to the scenario is left to
            // the dialog. The screen is refreshed afterwards either way.
            Berechnungsvorgaben bv = new Berechnungsvorgaben(new Mitarbeitergruppe(), false);
            bv.ShowDialog();
            this.baseController.SetDataChanged(true);
            DataUpdated();
        }

        protected virtual void btnLoeschen_Click(object sender, EventArgs e)
        {
            // The group is resolved before asking, so the grid row selected at click time is the
            // one deleted. ActiveRow is assumed to be set; the button is only enabled when rows
            // exist.
            IMitarbeiterGruppe mitarbeitergruppe = ((VALNENOSzenario)Kunde.getSzenario()).findGroup((string)mainGrid1.DisplayLayout.ActiveRow.Cells[0].Value);
            CustomMessageBox msgBox = new CustomMessageBox("Soll die ausgewählte Mitarbeitergruppe wirklich gelöscht werden?", "Löschen", true, "Ja", "Nein");
            DialogResult dr = msgBox.ShowDialog();
            // Removal only on OK and a found group; the screen is marked changed and refreshed in
            // every case.
            if (dr == DialogResult.OK && mitarbeitergruppe != null)
            {
                ((VALNENOSzenario)Kunde.getSzenario()).getMitarbeitergruppen().remove((Mitarbeitergruppe)mitarbeitergruppe);
            }
            this.baseController.SetDataChanged(true);
            DataUpdated();

        }

        /// <summary>
        /// Edit button and row double-click share mitarbeitgruppeBearbeiten.
        /// </summary>
        protected virtual void btnBearbeiten_Click(object sender, EventArgs e)
        {
            mitarbeitgruppeBearbeiten();            
        }

        protected virtual void mainGrid1_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            mitarbeitgruppeBearbeiten();
        }

        private void mitarbeitgruppeBearbeiten()
        {
            // Shared by the Edit button and a row double-click; both edit the group whose Guid
            // sits in cell 0 of the active row.
            IMitarbeiterGruppe mitarbeitergruppe = ((VALNENOSzenario)Kunde.getSzenario()).findGroup((string)mainGrid1.DisplayLayout.ActiveRow.Cells[0].Value);
            // If no group matches the Guid, no dialog opens, but the screen is still marked
            // changed and refreshed.
            if (mitarbeitergruppe != null)
            {
                // The second argument is true for an existing group and false for a new one in
                // btnNeu_Click.
                Berechnungsvorgaben bv = new Berechnungsvorgaben(mitarbeitergruppe, true);
                bv.ShowDialog();
            }
            this.baseController.SetDataChanged(true);
            DataUpdated();
        }

        /// <summary>
        /// Wired to the Schnellkampagne button in InitializeComponent.
        /// </summary>
        private void btnImportDateiSpeichern_Click(object sender, EventArgs e)
        {
            showSaveDialog("Vorlage_Schnellkampagne.xls", "Vorlage_Schnellkampagne");
        }

        /// <summary>
        /// Same copy flow as the quick template, with the individual campaign file.
        /// </summary>
        private void btnDetaillierteKampagne_Click(object sender, EventArgs e)
        {
            showSaveDialog("Vorlage_Individualkampagne.xls", "Vorlage_Individualkampagne");
        }

        /// <summary>
        /// Copies a bundled template from the common template folder to the place the user picks.
        /// filename is the source file name, saveName only the suggested target name.
        /// </summary>
        private void showSaveDialog(string filename, string saveName)
        {
            // The filter allows only .xls, matching the template files that are copied.
            SaveFileDialog dialog = new SaveFileDialog();
            dialog.Filter = "Excel files (*.xls)|*.xls";
            // Only the name without extension is suggested; the dialog adds .xls from the filter
            // unless the user types another extension.
            dialog.FileName = saveName;

            DialogResult result = dialog.ShowDialog();
            // On cancel nothing is copied and no message is shown.
            if (result == DialogResult.OK)
            {
                try
                {
                    // The third argument true overwrites an existing target file, which
                    // SaveFileDialog has already confirmed with the user. Any copy error is logged
                    // and shown instead of propagating.
                    System.IO.File.Copy(ConfigManager.getInstance().getApplicationSettings().getCommonPathTemplates() + "\\" + filename, dialog.FileName, true);
                }
                catch (Exception ex)
                {
                    LOG.error("Die Datei konnte nicht kopiert werden", ex);
                    new CustomMessageBox("Die Datei konnte aufgrund eines unerwarteten Fehlers nicht kopiert werden.").ShowDialog();
                }
            }
        }

        /// <summary>
        /// Both info buttons use the shared openInfoBox helper, each with its own content key and
        /// titles.
        /// </summary>
        private void btnInfoVorlage_Click(object sender, EventArgs e)
        {
            openInfoBox("Info_Vorgaben_Kampagne", "Vorlage", "Vorlage");
        }

        private void btnAnleitung_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoVorgabenAnleitungKM", "Anleitung bAV-Kollektiv-Angebots-Rechner", "Anleitung bAV-Kollektiv-Angebots-Rechner");
        }


        #endregion

        #region DESIGNER

        /// <summary>
        /// Designer layout with four group boxes from top to bottom: Anleitung, Arbeitgeberdaten,
        /// Excel-Import-Datei and Mitarbeiterdaten. It also connects the events: ValueChanged of
        /// the combo, Validated of the name field, DoubleClickRow of the grid and the button
        /// clicks. The grid does not allow cell edits, deletes or new rows and selects one whole
        /// row per click, so groups change only through the dialogs, and ActiveRow identifies the
        /// group to edit or delete.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            this.grpBedarfsdeckung = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAdressdaten = new Infragistics.Win.Misc.UltraButton();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.cbBundesland = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.bindingBundesland = new System.Windows.Forms.BindingSource(this.components);
            this.txtName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblName = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.mainGrid1 = new MainGrid();
            this.btnLoeschen = new Infragistics.Win.Misc.UltraButton();
            this.btnNeu = new Infragistics.Win.Misc.UltraButton();
            this.btnBearbeiten = new Infragistics.Win.Misc.UltraButton();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnInfoVorlage = new InfoButton();
            this.btnDetaillierteKampagne = new Infragistics.Win.Misc.UltraButton();
            this.btnSchnellkampagne = new Infragistics.Win.Misc.UltraButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.gbAnleitung = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnAnleitung = new Infragistics.Win.Misc.UltraButton();
            this.grpBedarfsdeckung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtName)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.mainGrid1)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.gbAnleitung.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpBedarfsdeckung
            // 
            this.grpBedarfsdeckung.Controls.Add(this.btnAdressdaten);
            this.grpBedarfsdeckung.Controls.Add(this.label9);
            this.grpBedarfsdeckung.Controls.Add(this.cbBundesland);
            this.grpBedarfsdeckung.Controls.Add(this.txtName);
            this.grpBedarfsdeckung.Controls.Add(this.lblName);
            this.grpBedarfsdeckung.Controls.Add(this.label6);
            this.grpBedarfsdeckung.Location = new System.Drawing.Point(10, 60);
            this.grpBedarfsdeckung.Name = "grpBedarfsdeckung";
            this.grpBedarfsdeckung.Size = new System.Drawing.Size(785, 86);
            this.grpBedarfsdeckung.TabIndex = 0;
            this.grpBedarfsdeckung.TabStop = false;
            this.grpBedarfsdeckung.Text = "Arbeitgeberdaten";
            // 
            // btnAdressdaten
            // 
            this.btnAdressdaten.BackColor = System.Drawing.Color.Transparent;
            this.btnAdressdaten.Appearance.BorderColor = System.Drawing.SystemColors.Control;
            this.btnAdressdaten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAdressdaten.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center;
            this.btnAdressdaten.Appearance.ImageVAlign = Infragistics.Win.VAlign.Top;
            this.btnAdressdaten.Location = new System.Drawing.Point(247, 41);
            this.btnAdressdaten.Name = "btnAdressdaten";
            this.btnAdressdaten.Size = new System.Drawing.Size(23, 23);
            this.btnAdressdaten.TabIndex = 21;
            this.btnAdressdaten.TabStop = false;
            this.btnAdressdaten.Tag = "ignore";
            this.btnAdressdaten.Click += new System.EventHandler(this.btnAdressdaten_Click);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(8, 41);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(205, 23);
            this.label9.TabIndex = 20;
            this.label9.Text = "Ansässig im Bundesland";
            // 
            // cbBundesland
            // 
            this.cbBundesland.DataSource = this.bindingBundesland;
            this.cbBundesland.DisplayMember = "Value";
            this.cbBundesland.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbBundesland.DropDownListWidth = 184;
            this.cbBundesland.Location = new System.Drawing.Point(279, 41);
            this.cbBundesland.Name = "cbBundesland";
            this.cbBundesland.Size = new System.Drawing.Size(184, 21);
            this.cbBundesland.TabIndex = 2;
            this.cbBundesland.ValueMember = "Key";
            this.cbBundesland.ValueChanged += new System.EventHandler(this.cbBundesland_SelectedIndexChanged);
            // 
            // bindingBundesland
            // 
            this.bindingBundesland.DataSource = typeof(KeyValuePairJN<Enum, string>);
            // 
            // txtName
            // 
            this.txtName.Location = new System.Drawing.Point(279, 16);
            this.txtName.Name = "txtName";
            this.txtName.Size = new System.Drawing.Size(184, 20);
            this.txtName.TabIndex = 1;
            this.txtName.Tag = null;
            this.txtName.Validated += new System.EventHandler(this.txtName_Validated);
            // 
            // lblName
            // 
            this.lblName.Location = new System.Drawing.Point(8, 16);
            this.lblName.Name = "lblName";
            this.lblName.Size = new System.Drawing.Size(205, 20);
            this.lblName.TabIndex = 18;
            this.lblName.Text = "Arbeitgebername";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(46, 120);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(188, 22);
            this.label6.TabIndex = 5;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.mainGrid1);
            this.groupBox1.Controls.Add(this.btnLoeschen);
            this.groupBox1.Controls.Add(this.btnNeu);
            this.groupBox1.Controls.Add(this.btnBearbeiten);
            this.groupBox1.Location = new System.Drawing.Point(10, 244);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(785, 245);
            this.groupBox1.TabIndex = 37;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Mitarbeiterdaten";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 17);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(761, 20);
            this.label1.TabIndex = 22;
            this.label1.Text = "Hier können Sie verschiedene Mitarbeitergruppen erfassen und bearbeiten und dabei die im Excel erfassten Daten importieren.";
            // 
            // mainGrid1
            // 
            appearance1.BackColor = System.Drawing.Color.White;
            this.mainGrid1.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.mainGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.mainGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.mainGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.mainGrid1.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            this.mainGrid1.DisplayLayout.GroupByBox.Hidden = true;
            this.mainGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.mainGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.mainGrid1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.mainGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.mainGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.mainGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.mainGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.mainGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance5.TextHAlignAsString = "Right";
            this.mainGrid1.DisplayLayout.Override.CellAppearance = appearance5;
            this.mainGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance6.BackColor = System.Drawing.Color.White;
            this.mainGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance6;
            appearance7.BackColor = System.Drawing.Color.White;
            this.mainGrid1.DisplayLayout.Override.FixedRowAppearance = appearance7;
            this.mainGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            this.mainGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.mainGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            this.mainGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.mainGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.mainGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.mainGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            this.mainGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.mainGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.mainGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.mainGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.mainGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.mainGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.mainGrid1.Location = new System.Drawing.Point(11, 39);
            this.mainGrid1.Name = "mainGrid1";
            this.mainGrid1.ShowContextMenuExportToExcel = false;
            this.mainGrid1.ShowContextMenuExportToPdf = false;
            this.mainGrid1.Size = new System.Drawing.Size(758, 172);
            this.mainGrid1.TabIndex = 7;
            this.mainGrid1.Text = "mainGrid1";
            this.mainGrid1.UseOwnExport = false;
            this.mainGrid1.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.mainGrid1_DoubleClickRow);
            // 
            // btnLoeschen
            // 
            this.btnLoeschen.BackColor = System.Drawing.SystemColors.Window;
            this.btnLoeschen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnLoeschen.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnLoeschen.Location = new System.Drawing.Point(249, 216);
            this.btnLoeschen.Name = "btnLoeschen";
            this.btnLoeschen.Size = new System.Drawing.Size(106, 25);
            this.btnLoeschen.TabIndex = 6;
            this.btnLoeschen.Tag = "buttonDefault";
            this.btnLoeschen.Text = "Löschen";
            this.btnLoeschen.Click += new System.EventHandler(this.btnLoeschen_Click);
            // 
            // btnNeu
            // 
            this.btnNeu.BackColor = System.Drawing.SystemColors.Window;
            this.btnNeu.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnNeu.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnNeu.Location = new System.Drawing.Point(11, 216);
            this.btnNeu.Name = "btnNeu";
            this.btnNeu.Size = new System.Drawing.Size(106, 25);
            this.btnNeu.TabIndex = 4;
            this.btnNeu.Tag = "buttonDefault";
            this.btnNeu.Text = "Neu";
            this.btnNeu.Click += new System.EventHandler(this.btnNeu_Click);
            // 
            // btnBearbeiten
            // 
            this.btnBearbeiten.BackColor = System.Drawing.SystemColors.Window;
            this.btnBearbeiten.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnBearbeiten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnBearbeiten.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnBearbeiten.Location = new System.Drawing.Point(130, 216);
            this.btnBearbeiten.Name = "btnBearbeiten";
            this.btnBearbeiten.Size = new System.Drawing.Size(106, 25);
            this.btnBearbeiten.TabIndex = 5;
            this.btnBearbeiten.Tag = "buttonDefault";
            this.btnBearbeiten.Text = "Bearbeiten";
            this.btnBearbeiten.Click += new System.EventHandler(this.btnBearbeiten_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btnInfoVorlage);
            this.groupBox2.Controls.Add(this.btnDetaillierteKampagne);
            this.groupBox2.Controls.Add(this.btnSchnellkampagne);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.label4);
            this.groupBox2.Location = new System.Drawing.Point(10, 152);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(785, 86);
            this.groupBox2.TabIndex = 22;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Excel-Import-Datei";
            // 
            // btnInfoVorlage
            // 
            this.btnInfoVorlage.AccessibleDescription = "";
            this.btnInfoVorlage.BackColor = System.Drawing.Color.Red;
            this.btnInfoVorlage.ForeColor = System.Drawing.Color.Red;
            this.btnInfoVorlage.Location = new System.Drawing.Point(251, 42);
            this.btnInfoVorlage.Name = "btnInfoVorlage";
            this.btnInfoVorlage.Size = new System.Drawing.Size(22, 22);
            this.btnInfoVorlage.TabIndex = 337;
            this.btnInfoVorlage.TabStop = false;
            this.btnInfoVorlage.Tag = "infoButton";
            this.btnInfoVorlage.Click += new System.EventHandler(this.btnInfoVorlage_Click);
            // 
            // btnDetaillierteKampagne
            // 
            this.btnDetaillierteKampagne.BackColor = System.Drawing.SystemColors.Window;
            this.btnDetaillierteKampagne.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnDetaillierteKampagne.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnDetaillierteKampagne.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnDetaillierteKampagne.Location = new System.Drawing.Point(469, 41);
            this.btnDetaillierteKampagne.Name = "btnDetaillierteKampagne";
            this.btnDetaillierteKampagne.Size = new System.Drawing.Size(184, 25);
            this.btnDetaillierteKampagne.TabIndex = 22;
            this.btnDetaillierteKampagne.Tag = "buttonDefault";
            this.btnDetaillierteKampagne.Text = "Individualkampagne";
            this.btnDetaillierteKampagne.Click += new System.EventHandler(this.btnDetaillierteKampagne_Click);
            // 
            // btnSchnellkampagne
            // 
            this.btnSchnellkampagne.BackColor = System.Drawing.SystemColors.Window;
            this.btnSchnellkampagne.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnSchnellkampagne.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnSchnellkampagne.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnSchnellkampagne.Location = new System.Drawing.Point(279, 41);
            this.btnSchnellkampagne.Name = "btnSchnellkampagne";
            this.btnSchnellkampagne.Size = new System.Drawing.Size(184, 25);
            this.btnSchnellkampagne.TabIndex = 21;
            this.btnSchnellkampagne.Tag = "buttonDefault";
            this.btnSchnellkampagne.Text = "Schnellkampagne";
            this.btnSchnellkampagne.Click += new System.EventHandler(this.btnImportDateiSpeichern_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 41);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(320, 25);
            this.label2.TabIndex = 20;
            this.label2.Text = "Excel-Import-Datei speichern";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 16);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(763, 20);
            this.label3.TabIndex = 18;
            this.label3.Text = "Bitte speichern Sie die Excel-Import-Datei in ein beliebiges Verzeichnis und erfassen Sie in der Excel-Datei die Mitarbeiterdaten zur bAV.";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(46, 120);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(188, 22);
            this.label4.TabIndex = 5;
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(535, 13);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Mit Klick auf nebenstehende Schaltfläche öffnet sich eine kurze Anleitung zum bAV-Kollektiv-Angebots-Rechner";
            // 
            // gbAnleitung
            // 
            this.gbAnleitung.Controls.Add(this.btnAnleitung);
            this.gbAnleitung.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.gbAnleitung.Location = new System.Drawing.Point(10, 3);
            this.gbAnleitung.Name = "gbAnleitung";
            this.gbAnleitung.Size = new System.Drawing.Size(785, 51);
            this.gbAnleitung.TabIndex = 36;
            this.gbAnleitung.TabStop = false;
            this.gbAnleitung.Text = "Anleitung";
            // 
            // btnAnleitung
            // 
            this.btnAnleitung.BackColor = System.Drawing.SystemColors.Window;
            this.btnAnleitung.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAnleitung.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.btnAnleitung.ForeColor = System.Drawing.Color.MidnightBlue;
            this.btnAnleitung.Location = new System.Drawing.Point(640, 16);
            this.btnAnleitung.Name = "btnAnleitung";
            this.btnAnleitung.Size = new System.Drawing.Size(139, 25);
            this.btnAnleitung.TabIndex = 338;
            this.btnAnleitung.Tag = "buttonDefault";
            this.btnAnleitung.Text = "Anleitung";
            this.btnAnleitung.Click += new System.EventHandler(this.btnAnleitung_Click);
            // 
            // Vorgaben
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpBedarfsdeckung);
            this.Controls.Add(this.gbAnleitung);
            this.Name = "Vorgaben";
            this.Size = new System.Drawing.Size(801, 504);
            this.grpBedarfsdeckung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingBundesland)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtName)).EndInit();
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.mainGrid1)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.gbAnleitung.ResumeLayout(false);
            this.gbAnleitung.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
