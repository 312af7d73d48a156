using System;
using System.Drawing;
using System.ComponentModel;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid.ExcelExport;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System.Windows.Forms;
using EvraRia.Util;
using Common_UI.Components;
using Common_UI.Util;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Common_Base.Application;
using Common_Base;
using Common_Base.Config;
using ZaldeNor.Calc_Financial.Rechner;

namespace Common_UI.ApplicationFrames.Rechentools
{
    /// <summary>
    /// Zinseszins-Rechner.
    /// </summary>
    public class ZinsesZins : Common_UI.ApplicationImplementation.Base.UIDetailmasken
    {
        private EvraRia.Collection.Interfaces.IListJN<ZaldeNor.Calc_Financial.Types.OutputZinsrechner> outputzinsrechner;

        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Common_UI.Components.Input.CurrencyInput neKapital;
        private Common_UI.Components.Input.PercentageInput neZins;
        private Common_UI.Components.Input.IntegerInput nelaufzeit;
        private Infragistics.Win.Misc.UltraButton btnRechne;
        private Infragistics.Win.Misc.UltraLabel lblKapital;
        private Infragistics.Win.Misc.UltraLabel lblZins;
        private Infragistics.Win.Misc.UltraLabel lblLaufzeit;
        private Infragistics.Win.Misc.UltraLabel lblJahre;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid1;
        protected Steema.TeeChart.TChart teeChart;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private System.Windows.Forms.BindingSource bindingSource1;
        private Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter ultraGridExcelExporter1;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem exportToExcelToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem pDFErstellenToolStripMenuItem;
        private Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter ultraGridDocumentExporter1;

        public ZinsesZins()
		{
			InitializeComponent();
			registerKeyEventHandler(this);
            ultraTabControl1.Visible = false;

			lblTitel.Text = "Zinseszins-Rechner";
            fillGUI();
		}

        private void fillGUI()
        {
            if ((Convert.ToDecimal(neZins.Value) >= 0) && (Convert.ToInt32(nelaufzeit.Value) > 0) && (Convert.ToDecimal(neKapital.Value) > 0) )
            {
                ultraTabControl1.Visible = true;

                outputzinsrechner = Zinsrechner.berechneZins((Convert.ToInt32(nelaufzeit.Value)), Convert.ToDecimal(neZins.Value), Convert.ToDecimal(neKapital.Value));
                bindingSource1.Clear();

                foreach (ZaldeNor.Calc_Financial.Types.OutputZinsrechner item in outputzinsrechner)
                {
                    bindingSource1.Add(item);
                }

                updateChart();
            }
            else
            {
                ultraTabControl1.Visible = false;
            }
        }

        public void updateChart()
        {
            EvraRia.Collection.Interfaces.IListJN<double> kapital = new EvraRia.Collection.ListJN<double>();
            EvraRia.Collection.Interfaces.IListJN<double> zinsen = new EvraRia.Collection.ListJN<double>();
            EvraRia.Collection.Interfaces.IListJN<int> jahre = new EvraRia.Collection.ListJN<int>();
            
            foreach (ZaldeNor.Calc_Financial.Types.OutputZinsrechner model in outputzinsrechner)
            {
                jahre.add(model.getJahr());
                kapital.add((double)model.getKapital());
                zinsen.add((double)model.getZinsen());
            }

            teeChart.Clear();
            teeChart.Chart = Common_Base.Charting.ChartUtil.ChartFactory.createBarChartRechentools(kapital, zinsen, jahre);
            teeChart.Refresh();
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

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


        private void exportToExcelToolStripMenuItem_Click(object sender, EventArgs e)
        {
            SaveFileDialog saveFileDialog = new SaveFileDialog();
            saveFileDialog.Filter = "Excel *.xls|*.xls";

            if (saveFileDialog.ShowDialog() == DialogResult.OK)
            {
                Infragistics.Excel.Workbook wb = new Infragistics.Excel.Workbook();
                Infragistics.Excel.Worksheet ws = wb.Worksheets.Add("ZinsesZinsrechner");
                ws.Rows[0].Cells[0].Value = lblKapital.Text + ": ";
                ws.Rows[0].Cells[2].Value = neKapital.Text;

                ws.Rows[1].Cells[0].Value = lblZins.Text + ": ";
                ws.Rows[1].Cells[2].Value = neZins.Text;

                ws.Rows[2].Cells[0].Value = lblLaufzeit.Text + ": ";
                ws.Rows[2].Cells[2].Value = nelaufzeit.Text;
                ws.Rows[2].Cells[3].Value = lblJahre.Text;

                // chart in Grafik umwandeln
                System.IO.MemoryStream myStream = new System.IO.MemoryStream();
                teeChart.Panel.Brush.Color = Color.White;
                teeChart.Export.Image.JPEG.GrayScale = false;
                teeChart.Export.Image.GIF.Save(myStream);
                myStream.Position = 0;
                Image img = Image.FromStream(myStream, true);

                // in Excel einfügen
                Infragistics.Excel.WorksheetImage excelImage = new Infragistics.Excel.WorksheetImage(img);
                excelImage.TopLeftCornerCell = ws.Rows[5].Cells[0];
                excelImage.BottomRightCornerCell = ws.Rows[25].Cells[7];
                ws.Shapes.Add(excelImage);

                ultraGridExcelExporter1.Export(this.ultraGrid1, ws, 33, 0);

                try
                {
                    wb.Save(saveFileDialog.FileName);
                    ExternProzessStarter.shellStart(saveFileDialog.FileName);
                }
                catch (Exception ee)
                {
                    MessageBox.Show("Die Excel-Datei konnte nicht erstellt werden!" + ee.Message);
                }
            }
        }

        private void pDFErstellenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            SaveFileDialog saveFileDialog = new SaveFileDialog();
            Infragistics.Documents.Report.Report pdfreport = new Infragistics.Documents.Report.Report();
            saveFileDialog.Filter = "PDF *.pdf|*.pdf";

            if (saveFileDialog.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    createReportPDF(pdfreport);
                    pdfreport.Publish(saveFileDialog.FileName, Infragistics.Documents.Report.FileFormat.PDF);
                    ExternProzessStarter.shellStart(saveFileDialog.FileName);
                }
                catch (Exception)
                {
                    MessageBox.Show("Die PDF-Datei konnte nicht erstellt werden!");
                }
            }
        }



