/*
 * Turns an Infragistics UltraGrid into a single-band table built from column descriptions, with a
 * right-click menu for exporting. setData builds a DataTable from a description list and parallel
 * value arrays, binds it, and then styles each band column at the same index as its description.
 * The context menu starts with no items. Setting ShowContextMenuExportToExcel,
 * ShowContextMenuExportToPdf or UseOwnExport rebuilds it, and UseOwnExport replaces the Excel and
 * PDF items with one item that calls the delegate passed to SetOwnExporter. The Excel and PDF
 * exports ask for a file name, write the file and open it through the shell.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Diagnostics;
using Common_Core.Util;
using Common_Base.Application;
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Infragistics.Excel;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.DocumentExport;
using Infragistics.Win.UltraWinGrid.ExcelExport;

namespace Common_UI.Components.Grids
{
    /// <summary>
    /// Grid für die Anzeige von Daten, deren Columns über <see cref="GridColumnDescription"/>-Objekte beschrieben werden.
    /// </summary>
    public class MainGrid : UltraGrid
    {
        #region Variables

        /// <summary>
        /// Callback stored by SetOwnExporter and called by the "Exportieren" menu item. It stays
        /// null until SetOwnExporter is called, and then that item does nothing.
        /// </summary>
        private Export_Click eventExportClick;
        /// <summary>
        /// Created in InitExport and attached as the grid's ContextMenuStrip. Its item list is
        /// cleared and refilled by InitContextMenu each time one of the three export properties is
        /// set.
        /// </summary>
        private ContextMenuStrip contextMenuStrip1;
        private ToolStripItem exportToExcelToolStripMenuItem;
        private ToolStripItem pdfErstellenToolStripMenuItem;
        private ToolStripItem menuItemCustom;
        /// <summary>
        /// Both exporters are created once per grid and reused on every export click.
        /// </summary>
        private UltraGridExcelExporter ultraGridExcelExporter1;
        private UltraGridDocumentExporter ultraGridDocumentExporter1;

        #endregion

        /// <summary>
        /// Default-Konstruktor.
        /// </summary>
        public MainGrid()
            : base()
        {
            // Must run before any of the export property setters, because InitContextMenu works on
            // contextMenuStrip1 and the menu items created here.
            InitExport();
        }


        /// <summary>
        /// Nachformatierung nach dem Aufbau des Layouts
        /// </summary>
        private void PostFormatting()
        {
            InitBands();
        }

        /// <summary>
        /// Bands Konfigurieren
        /// </summary>
        private void InitBands()
        {
        }

        #region Export

        /// <summary>
        /// Creates the three possible menu items and wires their click handlers, but adds none of
        /// them to the strip. Which items appear is decided later by InitContextMenu.
        /// </summary>
        private void InitExport()
        {
            this.exportToExcelToolStripMenuItem = new ToolStripMenuItem();
            this.pdfErstellenToolStripMenuItem = new ToolStripMenuItem();
            this.menuItemCustom = new ToolStripMenuItem();
            this.contextMenuStrip1 = new ContextMenuStrip();
            this.ultraGridExcelExporter1 = new UltraGridExcelExporter();
            this.ultraGridDocumentExporter1 = new UltraGridDocumentExporter();

            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(151, 48);
            // 
            // exportToExcelToolStripMenuItem
            // 
            this.exportToExcelToolStripMenuItem.Name = "exportToExcelToolStripMenuItem";
            this.exportToExcelToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
            this.exportToExcelToolStripMenuItem.Text = "Export to Excel";
            // The icon is loaded only when an application context exists. Otherwise the item shows
            // its text without an image.
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.exportToExcelToolStripMenuItem.Image = ResourceHelper.getResourceImage("Excel.png");
            }
            this.exportToExcelToolStripMenuItem.Click += new System.EventHandler(exportToExcelToolStripMenuItem_Click);
            // 
            // pdfFileToolStripMenuItem
            // 
            this.pdfErstellenToolStripMenuItem.Name = "pDFErstellenToolStripMenuItem";
            this.pdfErstellenToolStripMenuItem.Size = new System.Drawing.Size(150, 22);
            this.pdfErstellenToolStripMenuItem.Text = "PDF Erstellen";
            if (AppContextProvider.getApplicationContext() != null)
            {
                this.pdfErstellenToolStripMenuItem.Image = ResourceHelper.getResourceImage("PDF.png");
            }
            this.pdfErstellenToolStripMenuItem.Click += new System.EventHandler(this.PdfErstellenToolStripMenuItemClick);
            // 
            //  menuItemCustom
            // 
            this.menuItemCustom.Name = "mMenuItemCustom";
            this.menuItemCustom.Size = new System.Drawing.Size(150, 22);
            this.menuItemCustom.Text = "Exportieren";
            this.menuItemCustom.Click += new System.EventHandler(this.menuItemCustom_Click);
            // The strip is attached while it is still empty, so right-clicking shows nothing until
            // a property setter fills it.
            this.ContextMenuStrip = this.contextMenuStrip1;
        }

        /// <summary>
        /// Rebuilds the menu from the three flags. Clearing first keeps repeated setter calls from
        /// adding the same item twice.
        /// </summary>
        private void InitContextMenu()
        {

            this.contextMenuStrip1.Items.Clear();

            // UseOwnExport takes precedence: when it is true the Excel and PDF flags are ignored,
            // and only the custom item is shown.
            if (this.useOwnExport)
            {
                this.contextMenuStrip1.Items.Add(this.menuItemCustom);
            }
            else
            {
                // With both flags false and UseOwnExport false, the menu stays empty.
                if (this.showContextMenuExportToExcel)
            {
                    this.contextMenuStrip1.Items.Add(this.exportToExcelToolStripMenuItem);
            }
                if (this.showContextMenuExportToPdf)
                {
                    this.contextMenuStrip1.Items.Add(this.pdfErstellenToolStripMenuItem);
                }
            }
        }

        private bool showContextMenuExportToExcel;
        /// <summary>
        /// Setting this, even to its current value, rebuilds the menu at once, so the order in
        /// which the three properties are set does not affect the final item list.
        /// </summary>
        public bool ShowContextMenuExportToExcel
        {
            get
            {
                return this.showContextMenuExportToExcel;
            }

            set
            {
                this.showContextMenuExportToExcel = value;
                this.InitContextMenu();
            }
        }

        private bool showContextMenuExportToPdf;
        /// <summary>
        /// Same rebuild-on-set behaviour as ShowContextMenuExportToExcel; it controls only the PDF
        /// item.
        /// </summary>
        public bool ShowContextMenuExportToPdf
        {
            get
            {
                return this.showContextMenuExportToPdf;
            }

            set
            {
                this.showContextMenuExportToPdf = value;
                this.InitContextMenu();
            }
        }

        private bool useOwnExport;
        /// <summary>
        /// When true, the menu shows only the "Exportieren" item. It has an effect only after a
        /// callback has been passed to SetOwnExporter.
        /// </summary>
        public bool UseOwnExport
        {
            get
            {
                return this.useOwnExport;
            }

            set
            {
                this.useOwnExport = value;
                this.InitContextMenu();
            }
        }

        /// <summary>
        /// Wird aufgerufen, wenn der Menüeintrag "Exportieren" im Rechtsklickmenu zur verfügung steht.
        /// Um benutzerdefiniertes exportieren auszulösen muss man erst den Exporter übergeben in 
        /// <see cref="SetOwnExporter"/>
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void menuItemCustom_Click(object sender, EventArgs e)
        {
            // Without a registered callback, clicking the custom item has no effect and raises no
            // error.
            if (this.eventExportClick != null)
            {
                this.eventExportClick();
            }
        }

        /// <summary>
        /// Exportieren nach Excel
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void exportToExcelToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // create save excel file dialog box
            SaveFileDialog sfdExcel = new SaveFileDialog();
            // add filter to save only ".xls" extension file
            sfdExcel.Filter = "Excel *.xls|*.xls";
            // show save dialog box
            if (sfdExcel.ShowDialog() == DialogResult.OK)
            {
                // create a new workbook
                Workbook workbook = new Workbook();

                // create a new worksheet "Daten"
                Worksheet sheet = workbook.Worksheets.Add("Daten");

                // export data from ultra grid to worksheet "Daten"
                ultraGridExcelExporter1.Export(this, sheet, 0, 0);

                // Only saving and opening the file are guarded. A failure here is reported in a
                // message box that adds the exception text directly after the fixed sentence.
                try
                {
                    // save Excel file
                    workbook.Save(sfdExcel.FileName);

                    // open Excel file that has been saved
                    Common_UI.Util.ExternProzessStarter.shellStart(sfdExcel.FileName);
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Die Excel-Datei konnte nicht erstellt werden!" + ex.Message);
                }
            }
        }

        /// <summary>
        /// Exportieren nach Pdf
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void PdfErstellenToolStripMenuItemClick(object sender, EventArgs e)
        {
            // create save pdf file dialog box
            SaveFileDialog sfdPdf = new SaveFileDialog();
            // add filter to save only ".pdf" extension file
            sfdPdf.Filter = "PDF *.pdf|*.pdf";
            // show save dialog box
            if (sfdPdf.ShowDialog() == DialogResult.OK)
            {
                // save pdf file that has been selected
                try
                {
                    // The document exporter writes the whole grid straight to the chosen path as
                    // PDF, and the file is opened only if that write succeeds. Any exception from
                    // either step ends in the same message box, without the exception text.
                    ultraGridDocumentExporter1.Export(this, sfdPdf.FileName, GridExportFileFormat.PDF);
                    // open pdf file that has been saved
                    Common_UI.Util.ExternProzessStarter.shellStart(sfdPdf.FileName);
                }
                catch (Exception)
                {
                    MessageBox.Show("Die PDF-Datei konnte nicht erstellt werden!");
                }
            }
        }


        /// <summary>
        /// Setzt den Custom-Exporter für diese Übersicht.
        /// Dieser wird aufgerufen, wenn im ContextMenu des Grid das Item "Exportieren" gewählt wird.
        /// Um dies einzuschalten bitte <see cref="UseOwnExport"/> auf true setzen.
        ///</summary>
        ///<param name="exportClick"></param>
        public void SetOwnExporter(Export_Click exportClick)
        {
            // Replaces any earlier callback. Passing null makes the custom menu item do nothing
            // again.
            this.eventExportClick = exportClick;
        }

        /// <summary>
        /// Eventhandler für kundenspezifischen Export
        /// </summary>
        public delegate void Export_Click();

        #endregion

        /// <summary>
        /// Runs the base handling first, so InitializeLayout subscribers see the layout before
        /// PostFormatting runs.
        /// </summary>
        protected override void FireInitializeLayout(InitializeLayoutEventArgs e)
        {
            base.FireInitializeLayout(e);
            PostFormatting();
        }

        /// <summary>
        /// Setzt die Daten für das Grid.
        /// Die <see cref="GridColumnDescription"/>-Objekte beschreiben
        /// die Columns.
        /// Das erste Array-Element des Parameters mit den Werten enthält die Werte 
        /// für die erste Column, usw.
        /// </summary>
        /// <param name="gridDescriptions"></param>
        /// <param name="values"></param>
        public void setData(EvraRia.Collection.Interfaces.IListJN<GridColumnDescription> gridDescriptions,
            EvraRia.Collection.Interfaces.IListJN<Object[]> values)
        {
            // Each Appearance object is assigned to exactly one layout part below, so changing one
            // of them does not change the others.
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand band0 = null;
            band0 = new Infragistics.Win.UltraWinGrid.UltraGridBand(string.Empty, -1);
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();

            appearance1.BackColor = System.Drawing.Color.White;
            // appearance1 becomes the layout appearance itself. The transparent colour set on
            // DisplayLayout.Appearance further down therefore overwrites this white.
            this.DisplayLayout.Appearance = appearance1;
            band0.Expandable = false;
            appearance10.BackColor = System.Drawing.Color.White;
            band0.Header.Appearance = appearance10;
            appearance8.BackColor = System.Drawing.Color.White;
            band0.Override.FixedRowAppearance = appearance8;

            // Font and label colour come from the configured visual style, so ConfigManager must
            // be set up before setData is called.
            IUIStyle visualStyle = Common_Base.Config.ConfigManager.getInstance().getVisualStyle();

            this.Font = visualStyle.getFontDefault();

            this.BackColor = System.Drawing.Color.Transparent;
            this.DisplayLayout.Appearance.BackColor = System.Drawing.Color.Transparent;
            this.ForeColor = visualStyle.getFontColorLabel();

            // band0 is added to the serializer before the data is bound. Its settings (not
            // expandable, white header and fixed rows) are the ones meant to apply to the single
            // band.
            this.DisplayLayout.BandsSerializer.Add(band0);
            this.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft;
            this.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            this.DisplayLayout.DefaultSelectedBackColor = System.Drawing.SystemColors.Window;
            this.DisplayLayout.DefaultSelectedForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.BackColor = System.Drawing.Color.White;
            this.DisplayLayout.EmptyRowSettings.CellAppearance = appearance2;
            this.DisplayLayout.GroupByBox.Hidden = true;
            this.DisplayLayout.MaxColScrollRegions = 1;
            this.DisplayLayout.MaxRowScrollRegions = 1;
            this.DisplayLayout.Override.ActiveRowAppearance.BackColor = System.Drawing.SystemColors.Window;
            this.DisplayLayout.Override.ActiveRowAppearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;

            this.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            // Updating is allowed for the whole grid, but whether a cell can be edited is decided
            // per column by CellActivation further down.
            this.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;

            this.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            // Right alignment is the default for every cell. A description whose getTextAlign
            // value matches none of the four cases keeps it.
            this.DisplayLayout.Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right;
            this.DisplayLayout.Override.CellAppearance.TextTrimming = Infragistics.Win.TextTrimming.None;
            // A click selects the row rather than entering the cell, and the header and row
            // selection types are both None.
            this.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.DisplayLayout.Override.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText;
            appearance9.BackColor = System.Drawing.Color.White;
            this.DisplayLayout.Override.FixedHeaderAppearance = appearance9;
            appearance3.BackColor = System.Drawing.Color.White;
            this.DisplayLayout.Override.FixedRowAppearance = appearance3;
            this.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            this.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Default;
            this.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.OnlyWhenSorted;
            this.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            // SingleBand matches the flat DataTable: there are no child bands, so bspBand below is
            // always Bands[0].
            this.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;

            // Each call builds a new table and binds it, replacing whatever the grid showed
            // before.
            DataTable bsp_table = new DataTable("Mitarbeiter");


            for (int i = 0; i < gridDescriptions.size(); i++)
            {
                GridColumnDescription columnDesc = gridDescriptions.get(i);
                // A column is first named after its index ("0", "1", ...) and renamed only if the
                // description supplies a name. Later steps look columns up by index, so a rename
                // does not affect styling. As is usual for DataTable, two columns with the same
                // name cannot be added.
                DataColumn col = new DataColumn(i + "", columnDesc.getValueType());
                col.Caption = columnDesc.getCaption();
                col.AllowDBNull = columnDesc.isNullable();

                String name = columnDesc.getColumnName();
                if (!String.IsNullOrEmpty(name))
                {
                    col.ColumnName = columnDesc.getColumnName();
                }

                // Die Spalten stehen immer hinter den existierenden
                bsp_table.Columns.Add(col);
            }

            // Alle Daten auslesen
            if (values != null)
            {
                // A null values list gives an empty table that still has all the described
                // columns. An empty list does the same.
                for (int i = 0; i < values.size(); i++)
                {
                    DataRow row = bsp_table.NewRow();
                    // Array position j fills column j, so each value array must not be longer than
                    // the description list. A shorter array leaves the remaining cells at the
                    // column default, which for a column that is not nullable makes Rows.Add
                    // throw.
                    for (int j = 0; j < values.get(i).GetLength(0); j++)
                    {
                        // A null entry is stored as DBNull.Value, which a DataTable accepts only
                        // in columns whose description reports isNullable.
                        if (values.get(i).GetValue(j) != null)
                        {
                            row[j] = values.get(i).GetValue(j);
                        }
                        else
                        {
                            row[j] = System.DBNull.Value;
                        }
                    }
                    bsp_table.Rows.Add(row);
                }
            }

            // Binding creates the band columns in the same order as the table columns. The styling
            // loop below depends on this when it uses the description index i.
            this.DataSource = bsp_table;
            this.DataBind();

            // Spalteneinstellungen
            UltraGridBand bspBand = this.DisplayLayout.Bands[0];
            // Walks the descriptions a second time because band columns exist only after DataBind.
            // The loop assumes exactly one band column per description.
            for (int i = 0; i < gridDescriptions.size(); i++)
            {
                GridColumnDescription columnDesc = gridDescriptions.get(i);
                // A hidden column is still part of the table, so it keeps its data and its index.
                bspBand.Columns[i].Hidden = !columnDesc.isVisible();
                bspBand.Columns[i].Format = columnDesc.getFormat();
                bspBand.Columns[i].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None;

                // The colour text is parsed by ColorConverter, so names such as "Red" or "#FF0000"
                // work, and text it cannot parse throws during setData.
                if (!String.IsNullOrEmpty(columnDesc.getColor()))
                {
                    System.Drawing.ColorConverter conv = new System.Drawing.ColorConverter();
                    bspBand.Columns[i].CellAppearance.ForeColor = (System.Drawing.Color)conv.ConvertFromString(columnDesc.getColor());
                }
                // The value is read as a System.Drawing.FontStyle bit mask, and -1 or less means
                // no change. Only Bold (1) and Underline (4) are applied. For example, 5 sets
                // both, while 2 (Italic) or 8 (Strikeout) changes nothing.
                if (columnDesc.getFontstyle() > -1)
                {
                    if ((columnDesc.getFontstyle() & (int)System.Drawing.FontStyle.Bold) == (int)System.Drawing.FontStyle.Bold)
                    {
                        bspBand.Columns[i].CellAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True;
                    }
                    if ((columnDesc.getFontstyle() & (int)System.Drawing.FontStyle.Underline) == (int)System.Drawing.FontStyle.Underline)
                    {
                        bspBand.Columns[i].CellAppearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True;
                    }
                }

                // Editable columns get AllowEdit. All others get Disabled, which also greys out
                // the cells and blocks activating them.
                if (columnDesc.isAllowEditing())
                {
                    bspBand.Columns[i].CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit;
                }
                else
                {
                    bspBand.Columns[i].CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
                }

                // Die Columns halten sich beim Resize der Masterdetailgrids nicht an
                // die gesetzte Breite egal welcher Autosizemode gesetzt ist. Insbesondere
                // nicht am Anfang des Aufbaus der Grids. Deshalb immer die gesetzte Breite verwendet.
                if (columnDesc.getWidth() > 0)
                {
                    // A positive width is applied directly.
                    bspBand.Columns[i].Width = columnDesc.getWidth();
                }
                else
                {
                    // With a width of zero or less, the column keeps its default width and
                    // automatic sizing is switched off for it.
                    bspBand.Columns[i].AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.None;
                }

                // Sets the alignment of the column's cells. AUTO gives HAlign.Default, which hands
                // the decision back to the grid instead of keeping the band-wide right alignment.
                switch (columnDesc.getTextAlign())
                {
                    case GridColumnDescription.TextAlignment.AUTO:
                        bspBand.Columns[i].CellAppearance.TextHAlign = Infragistics.Win.HAlign.Default;
                        break;
                    case GridColumnDescription.TextAlignment.CENTER:
                        bspBand.Columns[i].CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center;
                        break;
                    case GridColumnDescription.TextAlignment.LEFT:
                        bspBand.Columns[i].CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left;
                        break;
                    case GridColumnDescription.TextAlignment.RIGHT:
                        bspBand.Columns[i].CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right;
                        break;
                }

                // Uses a separate setting to align the column header rather than the cells, so
                // header and cells can be aligned differently.
                switch (columnDesc.getTextAlignFixed())
                {
                    case GridColumnDescription.TextAlignment.AUTO:
                        bspBand.Columns[i].Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Default;
                        break;
                    case GridColumnDescription.TextAlignment.CENTER:
                        bspBand.Columns[i].Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center;
                        break;
                    case GridColumnDescription.TextAlignment.LEFT:
                        bspBand.Columns[i].Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
                        break;
                    case GridColumnDescription.TextAlignment.RIGHT:
                        bspBand.Columns[i].Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
                        break;
                }

                var comboboxItems = columnDesc.getComboboxItems();
                // Only a non-empty item collection turns the column into a drop-down. Null or
                // empty leaves a plain cell.
                if (comboboxItems != null && comboboxItems.Count > 0)
                {
                    var valueList = new ValueList();
                    foreach (var item in columnDesc.getComboboxItems())
                    {
                        // The key is the value stored in the DataTable and the value is the text
                        // shown. For example, an item 1 → "Ja" stores 1 and displays "Ja".
                        valueList.ValueListItems.Add(item.Key, item.Value);
                    }

                    bspBand.Columns[i].ValueList = valueList;
                    // DropDownList limits input to the listed entries. The button is always drawn,
                    // but the cell can be edited only if CellActivation above allows it.
                    bspBand.Columns[i].Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList;
                    bspBand.Columns[i].ButtonDisplayStyle = ButtonDisplayStyle.Always;
                }
            }
        }
    }
}
