/*
 * Shows one loan scenario as three year-by-year tables: the annuity loan, the Festdarlehen with
 * its insurance contribution, and the per-year difference between their discounted net costs. The
 * constructor builds the designer controls and stores the scenario. It then runs, for each grid, a
 * fill method that turns scenario getters into column descriptions and row arrays for setData,
 * followed by initGrid, which lays out the grid and adds a footer total for every column. Both
 * export buttons pass the three grids in one fixed order to a fresh export component, which writes
 * either an Excel workbook or a PDF.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.Components.Grids;
using Infragistics.Win.UltraWinGrid;
using BRASANOR_Core_CustSyraNor.Model.SzenarioDaten;
using Tool_Core.BRASANOR.Calc.Types;
using Tool_Core.BRASANOR.Model.SzenarioDaten;

namespace BRASANOR_UI_CustSyraNor.ApplicationFrames
{
  /// <inheritdoc />
  public class VergleichAnnuitaetendarlehenFestdarlehen : UIDetailmasken
  {
    /// <summary>
    /// Read only by the three fill methods during construction. It is not null-checked, so a null
    /// scenario fails with a NullReferenceException in the first fill method.
    /// </summary>
    private readonly BRASANORSzenarioSyraNor szenario;

    private Infragistics.Win.UltraWinTabControl.UltraTabControl tcFinanzalternativen;
    private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage2;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
    private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
    /// <summary>
    /// These three designer components are not used to export anything themselves. The Excel
    /// handler reads only their SheetName values.
    /// </summary>
    private UltraGridDataExportOBVARA ultraGridDataExportOBVARA1;
    private UltraGridDataExportOBVARA ultraGridDataExportOBVARA2;
    private UltraGridDataExportOBVARA ultraGridDataExportOBVARA3;
    private Infragistics.Win.Misc.UltraButton cmdExcelExport;
    private Infragistics.Win.Misc.UltraButton cmdPDFExport;
    private MainGrid gridAnnuitaetendarlehen;
    private MainGrid gridFestdarlehen;
    private MainGrid gridMehrMinder;

    /// <summary>
    /// Owns the three export components, since the designer constructs them with this container,
    /// and is disposed together with them in Dispose.
    /// </summary>
    private System.ComponentModel.IContainer components = null;

    /// <summary>
    /// Der Konstruktor
    /// </summary>
    /// <param name="selectedTabIndex"></param>
    /// <param name="szenario"></param>
    public VergleichAnnuitaetendarlehenFestdarlehen(int selectedTabIndex, BRASANORSzenarioSyraNor szenario)
    {
      // Must come first, because every later line uses the buttons, grids and tabs it creates.
      this.InitializeComponent();

      // Images are loaded only when an application context exists. When there is none, as in the
      // designer, the buttons stay without icons.
      if (AppContextProvider.getApplicationContext() != null)
      {
        this.cmdExcelExport.Appearance.Image = ResourceHelper.getResourceImage("Excel.png");
        this.cmdPDFExport.Appearance.Image = ResourceHelper.getResourceImage("PDF.png");
      }

      // Assigned before initControls, since every fill method reads it.
      this.szenario = szenario;

      // Each grid gets its columns from setData, so initGrid must run after the matching fill
      // method. Before that, Bands[0] has no columns and no totals would be created.
      this.initControls();

      // The index must lie within the three tabs (0 to 2), or the Tabs indexer throws. The tab is
      // selected only after the grids are filled, so the tab shown first already holds its data.
      this.tcFinanzalternativen.SelectedTab = this.tcFinanzalternativen.Tabs[selectedTabIndex];
    }

    /// <summary>
    /// Fills and formats the grids in tab order. Each grid is finished before the next one starts.
    /// </summary>
    private void initControls()
    {
      this.fillGridAnnuitaetendarlehen();
      this.initGrid(this.gridAnnuitaetendarlehen);

      this.fillGridFestdarlehen();
      this.initGrid(this.gridFestdarlehen);

      this.fillGridMehrMinder();
      this.initGrid(this.gridMehrMinder);
    }

    private void fillGridAnnuitaetendarlehen()
    {
      // Every grid uses the same first column, so the footer of each table starts with the year
      // count.
      IListJN<GridColumnDescription> columnDescriptions = new ListJN<GridColumnDescription>();
      // The key "Jahr" must match the check in initGrid. That is the only column counted instead
      // of summed, and renaming it would turn the year total into a sum of year numbers.
      columnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 0, "00", true, GridColumnDescription.TextAlignment.Center, "Jahr", false, GridColumnDescription.TextAlignment.Center));
      columnDescriptions.add(new GridColumnDescription("Tilgung", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Darlehenszinsen", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Steuervorteil", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Nettoaufwand", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Nettoaufwand nach Abzinsung", typeof(decimal), 0, "C2", true, null, false));

      // One object array per year. If the scenario has no years, the grid stays empty and the
      // count footer shows "00".
      IListJN<object[]> refillData = new ListJN<object[]>();
      // Each getter in this chain is dereferenced directly, so a null at any step throws before
      // the grid gets any data.
      foreach (DarlehenJahr jahr in this.szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getAlleJahre())
      {
        // The values must follow the order of columnDescriptions above, since each array position
        // fills the column at that index.
        refillData.add(new object[] { jahr.getJahr(), jahr.getTilgungJahr(), jahr.getJahresZinsenStatisch(), jahr.getSteuerabzugZinsenJahr(), jahr.getNettoAufwandJahr(), jahr.getNettoaufwandAbdiskontiertJahr() });
      }

      // After this call, band 0 has one column per description, which initGrid then walks by
      // index.
      this.gridAnnuitaetendarlehen.setData(columnDescriptions, refillData);
    }

    private void fillGridFestdarlehen()
    {
      IListJN<GridColumnDescription> columnDescriptions = new ListJN<GridColumnDescription>();
      columnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 0, "00", true, GridColumnDescription.TextAlignment.Center, "Jahr", false, GridColumnDescription.TextAlignment.Center));
      // In place of the annuity table's repayment column, this table shows the contribution that
      // the scenario computes for each year.
      columnDescriptions.add(new GridColumnDescription("Vers. Beitrag", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Darlehenszinsen", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Steuervorteil", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Nettoaufwand", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Nettoaufwand nach Abzinsung", typeof(decimal), 0, "C2", true, null, false));

      IListJN<object[]> refillData = new ListJN<object[]>();
      // The rows come from the scenario's combined Festdarlehen object, not from the loan details
      // used for the annuity table.
      foreach (FestDarlehenUndVersicherungJahr jahr in this.szenario.getFestDarlehenUndVersicherung().getAlleJahre())
      {
        // Same order as the column list: year, contribution, interest, tax benefit, net cost,
        // discounted net cost.
        refillData.add(new object[] { jahr.getJahr(), jahr.getNoetigerBeitrag(), jahr.getZinsen(), jahr.getSteuerabzug(), jahr.getNettoAufwandJahr(), jahr.getNettoaufwandAbdiskontiertJahr() });
      }

      this.gridFestdarlehen.setData(columnDescriptions, refillData);
    }

    private void fillGridMehrMinder()
    {
      IListJN<GridColumnDescription> columnDescriptions = new ListJN<GridColumnDescription>();
      columnDescriptions.add(new GridColumnDescription("Jahr", typeof(int), 0, "00", true, GridColumnDescription.TextAlignment.Center, "Jahr", false, GridColumnDescription.TextAlignment.Center));
      // The "\n" splits the header over two lines, which matches the designer's ColHeaderLines = 2
      // on each band.
      columnDescriptions.add(new GridColumnDescription("Nettoaufwand nach Abzinsung\nAnnuitätendarlehen", typeof(decimal), 0, "C2", true, null, false));
      columnDescriptions.add(new GridColumnDescription("Nettoaufwand nach Abzinsung\nFestdarlehen mit Rentenversicherung", typeof(decimal), 0, "C2", true, null, false));
      // The sign follows the header text: a positive value is a lower cost, a negative value a
      // higher cost.
      columnDescriptions.add(new GridColumnDescription("Minderaufwand(+) bzw.\nMehraufwand(-)", typeof(decimal), 0, "C2", true, null, false));

      IListJN<object[]> refillData = new ListJN<object[]>();
      // Each entry already holds both discounted costs and their difference for one year, so this
      // method computes nothing itself. The sum footer of the last column adds these differences
      // up, e.g. 120.00 and -30.00 give a total of 90.00.
      foreach (MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung jahr in this.szenario.getMergeAnnuitaetendarlehenFesetdarlehenRentenversicherung())
      {
        // Column order must match the three headers above after the year.
        refillData.add(new object[] { jahr.getJahr(), jahr.getAnnuitaetNettoaufwandAbdiskontiertJahr(), jahr.getFestdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr(), jahr.getMinderaufwandJahr() });
      }

      // This is the last grid filled, so by the time the constructor selects a tab, all three tabs
      // hold data.
      this.gridMehrMinder.setData(columnDescriptions, refillData);
    }

    /// <summary>
    /// Sets the shared layout and adds one fixed footer total per column of band 0. Summary keys
    /// are the column index as text, so they are unique within one call.
    /// </summary>
    private void initGrid(UltraGrid grid)
    {
      // Column widths are stretched to the grid width. The designer forbids column sizing, so the
      // user cannot change them.
      grid.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns;
      grid.DisplayLayout.GroupByBox.Hidden = true;

      // Totals stay fixed at the bottom without a caption, and users cannot add their own row
      // summaries.
      grid.DisplayLayout.Bands[0].Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      grid.DisplayLayout.Bands[0].Override.AllowRowSummaries = AllowRowSummaries.False;
      grid.DisplayLayout.Bands[0].Override.SummaryDisplayArea = SummaryDisplayAreas.BottomFixed;

      // All cells are right-aligned for the amounts. Only the year total is centred, in its own
      // summary appearance.
      grid.DisplayLayout.Override.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right;
      // A click selects the row, but SelectType.None keeps any row from staying highlighted.
      grid.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect;
      grid.DisplayLayout.Override.SelectTypeRow = SelectType.None;

      // Walks every column in band 0, so a column added to a fill method gets a footer total
      // without further changes.
      for (int i = 0; i < grid.DisplayLayout.Bands[0].Columns.Count; i++)
      {
        SummarySettings currentSummary;
        // The year column gets a count, so the footer shows the number of years rather than a sum.
        if (grid.DisplayLayout.Bands[0].Columns[i].Key.Equals("Jahr"))
        {
          // UseSummaryPositionColumn puts each total under the column it summarises instead of in
          // a shared footer area.
          currentSummary = grid.DisplayLayout.Bands[0].Summaries.Add(i.ToString(), SummaryType.Count, grid.DisplayLayout.Bands[0].Columns[i], SummaryPosition.UseSummaryPositionColumn);
          currentSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Center;
          // Two digits at least, e.g. a count of 7 shows as "07" and 25 as "25".
          currentSummary.DisplayFormat = "{0:00}";
        }
        else
        {
          currentSummary = grid.DisplayLayout.Bands[0].Summaries.Add(i.ToString(), SummaryType.Sum, grid.DisplayLayout.Bands[0].Columns[i], SummaryPosition.UseSummaryPositionColumn);
          currentSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
          // The "c" format uses the current culture's currency, matching the "C2" cell format with
          // two decimals.
          currentSummary.DisplayFormat = "{0:c}";
        }
      }
    }

    private void btnOk_Click(object sender, EventArgs e)
    {
      // The designer hides btnAbbrechen and labels this button "Schließen", so it is the only
      // button on the form that closes it.
      this.Close();
    }

    /// <summary>
    /// A new export object is built on every click, so the designer components' own grid bindings
    /// play no part in the export.
    /// </summary>
    private void cmdExcelExport_Click(object sender, EventArgs e)
    {
      // The grid order must line up with the SheetNames order. The names come from the designer
      // export components, so changing a sheet name there changes the Excel sheet.
      var toExcelExport = new UltraGridDataExportOBVARA
      {
        UltraGridsMulti = new[] { this.gridAnnuitaetendarlehen, this.gridFestdarlehen, this.gridMehrMinder },
        ExportMode = UltraGridDataExportOBVARA.UltraGridExportMode.RespectGridFilterAndSorting,
        SheetNames = new[] { this.ultraGridDataExportOBVARA1.SheetName, this.ultraGridDataExportOBVARA2.SheetName, this.ultraGridDataExportOBVARA3.SheetName }
      };
      // Writes all three grids into one workbook, with each grid on the sheet whose name has the
      // same index.
      toExcelExport.ExportToExcel();
    }

    /// <summary>
    /// Same grid set and order as the Excel export. Only the names and the output format differ.
    /// </summary>
    private void cmdPDFExport_Click(object sender, EventArgs e)
    {
      // The PDF uses the tab captions as section names instead of the designer sheet names. Here
      // too the order must match the grid array.
      var toPDFExport = new UltraGridDataExportOBVARA
      {
        UltraGridsMulti = new[] { this.gridAnnuitaetendarlehen, this.gridFestdarlehen, this.gridMehrMinder },
        ExportMode = UltraGridDataExportOBVARA.UltraGridExportMode.RespectGridFilterAndSorting,
        SheetNames = new[] { this.ultraTabPageControl1.Tab.Text, this.ultraTabPageControl2.Tab.Text, this.ultraTabPageControl3.Tab.Text }
      };
      // Tab captions are read on each click, so renaming a tab in the designer also renames its
      // PDF section.
      toPDFExport.ExportToPDF();
    }

    /// <summary>
    /// Ressourcen je nach benutzung aufräumen
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      // Managed components are released only on an explicit dispose, not from a finalizer, since
      // disposing is then false.
      if (disposing && this.components != null)
      {
        this.components.Dispose();
      }
      // Always called, so the base form also releases its own controls, such as the header panel
      // and the buttons.
      base.Dispose(disposing);
    }

    #region Vom Komponenten-Designer generierter Code

    /// <summary>
    /// Erforderliche Methode für die Designerunterstützung.
    /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
      Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand3 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
      Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand4 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
      Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
      Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
      Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
      Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
      this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
      this.gridAnnuitaetendarlehen = new Common_UI.Components.Grids.MainGrid();
      this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
      this.gridFestdarlehen = new Common_UI.Components.Grids.MainGrid();
      this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
      this.gridMehrMinder = new Common_UI.Components.Grids.MainGrid();
      this.tcFinanzalternativen = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
      this.ultraTabSharedControlsPage2 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
      this.ultraGridDataExportOBVARA1 = new Common_UI.Components.UltraGridDataExportOBVARA(this.components);
      this.ultraGridDataExportOBVARA2 = new Common_UI.Components.UltraGridDataExportOBVARA(this.components);
      this.ultraGridDataExportOBVARA3 = new Common_UI.Components.UltraGridDataExportOBVARA(this.components);
      this.cmdExcelExport = new Infragistics.Win.Misc.UltraButton();
      this.cmdPDFExport = new Infragistics.Win.Misc.UltraButton();
      this.pnlHeader.SuspendLayout();
      this.ultraTabPageControl1.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.gridAnnuitaetendarlehen)).BeginInit();
      this.ultraTabPageControl2.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.gridFestdarlehen)).BeginInit();
      this.ultraTabPageControl3.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.gridMehrMinder)).BeginInit();
      ((System.ComponentModel.ISupportInitialize)(this.tcFinanzalternativen)).BeginInit();
      this.tcFinanzalternativen.SuspendLayout();
      this.SuspendLayout();
      // 
      // pnlHeader
      // 
      this.pnlHeader.Size = new System.Drawing.Size(880, 32);
      // 
      // lblTitel
      // 
      this.lblTitel.Size = new System.Drawing.Size(226, 13);
      this.lblTitel.Text = "Vergleich Annuitätendarlehen mit Festdarlehen";
      // 
      // btnAbbrechen
      // 
      this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnAbbrechen.Location = new System.Drawing.Point(805, 591);
      this.btnAbbrechen.Visible = false;
      // 
      // btnOk
      // 
      this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
      this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
      this.btnOk.Location = new System.Drawing.Point(271, 599);
      this.btnOk.Text = "Schließen";
      this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
      // 
      // ultraTabPageControl1
      // 
      this.ultraTabPageControl1.Controls.Add(this.gridAnnuitaetendarlehen);
      this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
      this.ultraTabPageControl1.Name = "ultraTabPageControl1";
      this.ultraTabPageControl1.Size = new System.Drawing.Size(852, 521);
      // 
      // gridAnnuitaetendarlehen
      // 
      appearance2.BackColor = System.Drawing.SystemColors.Window;
      appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption;
      this.gridAnnuitaetendarlehen.DisplayLayout.Appearance = appearance2;
      ultraGridBand2.ColHeaderLines = 2;
      this.gridAnnuitaetendarlehen.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
      this.gridAnnuitaetendarlehen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.MaxColScrollRegions = 1;
      this.gridAnnuitaetendarlehen.DisplayLayout.MaxRowScrollRegions = 1;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowLayoutCellSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowLayoutLabelSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid;
      appearance7.BorderColor = System.Drawing.Color.Silver;
      appearance7.TextTrimming = Infragistics.Win.TextTrimming.Word;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.CellAppearance = appearance7;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.CellPadding = 0;
      appearance8.TextHAlignAsString = "Right";
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.HeaderAppearance = appearance8;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      this.gridAnnuitaetendarlehen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.gridAnnuitaetendarlehen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
      this.gridAnnuitaetendarlehen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
      this.gridAnnuitaetendarlehen.Dock = System.Windows.Forms.DockStyle.Fill;
      this.gridAnnuitaetendarlehen.Location = new System.Drawing.Point(0, 0);
      this.gridAnnuitaetendarlehen.Name = "gridAnnuitaetendarlehen";
      this.gridAnnuitaetendarlehen.ShowContextMenuExportToExcel = false;
      this.gridAnnuitaetendarlehen.ShowContextMenuExportToPdf = false;
      this.gridAnnuitaetendarlehen.Size = new System.Drawing.Size(852, 521);
      this.gridAnnuitaetendarlehen.TabIndex = 0;
      this.gridAnnuitaetendarlehen.Text = "mainGrid1";
      this.gridAnnuitaetendarlehen.UseOwnExport = false;
      // 
      // ultraTabPageControl2
      // 
      this.ultraTabPageControl2.Controls.Add(this.gridFestdarlehen);
      this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
      this.ultraTabPageControl2.Name = "ultraTabPageControl2";
      this.ultraTabPageControl2.Size = new System.Drawing.Size(852, 521);
      // 
      // gridFestdarlehen
      // 
      appearance9.BackColor = System.Drawing.SystemColors.Window;
      appearance9.BorderColor = System.Drawing.SystemColors.InactiveCaption;
      this.gridFestdarlehen.DisplayLayout.Appearance = appearance9;
      ultraGridBand3.ColHeaderLines = 2;
      this.gridFestdarlehen.DisplayLayout.BandsSerializer.Add(ultraGridBand3);
      this.gridFestdarlehen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.gridFestdarlehen.DisplayLayout.MaxColScrollRegions = 1;
      this.gridFestdarlehen.DisplayLayout.MaxRowScrollRegions = 1;
      this.gridFestdarlehen.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
      this.gridFestdarlehen.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
      this.gridFestdarlehen.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
      this.gridFestdarlehen.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      this.gridFestdarlehen.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
      this.gridFestdarlehen.DisplayLayout.Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed;
      this.gridFestdarlehen.DisplayLayout.Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed;
      this.gridFestdarlehen.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowLayoutCellSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowLayoutLabelSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
      this.gridFestdarlehen.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
      this.gridFestdarlehen.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
      this.gridFestdarlehen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid;
      this.gridFestdarlehen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid;
      appearance10.BorderColor = System.Drawing.Color.Silver;
      appearance10.TextTrimming = Infragistics.Win.TextTrimming.Word;
      this.gridFestdarlehen.DisplayLayout.Override.CellAppearance = appearance10;
      this.gridFestdarlehen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      this.gridFestdarlehen.DisplayLayout.Override.CellPadding = 0;
      appearance11.TextHAlignAsString = "Right";
      this.gridFestdarlehen.DisplayLayout.Override.HeaderAppearance = appearance11;
      this.gridFestdarlehen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
      this.gridFestdarlehen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      this.gridFestdarlehen.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.gridFestdarlehen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
      this.gridFestdarlehen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
      this.gridFestdarlehen.Dock = System.Windows.Forms.DockStyle.Fill;
      this.gridFestdarlehen.Location = new System.Drawing.Point(0, 0);
      this.gridFestdarlehen.Name = "gridFestdarlehen";
      this.gridFestdarlehen.ShowContextMenuExportToExcel = false;
      this.gridFestdarlehen.ShowContextMenuExportToPdf = false;
      this.gridFestdarlehen.Size = new System.Drawing.Size(852, 521);
      this.gridFestdarlehen.TabIndex = 0;
      this.gridFestdarlehen.Text = "mainGrid1";
      this.gridFestdarlehen.UseOwnExport = false;
      // 
      // ultraTabPageControl3
      // 
      this.ultraTabPageControl3.Controls.Add(this.gridMehrMinder);
      this.ultraTabPageControl3.Location = new System.Drawing.Point(2, 24);
      this.ultraTabPageControl3.Name = "ultraTabPageControl3";
      this.ultraTabPageControl3.Size = new System.Drawing.Size(852, 521);
      // 
      // gridMehrMinder
      // 
      appearance12.BackColor = System.Drawing.SystemColors.Window;
      appearance12.BorderColor = System.Drawing.SystemColors.InactiveCaption;
      this.gridMehrMinder.DisplayLayout.Appearance = appearance12;
      ultraGridBand4.ColHeaderLines = 2;
      this.gridMehrMinder.DisplayLayout.BandsSerializer.Add(ultraGridBand4);
      this.gridMehrMinder.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.gridMehrMinder.DisplayLayout.MaxColScrollRegions = 1;
      this.gridMehrMinder.DisplayLayout.MaxRowScrollRegions = 1;
      this.gridMehrMinder.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
      this.gridMehrMinder.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
      this.gridMehrMinder.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
      this.gridMehrMinder.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      this.gridMehrMinder.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
      this.gridMehrMinder.DisplayLayout.Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed;
      this.gridMehrMinder.DisplayLayout.Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed;
      this.gridMehrMinder.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowLayoutCellSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowLayoutLabelSpanSizing = Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.None;
      this.gridMehrMinder.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
      this.gridMehrMinder.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
      this.gridMehrMinder.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid;
      this.gridMehrMinder.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid;
      appearance13.BorderColor = System.Drawing.Color.Silver;
      appearance13.TextTrimming = Infragistics.Win.TextTrimming.Word;
      this.gridMehrMinder.DisplayLayout.Override.CellAppearance = appearance13;
      this.gridMehrMinder.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      this.gridMehrMinder.DisplayLayout.Override.CellPadding = 0;
      appearance14.TextHAlignAsString = "Right";
      this.gridMehrMinder.DisplayLayout.Override.HeaderAppearance = appearance14;
      this.gridMehrMinder.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
      this.gridMehrMinder.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      this.gridMehrMinder.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.gridMehrMinder.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
      this.gridMehrMinder.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
      this.gridMehrMinder.Dock = System.Windows.Forms.DockStyle.Fill;
      this.gridMehrMinder.Location = new System.Drawing.Point(0, 0);
      this.gridMehrMinder.Name = "gridMehrMinder";
      this.gridMehrMinder.ShowContextMenuExportToExcel = false;
      this.gridMehrMinder.ShowContextMenuExportToPdf = false;
      this.gridMehrMinder.Size = new System.Drawing.Size(852, 521);
      this.gridMehrMinder.TabIndex = 0;
      this.gridMehrMinder.Text = "mainGrid1";
      this.gridMehrMinder.UseOwnExport = false;
      // 
      // tcFinanzalternativen
      // 
      this.tcFinanzalternativen.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
      this.tcFinanzalternativen.Controls.Add(this.ultraTabSharedControlsPage2);
      this.tcFinanzalternativen.Controls.Add(this.ultraTabPageControl1);
      this.tcFinanzalternativen.Controls.Add(this.ultraTabPageControl2);
      this.tcFinanzalternativen.Controls.Add(this.ultraTabPageControl3);
      this.tcFinanzalternativen.Location = new System.Drawing.Point(12, 38);
      this.tcFinanzalternativen.Name = "tcFinanzalternativen";
      this.tcFinanzalternativen.SharedControlsPage = this.ultraTabSharedControlsPage2;
      this.tcFinanzalternativen.Size = new System.Drawing.Size(856, 547);
      this.tcFinanzalternativen.TabIndex = 34;
      ultraTab1.TabPage = this.ultraTabPageControl1;
      ultraTab1.Text = "Nettoaufwand Annuitätendarlehen";
      ultraTab2.TabPage = this.ultraTabPageControl2;
      ultraTab2.Text = "Nettoaufwand Festdarlehen mit RV";
      ultraTab3.TabPage = this.ultraTabPageControl3;
      ultraTab3.Text = "Nettoaufwand Minder-/Mehraufwand Festdarlehen mit RV";
      this.tcFinanzalternativen.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3});
      // 
      // ultraTabSharedControlsPage2
      // 
      this.ultraTabSharedControlsPage2.Location = new System.Drawing.Point(-10000, -10000);
      this.ultraTabSharedControlsPage2.Name = "ultraTabSharedControlsPage2";
      this.ultraTabSharedControlsPage2.Size = new System.Drawing.Size(852, 521);
      // 
      // ultraGridDataExportOBVARA1
      // 
      this.ultraGridDataExportOBVARA1.SheetName = "Nettoaufwand Annuitätendarlehen";
      this.ultraGridDataExportOBVARA1.UltraGrid = this.gridAnnuitaetendarlehen;
      this.ultraGridDataExportOBVARA1.WorkbookName = "Excel";
      // 
      // ultraGridDataExportOBVARA2
      // 
      this.ultraGridDataExportOBVARA2.SheetName = "Nettoaufwand Festdarlehen mit RV";
      this.ultraGridDataExportOBVARA2.UltraGrid = this.gridFestdarlehen;
      this.ultraGridDataExportOBVARA2.WorkbookName = "Excel";
      // 
      // ultraGridDataExportOBVARA3
      // 
      this.ultraGridDataExportOBVARA3.SheetName = "Nettoaufwand Minder oder Mehraufwand Festdarlehen mit RV";
      this.ultraGridDataExportOBVARA3.UltraGrid = this.gridMehrMinder;
      this.ultraGridDataExportOBVARA3.WorkbookName = "Excel";
      // 
      // cmdExcelExport
      // 
      this.cmdExcelExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
      this.cmdExcelExport.BackColor = System.Drawing.Color.White;
      this.cmdExcelExport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.cmdExcelExport.ForeColor = System.Drawing.Color.Black;
      this.cmdExcelExport.Location = new System.Drawing.Point(375, 599);
      this.cmdExcelExport.Name = "cmdExcelExport";
      this.cmdExcelExport.Size = new System.Drawing.Size(114, 25);
      this.cmdExcelExport.TabIndex = 35;
      this.cmdExcelExport.Tag = "buttonDefault";
      this.cmdExcelExport.Text = "Excel Export";
      this.cmdExcelExport.Click += new System.EventHandler(this.cmdExcelExport_Click);
      // 
      // cmdPDFExport
      // 
      this.cmdPDFExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
      this.cmdPDFExport.BackColor = System.Drawing.Color.White;
      this.cmdPDFExport.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
      this.cmdPDFExport.ForeColor = System.Drawing.Color.Black;
      this.cmdPDFExport.Location = new System.Drawing.Point(495, 599);
      this.cmdPDFExport.Name = "cmdPDFExport";
      this.cmdPDFExport.Size = new System.Drawing.Size(114, 25);
      this.cmdPDFExport.TabIndex = 36;
      this.cmdPDFExport.Tag = "buttonDefault";
      this.cmdPDFExport.Text = "PDF Export";
      this.cmdPDFExport.Click += new System.EventHandler(this.cmdPDFExport_Click);
      // 
      // VergleichAnnuitaetendarlehenFestdarlehen
      // 
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
      this.ClientSize = new System.Drawing.Size(880, 628);
      this.Controls.Add(this.cmdPDFExport);
      this.Controls.Add(this.cmdExcelExport);
      this.Controls.Add(this.tcFinanzalternativen);
      this.Name = "VergleichAnnuitaetendarlehenFestdarlehen";
      this.Text = "Vergleich Annuitätendarlehen mit Festdarlehen";
      this.Titel = "Vergleich Annuitätendarlehen mit Festdarlehen";
      this.Controls.SetChildIndex(this.pnlHeader, 0);
      this.Controls.SetChildIndex(this.btnAbbrechen, 0);
      this.Controls.SetChildIndex(this.btnOk, 0);
      this.Controls.SetChildIndex(this.tcFinanzalternativen, 0);
      this.Controls.SetChildIndex(this.cmdExcelExport, 0);
      this.Controls.SetChildIndex(this.cmdPDFExport, 0);
      this.pnlHeader.ResumeLayout(false);
      this.pnlHeader.PerformLayout();
      this.ultraTabPageControl1.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.gridAnnuitaetendarlehen)).EndInit();
      this.ultraTabPageControl2.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.gridFestdarlehen)).EndInit();
      this.ultraTabPageControl3.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.gridMehrMinder)).EndInit();
      ((System.ComponentModel.ISupportInitialize)(this.tcFinanzalternativen)).EndInit();
      this.tcFinanzalternativen.ResumeLayout(false);
      this.ResumeLayout(false);

    }

    #endregion
  }
}