        private void createReportPDF(Infragistics.Documents.Report.Report report)
        {
            Infragistics.Documents.Report.Section.ISection section1 = report.AddSection();
            section1.PagePaddings.Left = 25;
            section1.PagePaddings.Right = 25;

            Infragistics.Documents.Report.Section.ISectionHeader header = section1.AddHeader();
            header.Repeat = true;
            header.Height = 50;

            Infragistics.Documents.Report.Text.IText text1 = header.AddText(0, 0);
            text1.Paddings.All = 25;
            text1.Alignment = new Infragistics.Documents.Report.TextAlignment(Infragistics.Documents.Report.Alignment.Left, Infragistics.Documents.Report.Alignment.Middle);
            text1.AddContent("Software für Vorsorge und Finanzplaung");
            text1.AddLineBreak();
            text1.AddContent("Seite: ");
            text1.AddPageNumber(Infragistics.Documents.Report.PageNumberFormat.Arabic);

            Infragistics.Documents.Report.Text.IText text2 = section1.AddText();
            text2.AddLineBreak();
            text2.AddLineBreak();

            text2.AddContent(lblKapital.Text + ": " + neKapital.Text);
            text2.AddLineBreak();
            text2.AddContent(lblZins.Text + ": " + neZins.Text);
            text2.AddLineBreak();
            text2.AddContent(lblLaufzeit.Text + ": " + nelaufzeit.Text + " " + lblJahre.Text);
            text2.AddLineBreak();
            text2.AddLineBreak();

            // chart in Grafik umwandeln
            System.IO.MemoryStream myStream = new System.IO.MemoryStream();
            teeChart.Panel.Brush.Color = Color.White;
            teeChart.Export.Image.JPEG.GrayScale = false;
            teeChart.Export.Image.GIF.Save(myStream);
            myStream.Position = 0;
            Image img = Image.FromStream(myStream, true);
           
            Infragistics.Documents.Graphics.Image documentImage = new Infragistics.Documents.Graphics.Image(img);
            Infragistics.Documents.Report.IImage chartImage = section1.AddImage(documentImage);
            
            chartImage.Height = new Infragistics.Documents.Report.FixedHeight(250);
            chartImage.Width = new Infragistics.Documents.Report.FixedWidth(450);

            if (ultraGrid1 != null)
            {
                this.ultraGridDocumentExporter1.Export(this.ultraGrid1, section1);
            }


            Infragistics.Documents.Report.Section.ISectionFooter footer = section1.AddFooter();
            footer.Repeat = true;
            footer.Height = 120;

            Infragistics.Documents.Report.Text.IText text4 = footer.AddText(0, 0);
            text4.Paddings.All = 25;
            text4.Alignment = new Infragistics.Documents.Report.TextAlignment(Infragistics.Documents.Report.Alignment.Left, Infragistics.Documents.Report.Alignment.Bottom);

            EvraRia.Util.DateTimeJN gueltigdatum = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstand();
            if (AppContextProvider.getApplicationContext().getBerechnungsdatum().compareDate(ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu()) >= 0)
            {
                gueltigdatum = ConfigManager.getInstance().getApplicationSettings().getDatumRechtsstandNeu();
            }

            text4.AddContent("Die aufgestellten Berechnungen sind unverbindliche Modellrechnungen." +
                  "Abhängig von Ihrer - hier nicht geprüften - individuellen steuerlichen Veranlagung können " +
                  "diese Berechnungen auch anders aussehen. Sie basieren auf der aktuellen Steuer- und Sozialgesetzgebung. " +
                  "(Stand: " + gueltigdatum.toShortDateString() + ")");
        }

