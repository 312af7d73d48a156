/*
 * Shows the employees of one group as rows of an editable grid in a dialog and, on OK, rebuilds
 * the caller's employee list from those rows. On load, getGridDescription defines the columns,
 * getGridData turns each employee into a row through MitarbeiterToObjectArray, and initializeGrid
 * then sets the value limits and formats. Edits are checked by mainGrid1_BeforeCellUpdate and by
 * the grid's own limits, whose failures reach mainGrid1_Error. The select-all check box is derived
 * from the Selected cells by initializeAnAbwaehlen after loads, edits and deletions, with the
 * initializingAnAbwaehlen flag keeping that derivation from writing back into the rows. On OK,
 * writeRowDataInMitarbeiter copies each row into a new object, and the highlighting flag is stored
 * on the group.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Common_UI.Components.Grids;
using Tool_Core.VALNENO.Model;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Infragistics.Win.Misc;
using Infragistics.Win;
using Common_UI.ApplicationFrames;
using Tool_Core.VALNENO.Model.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Personendaten.Lohndaten;
using EvraRia.Util;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.VALNENO.Model.Types;
using Infragistics.Win.UltraWinGrid;
using Common_Base.Config;
using Common_Base.Application;
using Common_Core.Util;

namespace Tool_UI.VALNENO.ApplicationFrames
{
    /// <summary>
    /// Dialog that shows the employees of one group in an editable grid and writes the edited rows
    /// back into the group's list when OK is pressed. Values are shown per month and in percent;
    /// the model keeps them per year and as fractions.
    /// </summary>
    public class MitarbeiterListe : UIDetailmasken
    {
        /// <summary>
        /// The caller's list, held by reference: btnOk_Click clears and refills this same object,
        /// so the caller sees the edited employees without any return value.
        /// </summary>
        private readonly IListJN<Mitarbeiter> mitarbeiter;

        /// <summary>
        /// The group supplies the starting highlighting flag, the campaign choice and the presets
        /// used by btnNeu, and receives the highlighting flag again on OK.
        /// </summary>
        private readonly IMitarbeiterGruppe mitarbeitergruppe1;

        /// <summary>
        /// Current highlighting choice. It starts from the group, follows the check box and decides
        /// in markCells whether faulty cells are coloured or reset.
        /// </summary>
        private bool felderMarkieren;

        /// <summary>
        /// True only while initializeAnAbwaehlen sets the select-all check box, so that
        /// chkAnAbwaehlen_CheckedChanged can tell a derived change from a user click.
        /// </summary>
        private bool initializingAnAbwaehlen;

        /// <summary>
        /// Container for designer components. It is created in InitializeComponent and disposed in
        /// Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Grid with one row per employee. Its DataSource is the DataTable that btnNeu_Click adds
        /// rows to.
        /// </summary>
        protected Common_UI.Components.Grids.MainGrid mainGrid1;

        /// <summary>
        /// Deletes the rows selected through the row selectors, which is a grid selection and not
        /// the Selected column.
        /// </summary>
        private Infragistics.Win.Misc.UltraButton btnLoeschen;

        /// <summary>
        /// Appends a new employee row, prefilled from the group's presets when the campaign asks
        /// for it.
        /// </summary>
        private Infragistics.Win.Misc.UltraButton btnNeu;

        /// <summary>
        /// Toggles the highlighting of faulty cells. The designer starts it checked and OnLoad then
        /// sets it to the group's value.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkFehlerhafteFelderMarkieren;

        /// <summary>
        /// Select-all check box whose checked, unchecked or indeterminate state mirrors the
        /// Selected column of all rows.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraCheckEditor chkAnAbwaehlen;

        /// <summary>
        /// The data constructor chains to this one, so the controls and button images are set up
        /// first in both cases.
        /// </summary>
        public MitarbeiterListe()
        {
            // InitializeComponent must run before the images are set, because it creates the
            // buttons that receive them.
            this.InitializeComponent();
            // Without an application context, as in the designer, the images and the data setup
            // are skipped.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // The button images are loaded from resources by file name.
            btnNeu.Appearance.Image = ResourceHelper.getResourceImage("NeuerKunde.png");
            btnLoeschen.Appearance.Image = ResourceHelper.getResourceImage("Loeschen.png");
        }

        /// <summary>
        /// Keeps the group and the list for later use in OnLoad and on OK. No grid work happens
        /// here, because the grid is filled in OnLoad.
        /// </summary>
        public MitarbeiterListe(IMitarbeiterGruppe mitarbeitergruppe, IListJN<Mitarbeiter> mitarbeiter)
            : this()
        {
            // Without an application context the fields stay unset and OnLoad returns early, so no
            // data is loaded.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // The group's flag is read before OnLoad pushes it into the check box, so the dialog
            // opens with the group's setting rather than the designer default.
            felderMarkieren = mitarbeitergruppe.isFelderMarkieren();
            // The list reference is stored, not copied, which is what lets btnOk_Click change the
            // caller's list in place.
            this.mitarbeiter = mitarbeiter;
            mitarbeitergruppe1 = mitarbeitergruppe;
            // Keyboard handling and the visual style are set up only when real data is supplied.
            registerKeyEventHandler(this);
            setVisualStyle();
        }

        protected override void OnLoad(EventArgs e)
        {
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            // The base form loads first. Only then is the grid filled and configured.
            base.OnLoad(e);
            // The data must be set first, because initializeGrid and the sort look up columns by
            // key and those columns only exist after setData.
            mainGrid1.setData(getGridDescription(), getGridData());
            // These settings replace the designer values for cell display, click behaviour and
            // column chooser, and return the selected and active row colours to their defaults.
            mainGrid1.DisplayLayout.Override.CellDisplayStyle = CellDisplayStyle.Default;
            // initializeGrid runs afterwards and changes the click action again to
            // EditAndSelectText, so that later setting is the one that stays.
            mainGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.Edit;
            mainGrid1.DisplayLayout.ColumnChooserEnabled = DefaultableBoolean.Default;
            mainGrid1.DisplayLayout.ResetDefaultSelectedBackColor();
            mainGrid1.DisplayLayout.ResetDefaultSelectedForeColor();
            mainGrid1.DisplayLayout.Override.ActiveRowAppearance.ResetBackColor();
            mainGrid1.DisplayLayout.Override.ActiveRowAppearance.ResetForeColor();
            // Limits and formats are applied here, after setData has created the columns they
            // refer to by key.
            initializeGrid();
            // Setting Checked can raise CheckedChanged, which copies the value into
            // felderMarkieren and colours the cells. fillGUI then applies the marking once more
            // after sorting.
            chkFehlerhafteFelderMarkieren.Checked = felderMarkieren;
            // Rows are sorted by personnel number on opening. Header clicks can change the sort
            // later.
            mainGrid1.DisplayLayout.Bands[0].SortedColumns.Add("Personalnummer", descending: false);
            // Colouring runs after the sort so that every row present at this point is covered.
            fillGUI();
            // A final derivation of the select-all state once all rows are loaded, sorted and
            // coloured.
            initializeAnAbwaehlen();
        }

        /// <summary>
        /// Derives the state of the select-all check box from the Selected cells: checked if every
        /// row is selected, unchecked if none is, and indeterminate for a mix. With no rows the
        /// check box is left unchanged.
        /// </summary>
        private void initializeAnAbwaehlen()
        {
            // The flag stops chkAnAbwaehlen_CheckedChanged from writing the derived state back
            // into every row while the state is being set.
            initializingAnAbwaehlen = true;
            if (mainGrid1.Rows.Count > 0)
            {
                // The first row serves as the reference. The first row that differs from it ends
                // the scan with the indeterminate state.
                bool valueFirstRow = (bool)mainGrid1.Rows[0].Cells["Selected"].Value;
                // valueRow2Find is never changed, so every row is compared with the first row. For
                // rows true, true, false the third row ends the scan with the indeterminate state.
                bool valueRow2Find = valueFirstRow;
                foreach (UltraGridRow row in mainGrid1.Rows)
                {
                    if (valueRow2Find != (bool)row.Cells["Selected"].Value)
                    {
                        // The flag is cleared before the early return, so later user clicks on the
                        // check box are handled again.
                        chkAnAbwaehlen.CheckState = CheckState.Indeterminate;
                        initializingAnAbwaehlen = false;
                        return;
                    }
                }
                // Reached only if every row matched the first one, so all rows share this value.
                if (valueRow2Find)
                {
                    // Both Checked and CheckState are set, so the check box leaves any earlier
                    // indeterminate state.
                    chkAnAbwaehlen.Checked = true;
                    chkAnAbwaehlen.CheckState = CheckState.Checked;
                }
                else
                {
                    chkAnAbwaehlen.Checked = false;
                    chkAnAbwaehlen.CheckState = CheckState.Unchecked;
                }
                initializingAnAbwaehlen = false;
            }
        }

        /// <summary>
        /// Called once from OnLoad after sorting. An override replaces the colouring unless it also
        /// calls markCells.
        /// </summary>
        protected virtual void fillGUI()
        {
            markCells(mitarbeiter);
        }

        /// <summary>
        /// Colours the cells named in each employee's error fields, or resets their colour when
        /// highlighting is switched off. Only the cells listed as faulty are touched.
        /// </summary>
        protected void markCells<T>(IListJN<T> mitarbeiter) where T : Mitarbeiter
        {
            // The loop runs over the grid's current rows, so the colouring follows rows added or
            // deleted in the grid.
            foreach (UltraGridRow row in mainGrid1.Rows)
            {
                // Every row, including rows added with btnNeu, carries a Mitarbeiter object in
                // this cell, so the cast holds for all rows.
                Mitarbeiter rowMitarbeiter = (Mitarbeiter)row.Cells["Mitarbeiter"].Value;
                // The error fields come from the model object in the hidden Mitarbeiter cell, not
                // from the ErrorFields column.
                string errorFields = rowMitarbeiter.getErrorFields();
                if (!string.IsNullOrEmpty(errorFields))
                {
                    // The error fields are a semicolon-separated list of column keys. Empty
                    // entries and names that are not grid columns are skipped.
                    string[] columnKeys = errorFields.Split(';');
                    foreach (string columnKey in columnKeys)
                    {
                        // For error fields "Bruttogehalt;;Foo", only the Bruttogehalt cell is
                        // touched. The empty entry and the unknown key are skipped instead of
                        // being looked up.
                        if (!string.IsNullOrEmpty(columnKey) && row.Cells.Exists(columnKey))
                        {
                            if (felderMarkieren)
                            {
                                // The highlight colour is taken from the configured visual style
                                // each time a cell is coloured.
                                row.Cells[columnKey].Appearance.BackColor = ConfigManager.getInstance().getVisualStyle().getChartColorWuZGELB();
                            }
                            else
                            {
                                // Resetting removes only the cell's own colour, so the cell shows
                                // the grid's normal colour again.
                                row.Cells[columnKey].Appearance.ResetBackColor();
                            }
                        }
                    }
                }
            }
        }

        protected void initializeGrid()
        {
            // The designer sets a single-band view, so band 0 holds all rows and columns.
            UltraGridBand band = mainGrid1.DisplayLayout.Bands[0];
            // These band settings override the designer defaults, which forbid adding, deleting
            // and selecting rows, so that the Neu and Löschen buttons and row selection work.
            band.Override.SelectTypeRow = SelectType.Extended;
            band.Override.RowSelectors = DefaultableBoolean.True;
            band.Override.AllowDelete = DefaultableBoolean.True;
            band.Override.AllowAddNew = AllowAddNew.Yes;
            mainGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText;
            // Three header lines leave room for captions with two line breaks, such as the
            // three-part FaktorF caption.
            band.ColHeaderLines = 3;
            // A header click sorts by that one column and replaces the designer's column selection
            // on click.
            band.Override.HeaderClickAction = HeaderClickAction.SortSingle;
            // Birth dates after the calculation date are rejected by the grid and reported through
            // mainGrid1_Error.
            band.Columns["Geburtsdatum"].MaxValue = AppContextProvider.getApplicationContext().getBerechnungsdatum().getDateTime();
            // FaktorF is entered as a fraction from 0 to 1, matching the three-decimal format and
            // the FaktorF error text.
            band.Columns["FaktorF"].MinValue = 0;
            band.Columns["FaktorF"].MaxValue = 1;
            // One decimal place shows half steps such as 1.5. The 0.5-step rule itself is enforced
            // in mainGrid1_BeforeCellUpdate.
            band.Columns["Kinderfreibetrag"].Format = "0.0";
            // Accepted retirement ages run from 62 to 80 inclusive, the range named in the
            // matching error text.
            band.Columns["Rentenbeginnalter"].MinValue = 62;
            band.Columns["Rentenbeginnalter"].MaxValue = 80;
            // The two VL amounts are passed through without the division by 12, so these limits
            // apply to the stored values as they are.
            band.Columns["SparleistungVLArbeitnehmer"].MinValue = 0;
            band.Columns["SparleistungVLArbeitnehmer"].MaxValue = 1000;
            band.Columns["SparleistungVLArbeitgeber"].MinValue = 0;
            band.Columns["SparleistungVLArbeitgeber"].MaxValue = 1000;
            // The allowance percent is shown multiplied by 100. A stored 0.25 appears as 25 and
            // must stay within 0 to 100.
            band.Columns["ArbeitgeberzuschussInProzent"].MinValue = 0;
            band.Columns["ArbeitgeberzuschussInProzent"].MaxValue = 100;
            // The quoted percent sign is a literal. The value is already on the 0 to 100 scale and
            // is not multiplied again by the format.
            band.Columns["ArbeitgeberzuschussInProzent"].Format = "0.00'%";
            // The health insurance surcharge is shown multiplied by 100. A stored 0.017 appears as
            // 1.70% under this format.
            band.Columns["ZusatzBeitragGKV"].MinValue = 0;
            band.Columns["ZusatzBeitragGKV"].MaxValue = 100;
            band.Columns["ZusatzBeitragGKV"].Format = "0.00'%";
            // Same 0 to 100 percent scale as the other percent columns. The value is divided by
            // 100 again on OK.
            band.Columns["Beitragsdynamik"].MinValue = 0;
            band.Columns["Beitragsdynamik"].MaxValue = 100;
            band.Columns["Beitragsdynamik"].Format = "0.00'%";
            // Zero lower bounds for the amount columns. For the monthly columns the bound applies
            // to the monthly figure, and zero stays zero after the multiplication by 12.
            band.Columns["Freibetrag"].MinValue = 0;
            band.Columns["Bruttogehalt"].MinValue = 0;
            band.Columns["Hinzurechnungsbetrag"].MinValue = 0;
            band.Columns["AbzugsfaehigPKV"].MinValue = 0;
            band.Columns["EntgeltumwandlungV1"].MinValue = 0;
            band.Columns["FixerArbeitgeberzuschuss"].MinValue = 0;
            band.Columns["EntgeltumwandlungV2"].MinValue = 0;
            band.Columns["EntgeltumwandlungV3"].MinValue = 0;
        }

        /// <summary>
        /// Defines the columns in the order MitarbeiterToObjectArray fills them. The last argument
        /// given is the column key that the rest of the class uses for lookups.
        /// </summary>
        protected virtual IListJN<GridColumnDescription> getGridDescription()
        {
            // Column captions may contain line breaks for multi-line headers. The keys given here
            // are the names used by every cell lookup in this class.
            IListJN<GridColumnDescription> listJN = new ListJN<GridColumnDescription>();
            // The Selected column is read by initializeAnAbwaehlen and written by
            // chkAnAbwaehlen_CheckedChanged.
            listJN.add(new GridColumnDescription("Ausgewählt", typeof(bool), 0, string.Empty, true, true, "Selected", false));
            listJN.add(new GridColumnDescription("Personal-Nr.", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Personalnummer", false, GridColumnDescription.TextAlignment.LEFT));
            // Enum columns take a dictionary from enum value to display text. Only the listed
            // values get a text in the grid.
            Dictionary<object, string> anredeLabels = new Dictionary<object, string>();
            anredeLabels.Add(Anrede.Herr, "Herr");
            anredeLabels.Add(Anrede.Frau, "Frau");
            listJN.add(new GridColumnDescription("Anrede", typeof(Enum), 160, string.Empty, true, true, anredeLabels, "Anrede", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Vorname", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Vorname", false, GridColumnDescription.TextAlignment.LEFT));
            listJN.add(new GridColumnDescription("Name", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Name", false, GridColumnDescription.TextAlignment.LEFT));
            // The "d" format shows the short date without a time.
            listJN.add(new GridColumnDescription("Geburtsdatum", typeof(DateTime), 0, "d", true, true, "Geburtsdatum", false));
            listJN.add(new GridColumnDescription("Straße, Hausnr.", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Strasse", false, GridColumnDescription.TextAlignment.LEFT));
            listJN.add(new GridColumnDescription("PLZ", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Plz", false, GridColumnDescription.TextAlignment.LEFT));
            listJN.add(new GridColumnDescription("Ort", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Ort", false, GridColumnDescription.TextAlignment.LEFT));
            // Two separate Berlin values are listed, each with its own text.
            Dictionary<object, string> bundeslandLabels = new Dictionary<object, string>();
            bundeslandLabels.Add(Bundesland.BadenWuerttemberg, "Baden-Württemberg");
            bundeslandLabels.Add(Bundesland.Bayern, "Bayern");
            bundeslandLabels.Add(Bundesland.BerlinWest, "Berlin (West)");
            bundeslandLabels.Add(Bundesland.Berlin, "Berlin (Ost)");
            bundeslandLabels.Add(Bundesland.Brandenburg, "Brandenburg");
            bundeslandLabels.Add(Bundesland.Bremen, "Bremen");
            bundeslandLabels.Add(Bundesland.Hamburg, "Hamburg");
            bundeslandLabels.Add(Bundesland.Hessen, "Hessen");
            bundeslandLabels.Add(Bundesland.MecklenburgVorpommern, "Mecklenburg-Vorpommern");
            bundeslandLabels.Add(Bundesland.Niedersachsen, "Niedersachsen");
            bundeslandLabels.Add(Bundesland.NordrheinWestfalen, "Nordrhein-Westfalen");
            bundeslandLabels.Add(Bundesland.RheinlandPfalz, "Rheinland-Pfalz");
            bundeslandLabels.Add(Bundesland.Saarland, "Saarland");
            bundeslandLabels.Add(Bundesland.Sachsen, "Sachsen");
            bundeslandLabels.Add(Bundesland.SachsenAnhalt, "Sachsen-Anhalt");
            bundeslandLabels.Add(Bundesland.SchleswigHolstein, "Schleswig-Holstein");
            bundeslandLabels.Add(Bundesland.Thüringen, "Thüringen");
            listJN.add(new GridColumnDescription("Bundesland", typeof(Enum), 160, string.Empty, true, true, bundeslandLabels, "Bundesland", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Nationalität", typeof(string), 0, string.Empty, true, true, GridColumnDescription.TextAlignment.LEFT, "Nationalitaet", false, GridColumnDescription.TextAlignment.LEFT));
            listJN.add(new GridColumnDescription("Diensteintritt", typeof(DateTime), 0, "d", true, true, "Dienstbeginn", false));
            listJN.add(new GridColumnDescription("Kinderfreibetrag", typeof(decimal), 0, string.Empty, true, true, "Kinderfreibetrag", false));
            Dictionary<object, string> lohnsteuerklasseLabels = new Dictionary<object, string>();
            lohnsteuerklasseLabels.Add(Lohnsteuerklasse.I, "I");
            lohnsteuerklasseLabels.Add(Lohnsteuerklasse.II, "II");
            lohnsteuerklasseLabels.Add(Lohnsteuerklasse.III, "III");
            lohnsteuerklasseLabels.Add(Lohnsteuerklasse.IV, "IV");
            lohnsteuerklasseLabels.Add(Lohnsteuerklasse.V, "V");
            listJN.add(new GridColumnDescription("Lohnsteuerklasse", typeof(Enum), 160, string.Empty, true, true, lohnsteuerklasseLabels, "Lohnsteuerklasse", false, GridColumnDescription.TextAlignment.CENTER));
            // Three decimals match the 0,000 to 1,000 range named in the FaktorF error text.
            listJN.add(new GridColumnDescription("Faktor\nLohnsteuerklasse\nIV", typeof(decimal), 0, "0.000", true, true, "FaktorF", false));
            // The caption says monthly because MitarbeiterToObjectArray divides the yearly salary
            // by 12 for display.
            listJN.add(new GridColumnDescription("Monats-Bruttogehalt", typeof(decimal), 0, "C2", true, true, "Bruttogehalt", false));
            listJN.add(new GridColumnDescription("Kirchensteuer-\npflichtig", typeof(bool), 0, string.Empty, true, true, "Kirchensteuerpflichtig", false));
            listJN.add(new GridColumnDescription("VL-Arbeitgeberbeitrag", typeof(decimal), 0, "C2", true, true, "SparleistungVLArbeitgeber", false));
            listJN.add(new GridColumnDescription("VL-Arbeitnehmerbeitrag", typeof(decimal), 0, "C2", true, true, "SparleistungVLArbeitnehmer", false));
            Dictionary<object, string> krankenversicherungLabels = new Dictionary<object, string>();
            krankenversicherungLabels.Add(Krankenversicherung.Gesetzlich, "gesetzlich");
            krankenversicherungLabels.Add(Krankenversicherung.Privat, "privat");
            listJN.add(new GridColumnDescription("KV-Status", typeof(Enum), 160, string.Empty, true, true, krankenversicherungLabels, "Krankenversicherung", false, GridColumnDescription.TextAlignment.CENTER));
            // initializeGrid replaces this "P" format for this column with a literal percent sign,
            // since the value is already scaled by 100.
            listJN.add(new GridColumnDescription("KV-Zusatzbeitrag\nin %", typeof(decimal), 0, "P", true, true, "ZusatzBeitragGKV", false));
            listJN.add(new GridColumnDescription("Pflegezuschlag\nfür Kinderlose", typeof(bool), 0, string.Empty, true, true, "Pflegezuschlag", false));
            listJN.add(new GridColumnDescription("Beitrag private KV/PV", typeof(decimal), 0, "C2", true, true, "BeitragKVPV", false));
            listJN.add(new GridColumnDescription("abzugsfähiger privater\nKV-/PV-Beitrag", typeof(decimal), 0, "C2", true, true, "AbzugsfaehigPKV", false));
            listJN.add(new GridColumnDescription("Freibetrag", typeof(decimal), 0, "C2", true, true, "Freibetrag", false));
            listJN.add(new GridColumnDescription("Hinzurechnungsbetrag", typeof(decimal), 0, "C2", true, true, "Hinzurechnungsbetrag", false));
            Dictionary<object, string> produktvarianteLabels = new Dictionary<object, string>();
            // Only one product variant can be chosen in this column.
            produktvarianteLabels.Add(ProduktVariante.Produktvariante67, "GENERATION business");
            listJN.add(new GridColumnDescription("Tarif-Variante", typeof(Enum), 160, string.Empty, true, true, produktvarianteLabels, "Produktvariante", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Versicherungsbeginn", typeof(DateTime), 0, "d", true, true, "Versicherungsbeginn", false));
            // An int column, which writeRowDataInMitarbeiter reads back with an int cast.
            listJN.add(new GridColumnDescription("Rentenbeginnalter", typeof(int), 0, string.Empty, true, true, "Rentenbeginnalter", false));
            listJN.add(new GridColumnDescription("Beitragsdynamik", typeof(decimal), 0, "P", true, true, "BeitragsDynamik", false));
            listJN.add(new GridColumnDescription("Umwandlung VL in bAV", typeof(bool), 0, string.Empty, true, true, "UmwandlungVL", false));
            listJN.add(new GridColumnDescription("Arbeitgeberzuschuss in %", typeof(decimal), 0, "P", true, true, "ArbeitgeberzuschussInProzent", false));
            Dictionary<object, string> prozentAGZuschussArtLabels = new Dictionary<object, string>();
            prozentAGZuschussArtLabels.Add(ProzentAGZuschussArt.AgBeitragGesamt, "VL-Gesamtbeitrag");
            prozentAGZuschussArtLabels.Add(ProzentAGZuschussArt.AgAnteil, "VL-Arbeitnehmerbeitrag");
            prozentAGZuschussArtLabels.Add(ProzentAGZuschussArt.nein, "nein");
            listJN.add(new GridColumnDescription("Arbeitgeberzuschuss in %\nauf VL-Umwandlung", typeof(Enum), 0, string.Empty, true, true, prozentAGZuschussArtLabels, "ProzentAGZuschussArt", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Arbeitgeberzuschuss in €", typeof(decimal), 0, "C2", true, true, "FixerArbeitgeberzuschuss", false));
            Dictionary<object, string> vlUmwidmungLabels = new Dictionary<object, string>();
            vlUmwidmungLabels.Add(VLUmwidmung.ArbeitgeberBetrag, "bAV-Arbeitgeber-Zuschuss");
            vlUmwidmungLabels.Add(VLUmwidmung.Entgeltumwandlung, "VL-Entgeltumwandlung");
            listJN.add(new GridColumnDescription("Umwandlungsform eines\nVL-Arbeitgeberbeitrags", typeof(Enum), 180, string.Empty, true, true, vlUmwidmungLabels, "UmwandlungsformVLAGBeitrag", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Sozialversicherungersparnis\ndes Arbeitgebers\nals Zuschuss", typeof(bool), 0, string.Empty, true, true, "WeitergabeDerSozialversicherungsersparnis", false));
            // Each of the three proposal columns gets its own dictionary instance with the same
            // four entries.
            Dictionary<object, string> beitragsvorgabeV1Labels = new Dictionary<object, string>();
            beitragsvorgabeV1Labels.Add(Beitragsvorgabe.BruttoUmwandlung, "Bruttoumwandlung");
            beitragsvorgabeV1Labels.Add(Beitragsvorgabe.NettoUmwandlung, "Nettoumwandlung");
            beitragsvorgabeV1Labels.Add(Beitragsvorgabe.FoeUmwandlung, "förderopt. Umwandlung");
            beitragsvorgabeV1Labels.Add(Beitragsvorgabe.Gesamtbeitrag, "Gesamtbeitrag");
            Dictionary<object, string> beitragsvorgabeV2Labels = new Dictionary<object, string>();
            beitragsvorgabeV2Labels.Add(Beitragsvorgabe.BruttoUmwandlung, "Bruttoumwandlung");
            beitragsvorgabeV2Labels.Add(Beitragsvorgabe.NettoUmwandlung, "Nettoumwandlung");
            beitragsvorgabeV2Labels.Add(Beitragsvorgabe.FoeUmwandlung, "förderopt. Umwandlung");
            beitragsvorgabeV2Labels.Add(Beitragsvorgabe.Gesamtbeitrag, "Gesamtbeitrag");
            Dictionary<object, string> beitragsvorgabeV3Labels = new Dictionary<object, string>();
            beitragsvorgabeV3Labels.Add(Beitragsvorgabe.BruttoUmwandlung, "Bruttoumwandlung");
            beitragsvorgabeV3Labels.Add(Beitragsvorgabe.NettoUmwandlung, "Nettoumwandlung");
            beitragsvorgabeV3Labels.Add(Beitragsvorgabe.FoeUmwandlung, "förderopt. Umwandlung");
            beitragsvorgabeV3Labels.Add(Beitragsvorgabe.Gesamtbeitrag, "Gesamtbeitrag");
            listJN.add(new GridColumnDescription("Vorgabeart\nVorschlag 1", typeof(Enum), 180, string.Empty, true, true, beitragsvorgabeV1Labels, "BeitragsvorgabeV1", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Vorgabewert\nVorschlag 1", typeof(decimal), 0, "C2", true, true, "EntgeltumwandlungV1", false));
            listJN.add(new GridColumnDescription("Vorgabeart\nVorschlag 2", typeof(Enum), 180, string.Empty, true, true, beitragsvorgabeV2Labels, "BeitragsvorgabeV2", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Vorgabewert\nVorschlag 2", typeof(decimal), 0, "C2", true, true, "EntgeltumwandlungV2", false));
            listJN.add(new GridColumnDescription("Vorgabeart\nVorschlag 3", typeof(Enum), 180, string.Empty, true, true, beitragsvorgabeV3Labels, "BeitragsvorgabeV3", false, GridColumnDescription.TextAlignment.CENTER));
            listJN.add(new GridColumnDescription("Vorgabewert\nVorschlag 3", typeof(decimal), 0, "C2", true, true, "EntgeltumwandlungV3", false));
            // The offer choice selects one of the three proposals defined by the columns above.
            Dictionary<object, string> vorgabeAngeboteLabels = new Dictionary<object, string>();
            vorgabeAngeboteLabels.Add(VorgabeAngebote.Vorschlag1, "Vorschlag 1");
            vorgabeAngeboteLabels.Add(VorgabeAngebote.Vorschlag2, "Vorschlag 2");
            vorgabeAngeboteLabels.Add(VorgabeAngebote.Vorschlag3, "Vorschlag 3");
            listJN.add(new GridColumnDescription("Vorgabe\nAngebotsbeitrag", typeof(Enum), 0, string.Empty, true, true, vorgabeAngeboteLabels, "VorgabeAngebotsbeitrag", false, GridColumnDescription.TextAlignment.CENTER));
            // The ErrorFields and Mitarbeiter columns carry data for the round trip back into the
            // model. Their autosizing is turned off.
            listJN.add(new GridColumnDescription("ErrorFields", typeof(string), 0, string.Empty, false, true, "ErrorFields", true));
            // Holds the model object itself. writeRowDataInMitarbeiter reads from it the fields
            // that have no column, and markCells reads its error fields.
            listJN.add(new GridColumnDescription("Mitarbeiter", typeof(object), 0, string.Empty, false, true, "Mitarbeiter", true));
            return listJN;
        }

        /// <summary>
        /// Builds one row per employee in the list's order. The grid is then sorted by personnel
        /// number in OnLoad.
        /// </summary>
        protected virtual IListJN<object[]> getGridData()
        {
            // An empty employee list gives an empty grid. In that case initializeAnAbwaehlen finds
            // no rows to derive from.
            IListJN<object[]> listJN = new ListJN<object[]>();
            foreach (Mitarbeiter eintrag in mitarbeiter)
            {
                listJN.add(MitarbeiterToObjectArray(eintrag));
            }
            return listJN;
        }

        /// <summary>
        /// Yearly amounts are divided by 12 and fractions multiplied by 100 for display. A salary
        /// of 48000 appears as 4000, and a surcharge of 0.017 appears as 1.7. Dates are unwrapped
        /// to plain DateTime values, and the object itself goes last for the hidden column.
        /// </summary>
        private object[] MitarbeiterToObjectArray(Mitarbeiter mitarbeiter)
        {
            // The order of this array must match the column order built in getGridDescription
            // exactly, because the grid maps values by position. Adding, removing or moving a
            // column means changing both places in step.
            return new object[]
            {
            mitarbeiter.isSelected(),
            mitarbeiter.getPersonalnummer(),
            mitarbeiter.getAnrede(),
            mitarbeiter.getVorname(),
            mitarbeiter.getName(),
            mitarbeiter.getGeburtsdatum().getDateTime(),
            mitarbeiter.getAdresse().getStrasse(),
            mitarbeiter.getAdresse().getPlz(),
            mitarbeiter.getAdresse().getOrt(),
            mitarbeiter.getBundesland(),
            mitarbeiter.getNationalitaet(),
            mitarbeiter.getDienstbeginn().getDateTime(),
            mitarbeiter.getLohndaten().getKinderfreibetrag(),
            mitarbeiter.getLohnsteuerklasse(),
            mitarbeiter.getFaktorF(),
            mitarbeiter.getBruttogehalt() / 12m,
            mitarbeiter.isKirchensteuerpflichtig(),
            mitarbeiter.getLohndaten().getVLBeitragArbeitgeber(),
            mitarbeiter.getLohndaten().getVLBeitragArbeitnehmer(),
            mitarbeiter.getKrankenversicherung(),
            mitarbeiter.getZusatzBeitragGKV() * 100m,
            mitarbeiter.getLohndaten().isPflegezuschlag(),
            mitarbeiter.getBeitragPKV() / 12m,
            mitarbeiter.getAbzugsfaehigPKV() / 12m,
            mitarbeiter.getFreibetrag() / 12m,
            mitarbeiter.getHinzurechnungsbetrag() / 12m,
            mitarbeiter.getProduktVariante(),
            mitarbeiter.getVersicherungsbeginn().getDateTime(),
            mitarbeiter.getRentenbeginnalter(),
            mitarbeiter.getBeitragsDynamik() * 100m,
            mitarbeiter.isUmwandlungVL(),
            mitarbeiter.getArbeitgeberzuschussInProzent() * 100m,
            mitarbeiter.getProzentAGZuschussArt(),
            mitarbeiter.getFixerArbeitgeberzuschuss(),
            mitarbeiter.getVLUmwidmung(),
            mitarbeiter.isAGBeitragSVErsparnis(),
            mitarbeiter.getBeitragsvorgabeV1(),
            mitarbeiter.getEntgeltumwandlungV1() / 12m,
            mitarbeiter.getBeitragsvorgabeV2(),
            mitarbeiter.getEntgeltumwandlungV2() / 12m,
            mitarbeiter.getBeitragsvorgabeV3(),
            mitarbeiter.getEntgeltumwandlungV3() / 12m,
            mitarbeiter.getVorgabeAngebot(),
            mitarbeiter.getErrorFields(),
            mitarbeiter
            };
        }

        /// <summary>
        /// OK turns the grid back into the model: every row becomes a fresh object and the group's
        /// highlighting flag is updated.
        /// </summary>
        protected virtual void btnOk_Click(object sender, EventArgs e)
        {
            // The list is cleared and rebuilt from the grid rows, so rows deleted in the grid
            // disappear and new rows are added. Each row becomes a new Mitarbeiter object rather
            // than an update of the old one.
            mitarbeiter.clear();
            foreach (UltraGridRow row in mainGrid1.Rows)
            {
                // A fresh object means any field that writeRowDataInMitarbeiter does not set keeps
                // the default of a new Mitarbeiter.
                Mitarbeiter rowMitarbeiter = new Mitarbeiter();
                UltraGridRow currentRow = row;
                writeRowDataInMitarbeiter(currentRow, rowMitarbeiter);
                // Employees are added in the grid's current row order, so the list is saved in the
                // order shown in the grid.
                mitarbeiter.add(rowMitarbeiter);
            }
            // The highlighting preference is stored on the group only here. Closing without OK
            // leaves the group's setting as it was.
            mitarbeitergruppe1.setFelderMarkieren(felderMarkieren);
            // Closing happens only after the list and the flag are written. A failing cast in
            // writeRowDataInMitarbeiter would leave the list partly rebuilt.
            Close();
        }

        /// <summary>
        /// Copies every grid cell back into the given object, undoing the display scaling: monthly
        /// amounts are multiplied by 12 and percent values are divided by 100. Empty text cells
        /// arrive as DBNull and are stored as empty strings. Non-text cells are cast directly, so
        /// they must hold a value of the column type.
        /// </summary>
        protected void writeRowDataInMitarbeiter(UltraGridRow currentRow, Mitarbeiter mitarbeiter)
        {
            // Monthly cells are multiplied by 12 and percent cells divided by 100 on the way back.
            // A shown 4000 salary becomes 48000, and a shown 1.7 surcharge becomes 0.017.
            mitarbeiter.setSelected((bool)currentRow.Cells["Selected"].Value);
            object personalnummer = currentRow.Cells["Personalnummer"].Value;
            // Text cells can be empty and then hold DBNull, which is stored as an empty string
            // instead of being cast.
            mitarbeiter.setPersonalnummer((personalnummer == DBNull.Value) ? string.Empty : ((string)personalnummer));
            // Enum, bool, decimal and date cells are cast without a DBNull check, so an empty cell
            // of these types would make the cast throw.
            mitarbeiter.setAnrede((Anrede)currentRow.Cells["Anrede"].Value);
            object vorname = currentRow.Cells["Vorname"].Value;
            mitarbeiter.setVorname((vorname == DBNull.Value) ? string.Empty : ((string)vorname));
            object name = currentRow.Cells["Name"].Value;
            mitarbeiter.setName((name == DBNull.Value) ? string.Empty : ((string)name));
            // Each date is wrapped in a new DateTimeJN rather than written into the employee's
            // existing date object.
            DateTimeJN geburtsdatum = new DateTimeJN();
            geburtsdatum.setDateTime((DateTime)currentRow.Cells["Geburtsdatum"].Value);
            mitarbeiter.setGeburtsdatum(geburtsdatum);
            object strasse = currentRow.Cells["Strasse"].Value;
            mitarbeiter.getAdresse().setStrasse((strasse == DBNull.Value) ? string.Empty : ((string)strasse));
            object plz = currentRow.Cells["Plz"].Value;
            mitarbeiter.getAdresse().setPlz((plz == DBNull.Value) ? string.Empty : ((string)plz));
            object ort = currentRow.Cells["Ort"].Value;
            mitarbeiter.getAdresse().setOrt((ort == DBNull.Value) ? string.Empty : ((string)ort));
            // The model takes a nullable value, but this code always passes a real Bundesland
            // taken from the cell.
            mitarbeiter.setBundesland(new Bundesland?((Bundesland)currentRow.Cells["Bundesland"].Value));
            mitarbeiter.setKirchensteuerpflichtig((bool)currentRow.Cells["Kirchensteuerpflichtig"].Value);
            mitarbeiter.getLohndaten().setPflegezuschlag((bool)currentRow.Cells["Pflegezuschlag"].Value);
            mitarbeiter.getLohndaten().setKinderfreibetrag((decimal)currentRow.Cells["Kinderfreibetrag"].Value);
            mitarbeiter.setLohnsteuerklasse((Lohnsteuerklasse)currentRow.Cells["Lohnsteuerklasse"].Value);
            mitarbeiter.setFaktorF((decimal)currentRow.Cells["FaktorF"].Value);
            // The salary cell holds the monthly figure, so multiplying by 12 restores the yearly
            // value that MitarbeiterToObjectArray divided.
            mitarbeiter.setBruttogehalt((decimal)currentRow.Cells["Bruttogehalt"].Value * 12m);
            mitarbeiter.getLohndaten().setVLBeitragArbeitgeber((decimal)currentRow.Cells["SparleistungVLArbeitgeber"].Value);
            mitarbeiter.getLohndaten().setVLBeitragArbeitnehmer((decimal)currentRow.Cells["SparleistungVLArbeitnehmer"].Value);
            mitarbeiter.setFreibetrag((decimal)currentRow.Cells["Freibetrag"].Value * 12m);
            mitarbeiter.setHinzurechnungsbetrag((decimal)currentRow.Cells["Hinzurechnungsbetrag"].Value * 12m);
            mitarbeiter.setKrankenversicherung((Krankenversicherung)currentRow.Cells["Krankenversicherung"].Value);
            // Divides the displayed percent back to a fraction. A shown 1.7 becomes 0.017.
            mitarbeiter.setZusatzBeitragGKV((decimal)currentRow.Cells["ZusatzBeitragGKV"].Value / 100m);
            mitarbeiter.setAbzugsfaehigPKV((decimal)currentRow.Cells["AbzugsfaehigPKV"].Value * 12m);
            // The retirement age needs no scaling. Its 62 to 80 range was already enforced by the
            // grid.
            mitarbeiter.setRentenbeginnalter((int)currentRow.Cells["Rentenbeginnalter"].Value);
            mitarbeiter.setUmwandlungVL((bool)currentRow.Cells["UmwandlungVL"].Value);
            mitarbeiter.setArbeitgeberzuschussInProzent((decimal)currentRow.Cells["ArbeitgeberzuschussInProzent"].Value / 100m);
            mitarbeiter.setFixerArbeitgeberzuschuss((decimal)currentRow.Cells["FixerArbeitgeberzuschuss"].Value);
            mitarbeiter.setEntgeltumwandlungV1((decimal)currentRow.Cells["EntgeltumwandlungV1"].Value * 12m);
            mitarbeiter.setEntgeltumwandlungV2((decimal)currentRow.Cells["EntgeltumwandlungV2"].Value * 12m);
            mitarbeiter.setEntgeltumwandlungV3((decimal)currentRow.Cells["EntgeltumwandlungV3"].Value * 12m);
            mitarbeiter.setBeitragsvorgabeV1((Beitragsvorgabe)currentRow.Cells["BeitragsvorgabeV1"].Value);
            mitarbeiter.setBeitragsvorgabeV2((Beitragsvorgabe)currentRow.Cells["BeitragsvorgabeV2"].Value);
            mitarbeiter.setBeitragsvorgabeV3((Beitragsvorgabe)currentRow.Cells["BeitragsvorgabeV3"].Value);
            mitarbeiter.setVorgabeAngebot((VorgabeAngebote)currentRow.Cells["VorgabeAngebotsbeitrag"].Value);
            mitarbeiter.setProduktVariante(new ProduktVariante?((ProduktVariante)currentRow.Cells["ProduktVariante"].Value));
            mitarbeiter.setBeitragsDynamik((decimal)currentRow.Cells["BeitragsDynamik"].Value / 100m);
            DateTimeJN dienstbeginn = new DateTimeJN();
            dienstbeginn.setDateTime((DateTime)currentRow.Cells["Dienstbeginn"].Value);
            mitarbeiter.setDienstbeginn(dienstbeginn);
            object nationalitaet = currentRow.Cells["Nationalitaet"].Value;
            mitarbeiter.setNationalitaet((nationalitaet == DBNull.Value) ? string.Empty : ((string)nationalitaet));
            DateTimeJN versicherungsbeginn = new DateTimeJN();
            versicherungsbeginn.setDateTime((DateTime)currentRow.Cells["Versicherungsbeginn"].Value);
            mitarbeiter.setVersicherungsbeginn(versicherungsbeginn);
            mitarbeiter.setProzentAGZuschussArt((ProzentAGZuschussArt)currentRow.Cells["ProzentAGZuschussArt"].Value);
            mitarbeiter.setVorgabeAngebot((VorgabeAngebote)currentRow.Cells["VorgabeAngebotsbeitrag"].Value);
            mitarbeiter.getLohndaten().setPflegezuschlag((bool)currentRow.Cells["Pflegezuschlag"].Value);
            mitarbeiter.setBeitragPKV((decimal)currentRow.Cells["BeitragKVPV"].Value * 12m);
            mitarbeiter.setVLUmwidmung((VLUmwidmung)currentRow.Cells["UmwandlungsformVLAGBeitrag"].Value);
            mitarbeiter.setAGBeitragSVErsparnis((bool)currentRow.Cells["WeitergabeDerSozialversicherungsersparnis"].Value);
            // Fields that have no grid column are taken from the object kept in the hidden
            // Mitarbeiter cell. Without this step they would be lost when the list is rebuilt.
            Mitarbeiter storedMitarbeiter = (Mitarbeiter)currentRow.Cells["Mitarbeiter"].Value;
            mitarbeiter.setInvestitionErsparnisVL(storedMitarbeiter.isInvestitionErsparnisVL());
            mitarbeiter.setVersorgungssituation(storedMitarbeiter.getVersorgungssituation());
            // The gross and net payroll items are appended to the new object's collections, not
            // replaced. The object is freshly created, so the result holds only the source's
            // items.
            mitarbeiter.getLohndaten().getBruttoBezuege()
                .addAll(storedMitarbeiter.getLohndaten()
                .getBruttoBezuege());
            mitarbeiter.getLohndaten().getNettoAbBezuege()
                .addAll(storedMitarbeiter.getLohndaten()
                .getNettoAbBezuege());
            mitarbeiter.getLohndaten().setSteuerBrutto(storedMitarbeiter.getLohndaten().getSteuerBrutto());
            mitarbeiter.getLohndaten().setSVBrutto(storedMitarbeiter.getLohndaten().getSVBrutto());
            mitarbeiter.getLohndaten().setSteuerBruttoAnpassen(storedMitarbeiter.getLohndaten().isSteuerBruttoAnpassen());
            mitarbeiter.getLohndaten().setSVBruttoAnpassen(storedMitarbeiter.getLohndaten().isSVBruttoAnpassen());
            // Error fields come from the hidden column, so they carry over unchanged and edits in
            // this dialog do not clear them.
            object errorFields = currentRow.Cells["ErrorFields"].Value;
            mitarbeiter.setErrorFields((errorFields == DBNull.Value) ? string.Empty : ((string)errorFields));
        }

        /// <summary>
        /// Only rows selected in the grid are removed. Rows merely ticked in the Selected column
        /// stay.
        /// </summary>
        private void btnLoeschen_Click(object sender, EventArgs e)
        {
            // Deletes the selected rows through the grid. BeforeRowsDeleted turns off the
            // confirmation prompt, and AfterRowsDeleted updates the select-all state.
            mainGrid1.DeleteSelectedRows(true);
        }

        /// <summary>
        /// Adds a row through the same conversion used on load, so the row shape always matches the
        /// columns.
        /// </summary>
        protected virtual void btnNeu_Click(object sender, EventArgs e)
        {
            // The grid is bound to a DataTable, so a new row is added to the table and then
            // committed to the grid.
            DataTable dataTable = (DataTable)mainGrid1.DataSource;
            // This object also lands in the hidden Mitarbeiter cell. On OK its fields that have no
            // column are copied into the saved employee.
            Mitarbeiter mitarbeiter = new Mitarbeiter();
            // Preset values are applied only for a campaign with preset defaults. Otherwise the
            // new row shows the values of an empty Mitarbeiter.
            if (mitarbeitergruppe1.getSchnellkampagne() == Kampagnenauswahl.Vorbelegung)
            {
                generateVorgabeMitarbeiter(mitarbeiter, mitarbeitergruppe1.getMitarbeitervorgaben());
            }
            // The preset values pass through the same conversion as loaded employees. They are
            // therefore yearly amounts and fractions, shown per month and in percent.
            dataTable.Rows.Add(MitarbeiterToObjectArray(mitarbeiter));
            // UpdateData commits the new DataTable row so that it appears in mainGrid1.Rows before
            // the scroll below.
            mainGrid1.UpdateData();
            // Scrolls to the last row so the new entry is visible.
            mainGrid1.ActiveRowScrollRegion.ScrollRowIntoView(mainGrid1.Rows[mainGrid1.Rows.Count - 1]);
        }

        /// <summary>
        /// Fills a new employee with the group's preset contribution values and proposals.
        /// </summary>
        protected virtual void generateVorgabeMitarbeiter(Mitarbeiter mitarbeiter, Mitarbeitervorgaben mitarbeitervorgaben)
        {
            // Presets are written in model units, yearly amounts and fractions, and
            // MitarbeiterToObjectArray scales them for display.
            mitarbeiter.setArbeitgeberzuschussInProzent(mitarbeitervorgaben.getAgZuschuss());
            mitarbeiter.setBeitragsDynamik(mitarbeitervorgaben.getBeitragsdynamik());
            mitarbeiter.setFixerArbeitgeberzuschuss(mitarbeitervorgaben.getFixerAgZuschuss());
            mitarbeiter.setUmwandlungVL(mitarbeitervorgaben.getUmwandlung());
            mitarbeiter.setEntgeltumwandlungV1(mitarbeitervorgaben.getVorschlag1());
            mitarbeiter.setBeitragsvorgabeV1(mitarbeitervorgaben.getBeitragsvorgabeV1());
            mitarbeiter.setEntgeltumwandlungV2(mitarbeitervorgaben.getVorschlag2());
            mitarbeiter.setBeitragsvorgabeV2(mitarbeitervorgaben.getBeitragsvorgabeV2());
            mitarbeiter.setEntgeltumwandlungV3(mitarbeitervorgaben.getVorschlag3());
            mitarbeiter.setBeitragsvorgabeV3(mitarbeitervorgaben.getBeitragsvorgabeV3());
            mitarbeiter.setVorgabeAngebot(mitarbeitervorgaben.getVorgabeAngebote());
        }

        /// <summary>
        /// A value such as 85 in Rentenbeginnalter breaks the 62 to 80 limit. The grid raises this
        /// event and the retirement age message is shown.
        /// </summary>
        private void mainGrid1_Error(object sender, ErrorEventArgs e)
        {
            // Cancelling suppresses the grid's own error dialog. A column-specific message is
            // shown in its place. This handler is reached when an entry breaks a column's limits
            // or type, such as the Min and Max values set in initializeGrid.
            e.Cancel = true;
            // The key of the failing cell's column picks the message. Keys not named in the
            // branches fall through to the general text.
            string key = e.DataErrorInfo.Cell.Column.Key;
            string messageText;
            if (key.Equals("Geburtsdatum"))
            {
                messageText = "Bitte geben Sie ein gültiges Datum ein. Das eingegebene Geburtsdatum darf das heutige Datum nicht überschreiten.";
            }
            else if (key.Equals("Lohnsteuerklasse"))
            {
                messageText = "Bitte geben Sie eine Lohnsteuerklasse zwischen 1 und 5 ein.";
            }
            else if (key.Equals("Bruttogehalt") || key.Equals("Freibetrag") || key.Equals("Hinzurechnungsbetrag") || key.Equals("BeitragPKV") || key.Equals("AbzugsfaehigPKV") || key.Equals("FixerArbeitgeberzuschuss") || key.Equals("EntgeltumwandlungV1") || key.Equals("EntgeltumwandlungV2") || key.Equals("EntgeltumwandlungV3") || key.Equals("EntgeltumwandlungAngebot"))
            {
                // All these amount columns share one text for values below the zero lower bound.
                messageText = "Bitte geben Sie einen Betrag über 0 € ein.";
            }
            else if (key.Equals("SparleistungVLArbeitnehmer") || key.Equals("SparleistungVLArbeitgeber"))
            {
                messageText = "Bitte geben Sie einen Wert zwischen 0 € und 1000 € ein.";
            }
            else if (key.Equals("Rentenbeginnalter"))
            {
                messageText = "Bitte geben Sie ein gewünschtes Rentenbeginnalter zwischen 62 und 80 Jahren ein.";
            }
            else if (key.Equals("ArbeitgeberzuschussInProzent"))
            {
                messageText = "Bitte geben Sie einen Arbeitgeberzuschuss zwischen 0 und 100 % ein.";
            }
            else
            {
                // FaktorF gets its range text. Every other key gets the general request for a
                // valid value.
                messageText = ((!key.Equals("FaktorF")) ? "Bitte geben Sie einen gültigen Wert ein." : "Bitte geben Sie einen Wert zwischen 0,000 und 1,000 ein.");
            }
            CustomMessageBox customMessageBox = new CustomMessageBox(messageText);
            customMessageBox.ShowDialog();
        }

        /// <summary>
        /// Runs before a new value is stored. Three independent key checks, each of which can
        /// cancel the change and show a message.
        /// </summary>
        protected virtual void mainGrid1_BeforeCellUpdate(object sender, BeforeCellUpdateEventArgs e)
        {
            string key = e.Cell.Column.Key;
            if (key.Equals("Kinderfreibetrag"))
            {
                // The new value is cast directly to decimal, matching the decimal type given to
                // this column in getGridDescription.
                decimal kinderfreibetrag = (decimal)e.NewValue;
                // Only multiples of 0.5 from 0 to 8 are accepted. For example, 1.5 passes, while
                // 1.3 fails because 1.3 % 0.5 is 0.3.
                if (kinderfreibetrag % 0.5m > 0m || kinderfreibetrag < 0m || kinderfreibetrag > 8m)
                {
                    // Cancelling keeps the old cell value.
                    e.Cancel = true;
                    CustomMessageBox customMessageBox = new CustomMessageBox("Bitte geben Sie einen Kinderfreibetrag zwischen 0,0 und 8,0 ein. Die Eingabe erfolgt in 0,5er Schritten.");
                    customMessageBox.ShowDialog();
                }
            }
            if (key.Equals("Geburtsdatum"))
            {
                // The birth date is also capped from above by the MaxValue set in initializeGrid.
                // This check adds the lower bound.
                DateTime geburtsdatum = (DateTime)e.NewValue;
                // Builds this year's birthday in the calculation year and moves it back 79 years.
                // A birth date earlier than that date is rejected.
                DateTimeJN earliestGeburtsdatum = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), geburtsdatum.Month, geburtsdatum.Day);
                earliestGeburtsdatum = earliestGeburtsdatum.addYears(-79);
                if (geburtsdatum < earliestGeburtsdatum.getDateTime())
                {
                    e.Cancel = true;
                    CustomMessageBox customMessageBox2 = new CustomMessageBox("Sie müssen mindestens 79 Jahre alt sein, um eine Berechnung durchführen zu können.");
                    customMessageBox2.ShowDialog();
                }
            }
            if (key.Equals("Versicherungsbeginn"))
            {
                DateTime versicherungsbeginn = (DateTime)e.NewValue;
                DateTimeJN berechnungsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
                // The insurance start must lie between three months before and one year after the
                // calculation date. Times are cut to midnight so that whole days are compared and
                // both end days are allowed.
                DateTime earliestBeginn = berechnungsdatum.addMonths(-3).getDateTime();
                // Dropping the time part means a start on the earliest or the latest day passes
                // even if the calculation date carries a time of day.
                earliestBeginn = new DateTime(earliestBeginn.Year, earliestBeginn.Month, earliestBeginn.Day);
                DateTime latestBeginn = berechnungsdatum.addYears(1).getDateTime();
                latestBeginn = new DateTime(latestBeginn.Year, latestBeginn.Month, latestBeginn.Day);
                if (versicherungsbeginn < earliestBeginn || versicherungsbeginn > latestBeginn)
                {
                    e.Cancel = true;
                    // The message shows the allowed range as short dates, so it follows the
                    // current calculation date.
                    CustomMessageBox customMessageBox3 = new CustomMessageBox("Bitte geben Sie ein Datum zwischen dem " + earliestBeginn.ToShortDateString() + " und dem " + latestBeginn.ToShortDateString() + " ein.");
                    customMessageBox3.ShowDialog();
                }
            }
        }

        /// <summary>
        /// Switching highlighting on or off colours the cells again at once. The preference is
        /// saved to the group only on OK.
        /// </summary>
        protected virtual void chkFehlerhafteFelderMarkieren_CheckedChanged(object sender, EventArgs e)
        {
            // The check box value is the one source of the flag while the dialog is open.
            // btnOk_Click saves it to the group.
            felderMarkieren = chkFehlerhafteFelderMarkieren.Checked;
            markCells(mitarbeiter);
        }

        private void mainGrid1_BeforeRowsDeleted(object sender, BeforeRowsDeletedEventArgs e)
        {
            // Rows are deleted without the grid's confirmation prompt.
            e.DisplayPromptMsg = false;
        }

        /// <summary>
        /// Pushes the check box value into every row's Selected cell, but only when the user
        /// changed it, not during initializeAnAbwaehlen.
        /// </summary>
        private void chkAnAbwaehlen_CheckedChanged(object sender, EventArgs e)
        {
            if (!initializingAnAbwaehlen)
            {
                // The check box's Checked value is written into every row.
                bool @checked = chkAnAbwaehlen.Checked;
                foreach (UltraGridRow row in mainGrid1.Rows)
                {
                    // Each assignment raises AfterCellUpdate, which derives the check box state
                    // again. The guard flag keeps that from writing back into the rows.
                    row.Cells["Selected"].Value = @checked;
                }
            }
        }

        /// <summary>
        /// A change to any Selected cell may change whether all, none or some rows are selected.
        /// </summary>
        private void mainGrid1_AfterCellUpdate(object sender, CellEventArgs e)
        {
            // Only Selected changes affect the select-all state, so edits to other columns skip
            // the rescan.
            string key = e.Cell.Column.Key;
            if (key.Equals("Selected"))
            {
                initializeAnAbwaehlen();
            }
        }

        /// <summary>
        /// After rows are deleted, the remaining rows decide the select-all state.
        /// </summary>
        private void mainGrid1_AfterRowsDeleted(object sender, EventArgs e)
        {
            // Deleting every row leaves the grid empty, and the check box then stays as it was.
            initializeAnAbwaehlen();
        }

        /// <summary>
        /// Runs for every row as it is created or refreshed, so the select-all state follows loaded
        /// and added rows.
        /// </summary>
        private void mainGrid1_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Because this runs once per row on load, the select-all state is derived many times.
            // Each pass rescans all rows.
            initializeAnAbwaehlen();
        }

        /// <summary>
        /// Only the field changes here. The check box and colours change only if this is called
        /// before OnLoad pushes the value, or when markCells runs again.
        /// </summary>
        public void setFelderMarkieren(bool isFelderMarkieren)
        {
            felderMarkieren = isFelderMarkieren;
        }

        /// <summary>
        /// Returns the current flag, which follows the check box after load.
        /// </summary>
        public bool isFelderMarkieren()
        {
            return felderMarkieren;
        }

        /// <summary>
        /// Disposes the designer components along with the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is disposed only on an explicit dispose and only if it was created.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout: the grid starts without add, delete, row selection or sorting, and
        /// initializeGrid changes these settings after load. All grid, button and check box
        /// handlers are wired here. Because the highlight check box starts checked, CheckedChanged
        /// fires in OnLoad only when the group's flag differs.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            mainGrid1 = new Common_UI.Components.Grids.MainGrid();
            btnLoeschen = new Infragistics.Win.Misc.UltraButton();
            btnNeu = new Infragistics.Win.Misc.UltraButton();
            chkFehlerhafteFelderMarkieren = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            chkAnAbwaehlen = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            pnlHeader.SuspendLayout();
            mainGrid1.BeginInit();
            SuspendLayout();
            pnlHeader.Size = new System.Drawing.Size(994, 32);
            lblTitel.Size = new System.Drawing.Size(127, 13);
            lblTitel.Text = "Mitarbeiterliste bearbeiten";
            btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            btnAbbrechen.Location = new System.Drawing.Point(500, 440);
            btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            btnOk.Location = new System.Drawing.Point(396, 440);
            btnOk.Click += new System.EventHandler(btnOk_Click);
            appearance.BackColor = System.Drawing.Color.White;
            mainGrid1.DisplayLayout.Appearance = appearance;
            ultraGridBand.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand.Override.FixedRowAppearance = appearance3;
            mainGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand);
            mainGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            mainGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            mainGrid1.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            mainGrid1.DisplayLayout.GroupByBox.Hidden = true;
            mainGrid1.DisplayLayout.MaxColScrollRegions = 1;
            mainGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            mainGrid1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            mainGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            mainGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            mainGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            mainGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            mainGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            mainGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            mainGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            mainGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            mainGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            mainGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit;
            appearance5.BackColor = System.Drawing.Color.White;
            mainGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance5;
            appearance6.BackColor = System.Drawing.Color.White;
            mainGrid1.DisplayLayout.Override.FixedRowAppearance = appearance6;
            mainGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            mainGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            mainGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            mainGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            mainGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            mainGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            mainGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            mainGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.Default;
            mainGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            mainGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            mainGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            mainGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            mainGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            mainGrid1.Location = new System.Drawing.Point(5, 38);
            mainGrid1.Name = "mainGrid1";
            mainGrid1.ShowContextMenuExportToExcel = false;
            mainGrid1.ShowContextMenuExportToPdf = false;
            mainGrid1.Size = new System.Drawing.Size(986, 317);
            mainGrid1.TabIndex = 32;
            mainGrid1.Text = "mainGrid1";
            mainGrid1.UseOwnExport = false;
            mainGrid1.AfterCellUpdate += new Infragistics.Win.UltraWinGrid.CellEventHandler(mainGrid1_AfterCellUpdate);
            mainGrid1.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(mainGrid1_InitializeRow);
            mainGrid1.AfterRowsDeleted += new System.EventHandler(mainGrid1_AfterRowsDeleted);
            mainGrid1.BeforeCellUpdate += new Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventHandler(mainGrid1_BeforeCellUpdate);
            mainGrid1.BeforeRowsDeleted += new Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventHandler(mainGrid1_BeforeRowsDeleted);
            mainGrid1.Error += new Infragistics.Win.UltraWinGrid.ErrorEventHandler(mainGrid1_Error);
            btnLoeschen.BackColor = System.Drawing.SystemColors.Window;
            btnLoeschen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            btnLoeschen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            btnLoeschen.ForeColor = System.Drawing.Color.MidnightBlue;
            btnLoeschen.Location = new System.Drawing.Point(115, 391);
            btnLoeschen.Name = "btnLoeschen";
            btnLoeschen.Size = new System.Drawing.Size(106, 25);
            btnLoeschen.TabIndex = 35;
            btnLoeschen.Tag = "buttonDefault";
            btnLoeschen.Text = "Löschen";
            btnLoeschen.Click += new System.EventHandler(btnLoeschen_Click);
            btnNeu.BackColor = System.Drawing.SystemColors.Window;
            btnNeu.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            btnNeu.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless;
            btnNeu.ForeColor = System.Drawing.Color.MidnightBlue;
            btnNeu.Location = new System.Drawing.Point(3, 391);
            btnNeu.Name = "btnNeu";
            btnNeu.Size = new System.Drawing.Size(106, 25);
            btnNeu.TabIndex = 33;
            btnNeu.Tag = "buttonDefault";
            btnNeu.Text = "Neu";
            btnNeu.Click += new System.EventHandler(btnNeu_Click);
            chkFehlerhafteFelderMarkieren.Checked = true;
            chkFehlerhafteFelderMarkieren.CheckState = System.Windows.Forms.CheckState.Checked;
            chkFehlerhafteFelderMarkieren.Location = new System.Drawing.Point(806, 363);
            chkFehlerhafteFelderMarkieren.Name = "chkFehlerhafteFelderMarkieren";
            chkFehlerhafteFelderMarkieren.Size = new System.Drawing.Size(185, 22);
            chkFehlerhafteFelderMarkieren.TabIndex = 76;
            chkFehlerhafteFelderMarkieren.Text = "fehlerhafte Felder markieren.";
            chkFehlerhafteFelderMarkieren.CheckedChanged += new System.EventHandler(chkFehlerhafteFelderMarkieren_CheckedChanged);
            chkAnAbwaehlen.Location = new System.Drawing.Point(5, 363);
            chkAnAbwaehlen.Name = "chkAnAbwaehlen";
            chkAnAbwaehlen.Size = new System.Drawing.Size(317, 22);
            chkAnAbwaehlen.TabIndex = 77;
            chkAnAbwaehlen.Text = "Alle Mitarbeiter aus- / abwählen";
            chkAnAbwaehlen.CheckedChanged += new System.EventHandler(chkAnAbwaehlen_CheckedChanged);
            base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            base.ClientSize = new System.Drawing.Size(994, 477);
            base.Controls.Add(chkAnAbwaehlen);
            base.Controls.Add(chkFehlerhafteFelderMarkieren);
            base.Controls.Add(btnLoeschen);
            base.Controls.Add(btnNeu);
            base.Controls.Add(mainGrid1);
            base.Name = "MitarbeiterListe";
            Titel = "Mitarbeiterliste bearbeiten";
            base.Controls.SetChildIndex(mainGrid1, 0);
            base.Controls.SetChildIndex(pnlHeader, 0);
            base.Controls.SetChildIndex(btnAbbrechen, 0);
            base.Controls.SetChildIndex(btnOk, 0);
            base.Controls.SetChildIndex(btnNeu, 0);
            base.Controls.SetChildIndex(btnLoeschen, 0);
            base.Controls.SetChildIndex(chkFehlerhafteFelderMarkieren, 0);
            base.Controls.SetChildIndex(chkAnAbwaehlen, 0);
            pnlHeader.ResumeLayout(false);
            pnlHeader.PerformLayout();
            mainGrid1.EndInit();
            ResumeLayout(false);
        }
    }
}