        private void ultraGridExcelExporter1_InitializeColumn(object sender, Infragistics.Win.UltraWinGrid.ExcelExport.InitializeColumnEventArgs e)
        {
            if (e.Column.Format == "#,##0.00 €")
            {
                e.ExcelFormatStr = "#,##0.00 €; -#,##0.00 €;";
            }
        }

        /// <summary>
        /// Die verwendeten Ressourcen bereinigen.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing && components != null )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }


        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("OutputZinsrechner", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Jahr");
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Kapital");
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Endkapital");
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Zinsen");
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.teeChart = new Steema.TeeChart.TChart();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGrid1 = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.exportToExcelToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.pDFErstellenToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.bindingSource1 = new System.Windows.Forms.BindingSource(this.components);
            this.neKapital = new Common_UI.Components.Input.CurrencyInput();
            this.neZins = new Common_UI.Components.Input.PercentageInput();
            this.nelaufzeit = new Common_UI.Components.Input.IntegerInput();
            this.btnRechne = new Infragistics.Win.Misc.UltraButton();
            this.lblKapital = new Infragistics.Win.Misc.UltraLabel();
            this.lblZins = new Infragistics.Win.Misc.UltraLabel();
            this.lblLaufzeit = new Infragistics.Win.Misc.UltraLabel();
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraGridExcelExporter1 = new Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(this.components);
            this.ultraGridDocumentExporter1 = new Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter(this.components);
            this.pnlHeader.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            this.contextMenuStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nelaufzeit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(564, 32);
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(466, 439);
            this.btnAbbrechen.TabStop = false;
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(227, 441);
            this.btnOk.Size = new System.Drawing.Size(110, 23);
            this.btnOk.TabIndex = 4;
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.teeChart);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(2, 24);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(545, 232);
            // 
            // teeChart
            // 
            this.teeChart.Aspect.ElevationFloat = 345D;
            this.teeChart.Aspect.RotationFloat = 345D;
            this.teeChart.Axes.Bottom.Automatic = true;
            this.teeChart.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Bottom.Grid.ZPosition = 0D;
            this.teeChart.Axes.Depth.Automatic = true;
            this.teeChart.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Depth.Grid.ZPosition = 0D;
            this.teeChart.Axes.DepthTop.Automatic = true;
            this.teeChart.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.DepthTop.Grid.ZPosition = 0D;
            this.teeChart.Axes.Left.Automatic = true;
            this.teeChart.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Left.Grid.ZPosition = 0D;
            this.teeChart.Axes.Right.Automatic = true;
            this.teeChart.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Right.Grid.ZPosition = 0D;
            this.teeChart.Axes.Top.Automatic = true;
            this.teeChart.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.teeChart.Axes.Top.Grid.ZPosition = 0D;
            this.teeChart.BackColor = System.Drawing.Color.Transparent;
            this.teeChart.Dock = System.Windows.Forms.DockStyle.Fill;
            this.teeChart.Header.Lines = new string[] {
        "TeeChart"};
            this.teeChart.Header.Visible = false;
            this.teeChart.Legend.Shadow.Visible = true;
            this.teeChart.Legend.Title.Font.Bold = true;
            this.teeChart.Legend.Title.Pen.Visible = false;
            this.teeChart.Location = new System.Drawing.Point(0, 0);
            this.teeChart.Name = "teeChart";
            this.teeChart.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.teeChart.Size = new System.Drawing.Size(545, 232);
            this.teeChart.TabIndex = 1;
            this.teeChart.TabStop = false;
            this.teeChart.Walls.Back.AutoHide = false;
            this.teeChart.Walls.Bottom.AutoHide = false;
            this.teeChart.Walls.Left.AutoHide = false;
            this.teeChart.Walls.Right.AutoHide = false;
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.ultraGrid1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(545, 232);
            // 
            // ultraGrid1
            // 
            this.ultraGrid1.ContextMenuStrip = this.contextMenuStrip1;
            this.ultraGrid1.DataSource = this.bindingSource1;
            appearance10.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Appearance = appearance10;
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly;
            appearance15.TextHAlignAsString = "Center";
            ultraGridColumn1.CellAppearance = appearance15;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Width = 45;
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly;
            appearance52.TextHAlignAsString = "Center";
            ultraGridColumn2.CellAppearance = appearance52;
            ultraGridColumn2.Format = "C2";
            ultraGridColumn2.Header.Caption = "Anfangskapital";
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.Width = 130;
            ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly;
            appearance53.TextHAlignAsString = "Center";
            ultraGridColumn3.CellAppearance = appearance53;
            ultraGridColumn3.Format = "C2";
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.Width = 130;
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly;
            appearance54.TextHAlignAsString = "Center";
            ultraGridColumn4.CellAppearance = appearance54;
            ultraGridColumn4.Format = "C2";
            ultraGridColumn4.Header.Caption = "Zinsen p.a.";
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.Width = 130;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4});
            ultraGridBand1.Expandable = false;
            appearance69.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance69;
            appearance55.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance55;
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance56.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.EmptyRowSettings.CellAppearance = appearance56;
            this.ultraGrid1.DisplayLayout.GroupByBox.Hidden = true;
            this.ultraGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ultraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.ultraGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.ultraGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance57.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedHeaderAppearance = appearance57;
            appearance11.BackColor = System.Drawing.Color.White;
            this.ultraGrid1.DisplayLayout.Override.FixedRowAppearance = appearance11;
            this.ultraGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.Image;
            this.ultraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ultraGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            this.ultraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid1.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            this.ultraGrid1.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.ultraGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ultraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultraGrid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraGrid1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ultraGrid1.Location = new System.Drawing.Point(0, 0);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new System.Drawing.Size(545, 232);
            this.ultraGrid1.TabIndex = 33;
            this.ultraGrid1.Text = "ultraGrid1";
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.exportToExcelToolStripMenuItem,
            this.pDFErstellenToolStripMenuItem});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(148, 48);
            // 
            // exportToExcelToolStripMenuItem
            // 
            this.exportToExcelToolStripMenuItem.Name = "exportToExcelToolStripMenuItem";
            this.exportToExcelToolStripMenuItem.Size = new System.Drawing.Size(147, 22);
            this.exportToExcelToolStripMenuItem.Text = "Export to Excel";
            this.exportToExcelToolStripMenuItem.Click += new System.EventHandler(this.exportToExcelToolStripMenuItem_Click);
            // 
            // pDFErstellenToolStripMenuItem
            // 
            this.pDFErstellenToolStripMenuItem.Name = "pDFErstellenToolStripMenuItem";
            this.pDFErstellenToolStripMenuItem.Size = new System.Drawing.Size(147, 22);
            this.pDFErstellenToolStripMenuItem.Text = "PDF Erstellen";
            this.pDFErstellenToolStripMenuItem.Click += new System.EventHandler(this.pDFErstellenToolStripMenuItem_Click);
            // 
            // bindingSource1
            // 
            this.bindingSource1.DataSource = typeof(ZaldeNor.Calc_Financial.Types.OutputZinsrechner);
            // 
            // neKapital
            // 
            appearance58.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neKapital.Appearance = appearance58;
            this.neKapital.AutoSize = false;
            this.neKapital.Location = new System.Drawing.Point(179, 60);
            this.neKapital.MaxValue = new decimal(new int[] {
            1410065408,
            2,
            0,
            0});
            this.neKapital.Name = "neKapital";
            this.neKapital.PromptChar = ' ';
            this.neKapital.Size = new System.Drawing.Size(100, 22);
            this.neKapital.TabIndex = 0;
            this.neKapital.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neKapital.Validated += new System.EventHandler(this.neKapital_Validated);
            // 
            // neZins
            // 
            this.neZins.Location = new System.Drawing.Point(179, 96);
            this.neZins.Margin = new System.Windows.Forms.Padding(0);
            this.neZins.MaskInput = "nnn.nn\\%";
            this.neZins.MaxValue = ((object)(50));
            this.neZins.MinValue = ((object)(-2147483648));
            this.neZins.Name = "neZins";
            this.neZins.ReadOnly = false;
            this.neZins.Size = new System.Drawing.Size(100, 22);
            this.neZins.TabIndex = 1;
            this.neZins.Value = ((object)(new decimal(new int[] {
                                                            0,
                                                            0,
                                                            0,
                                                            0})));
            this.neZins.Validated += new System.EventHandler(this.neZins_Validated);
            // 
            // nelaufzeit
            // 
            appearance59.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.nelaufzeit.Appearance = appearance59;
            this.nelaufzeit.AutoSize = false;
            this.nelaufzeit.Location = new System.Drawing.Point(179, 132);
            this.nelaufzeit.MaxValue = ((object)(50));
            this.nelaufzeit.Name = "nelaufzeit";
            this.nelaufzeit.PromptChar = ' ';
            this.nelaufzeit.Size = new System.Drawing.Size(100, 22);
            this.nelaufzeit.TabIndex = 3;
            this.nelaufzeit.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.nelaufzeit.Value = 1;
            this.nelaufzeit.Validated += new System.EventHandler(this.nelaufzeit_Validated);
            // 
            // btnRechne
            // 
            this.btnRechne.Location = new System.Drawing.Point(376, 132);
            this.btnRechne.Name = "btnRechne";
            this.btnRechne.Size = new System.Drawing.Size(110, 23);
            this.btnRechne.TabIndex = 3;
            this.btnRechne.TabStop = false;
            this.btnRechne.Text = "Berechne";
            this.btnRechne.Visible = false;
            // 
            // lblKapital
            // 
            this.lblKapital.Location = new System.Drawing.Point(24, 60);
            this.lblKapital.Name = "lblKapital";
            this.lblKapital.Size = new System.Drawing.Size(151, 22);
            this.lblKapital.TabIndex = 6;
            this.lblKapital.Text = "Kapital";
            this.lblKapital.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.lblKapital.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // lblZins
            // 
            this.lblZins.Location = new System.Drawing.Point(24, 96);
            this.lblZins.Name = "lblZins";
            this.lblZins.Size = new System.Drawing.Size(151, 22);
            this.lblZins.TabIndex = 7;
            this.lblZins.Text = "Zins";
            this.lblZins.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.lblZins.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // lblLaufzeit
            // 
            this.lblLaufzeit.Location = new System.Drawing.Point(24, 132);
            this.lblLaufzeit.Name = "lblLaufzeit";
            this.lblLaufzeit.Size = new System.Drawing.Size(151, 22);
            this.lblLaufzeit.TabIndex = 8;
            this.lblLaufzeit.Text = "Laufzeit";
            this.lblLaufzeit.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.lblLaufzeit.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // lblJahre
            // 
            this.lblJahre.Location = new System.Drawing.Point(284, 132);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(77, 22);
            this.lblJahre.TabIndex = 32;
            this.lblJahre.Text = "Jahre";
            this.lblJahre.Appearance.TextHAlign = Infragistics.Win.HAlign.Left;
            this.lblJahre.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle;
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Location = new System.Drawing.Point(3, 170);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(549, 258);
            this.ultraTabControl1.TabIndex = 35;
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Grafik";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Ergebnis";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            this.ultraTabControl1.TabStop = false;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(545, 232);
            // 
            // ultraGridExcelExporter1
            // 
            this.ultraGridExcelExporter1.InitializeColumn += new Infragistics.Win.UltraWinGrid.ExcelExport.InitializeColumnEventHandler(this.ultraGridExcelExporter1_InitializeColumn);
            // 
            // ZinsesZins
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(564, 467);
            this.Controls.Add(this.ultraTabControl1);
            this.Controls.Add(this.lblLaufzeit);
            this.Controls.Add(this.lblKapital);
            this.Controls.Add(this.lblZins);
            this.Controls.Add(this.lblJahre);
            this.Controls.Add(this.nelaufzeit);
            this.Controls.Add(this.neZins);
            this.Controls.Add(this.neKapital);
            this.Controls.Add(this.btnRechne);
            this.Name = "ZinsesZins";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnRechne, 0);
            this.Controls.SetChildIndex(this.neKapital, 0);
            this.Controls.SetChildIndex(this.neZins, 0);
            this.Controls.SetChildIndex(this.nelaufzeit, 0);
            this.Controls.SetChildIndex(this.lblJahre, 0);
            this.Controls.SetChildIndex(this.lblZins, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.lblKapital, 0);
            this.Controls.SetChildIndex(this.lblLaufzeit, 0);
            this.Controls.SetChildIndex(this.ultraTabControl1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            this.contextMenuStrip1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neKapital)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nelaufzeit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
