/*
 * Shows the funds chosen in an investment scenario as a two-level grid. Each product group gets
 * one red header row, and beneath it sit rows whose Info cell opens a fact sheet or fund page.
 * setData copies four flags into fields and refills the two tables of a typed DataSet, which
 * reaches the grid through a BindingSource. The grid then raises InitializeRow for each row, where
 * link rows get an icon and hidden URL text. A click on an Info cell hands that text to an
 * external process starter. Everything these methods touch is created in InitializeComponent,
 * which runs from the constructor.
 */
using Common_Base.Application;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinGrid;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using System.Drawing;
using EvnoTo.INVEST.Model.Types.Enums;
using Common_Core.Util;

namespace DrateMex.CustomControls.INVEST
{
    /**
     * Anzeige der wichtigsten Fondsinformationen und der Quelle. 
     */
    public class ctrlFondsinformationen : UIBasisControl
    {
        /// <summary>
        /// Flags copied from setData; they decide whether a product line lists one overview link
        /// for APM or FENTATIA or one row per selected fund.
        /// </summary>
        private bool isAPMGNR = false;
        private bool isUWPGNR = false;
        private bool isAPMXRP = false;
        private bool isUWPXRP = false;

        /// <summary>
        /// Holds the binding source created with it in InitializeComponent and is released in
        /// Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private UltraGroupBox groupBox1;
        private UltraLabel label4;
        private UltraGrid ultraGrid1;
        /// <summary>
        /// Typed DataSet with DataTableFondsChoosable for group headers and DataTableDataChoosable
        /// for links. The grid's child band key names a relation between them, which setData relies
        /// on by writing the same Fondgruppe value into both.
        /// </summary>
        private DataSet_FendeDors dataSet_FendeDors;
        /// <summary>
        /// Sits between the DataSet and the grid, so the grid sees every Clear and Rows.Add that
        /// setData makes.
        /// </summary>
        private BindingSource dataSetFendeDorsBindingSource;

        public ctrlFondsinformationen()
        {
            // Builds the grid bands, the DataSet and the binding chain that setData and the event
            // handlers use.
            InitializeComponent();
            Common_Base.Application.Interfaces.IAppContext applicationContext = AppContextProvider.getApplicationContext();
        }

        /// <summary>
        /// Rebuilds both tables from scratch, so it can be called again. Parent rows go to
        /// DataTableFondsChoosable and link rows to DataTableDataChoosable, joined by "Fondgruppe".
        /// The block order GIR, GNR, XRP, GNB sets the group order shown. isStandAlone,
        /// isGRPprivate1, isGRPbAV1 and isGRPbasis1 have no effect here.
        /// </summary>
        public void setData(bool isStandAlone, EvnoTo.INVEST.Model.Szenariodaten.InvestmentData investmentDataGNR, EvnoTo.INVEST.Model.Szenariodaten.InvestmentData investmentDataXRP, bool isAPMGNR1, bool isUWPGNR1, bool isAPMXRP1, bool isUWPXRP1, bool isGIR1, bool isGRPprivate1, bool isGRPbAV1, bool isGRPbasis1, bool isGNB1)
        {
            // The GNR and XRP conditions below read these fields, not the parameters, so the
            // copies must come before them. Because the fields are overwritten each time, a second
            // call with other flags behaves like a fresh one.
            this.isAPMGNR = isAPMGNR1;
            this.isUWPGNR =  isUWPGNR1;
            this.isAPMXRP = isAPMXRP1;
            this.isUWPXRP = isUWPXRP1;

            // The link rows are cleared first, then the parent rows they are tied to.
            this.dataSet_FendeDors.DataTableDataChoosable.Clear();
            this.dataSet_FendeDors.DataTableFondsChoosable.Clear();

            // The GIR group reads neither InvestmentData. Its single link row is fixed.
            if (isGIR1)
            {
                DataRow dataRow = this.dataSet_FendeDors.DataTableFondsChoosable.NewRow();
                dataRow["Fondgruppe"] = "GIR";
                dataRow["Fondgruppenbezeichnung"] = "GARANTIE INVESTMENT RENTE";
                this.dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(dataRow);

                // The link row carries the same Fondgruppe key as its header, so the relation
                // places it under the GIR header.
                dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                dataRow["Fondgruppe"] = "GIR";
                dataRow["Name"] = "Fondsinformationen GARANTIE INVESTMENT RENTE";
                dataRow["Info"] = "https://www.insurer.example/kunden/fonds-wertentwicklung/?Produkt=GARANTIE+INVESTMENT+RENTE&Vertragsabschluss=ab+18.05.15+%28nur+GARANTIE+INVESTMENT+RENTE%29";
                this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
            }

            // investmentDataGNR is dereferenced whenever neither GNR flag is set, so it must not
            // be null then; the same holds for investmentDataXRP below.
            if (isAPMGNR || isUWPGNR || investmentDataGNR.getInvestmentwahl() == Investmentwahl.EFA)
            {
                DataRow dataRow = this.dataSet_FendeDors.DataTableFondsChoosable.NewRow();
                // Only the GNR heading depends on Produktauswahl; the other groups use fixed text.
                dataRow["Fondgruppe"] = "GNR";
                // A Produktauswahl not listed here leaves the heading empty while the group row is
                // still added.
                switch (investmentDataGNR.getProduktauswahl())
                {
                    case Produktauswahl.GNR:
                        dataRow["Fondgruppenbezeichnung"] = "GENERATION basic plus";
                        break;
                    case Produktauswahl.GNP:
                        dataRow["Fondgruppenbezeichnung"] = "GENERATION private plus";
                        break;
                    case Produktauswahl.FKP:
                        dataRow["Fondgruppenbezeichnung"] = "Flexibler Kapitalplan";
                        break;
                }
                this.dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(dataRow);

                // With APM or FENTATIA the overview documents replace the individual fund rows; when
                // both flags are set, both links appear.
                if (isAPMGNR || isUWPGNR)
                {
                    if(isAPMGNR)
                    {
                        dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                        dataRow["Fondgruppe"] = "GNR";
                        dataRow["Name"] = "Automatisches Portfolio Management";
                        dataRow["Info"] = "https://www.insurer.example/media/fondsfakten-automatisches-portfolio-management.pdf";
                        this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
                    }
                    if (isUWPGNR)
                    {
                        dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                        dataRow["Fondgruppe"] = "GNR";
                        dataRow["Name"] = "FENTATIA-Fonds";
                        dataRow["Info"] = "http://www.insurer.example/getdownloadlatestversion/730";
                        this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
                    }
                }
                else
                {
                    // This branch is reached when neither GNR flag is set, which here means
                    // Investmentwahl is EFA. With no selected funds, the header is shown with no
                    // rows under it.
                    foreach (EvnoTo.INVEST.Model.Szenariodaten.InvestmentFond fondSelected in investmentDataGNR.getFondsSelected())
                    {
                        // Each selected id must resolve to a FendeDor, as its members are read
                        // without a null check.
                        EvnoTo.INVEST.Model.Szenariodaten.FendeDor fond = investmentDataGNR.getFendeDorById(fondSelected.getId());

                        dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                        dataRow["Fondgruppe"] = "GNR";
                        dataRow["Name"] = fond.getName();
                        // Id fills a hidden column of the link band.
                        dataRow["Id"] = fondSelected.getId();
                        // A fund has its ISIN appended only when it has one and is marked for use
                        // in info. For example, URL "u" with ISIN "X" gives "u?isin=X"; this
                        // assumes the stored URL has no query string yet.
                        if (string.IsNullOrEmpty(fond.getIsin()) || !fond.isUseInInfo())
                        {
                            dataRow["Info"] = fond.getUrl();
                        }
                        else
                        {
                            dataRow["Info"] = fond.getUrl() + "?isin=" + fond.getIsin();
                        }
                        this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
                    }
                }
            }
            // Unlike GNR, the XRP heading is fixed and does not depend on Produktauswahl.
            if (isAPMXRP || isUWPXRP || investmentDataXRP.getInvestmentwahl() == Investmentwahl.EFA)
            {
                DataRow dataRow = this.dataSet_FendeDors.DataTableFondsChoosable.NewRow();
                dataRow["Fondgruppe"] = "XRP";
                dataRow["Fondgruppenbezeichnung"] = "GENERATION private plus";
                this.dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(dataRow);

                // FENTATIA counts as an overview only when getFENTATIAFondsAnteil() equals exactly 1; any
                // other share falls through to the per-fund list, even with isUWPXRP set.
                if (isAPMXRP || (isUWPXRP && investmentDataXRP.getFENTATIAFondsAnteil() == 1))
                {
                    if (isAPMXRP)
                    {
                        dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                        dataRow["Fondgruppe"] = "XRP";
                        dataRow["Name"] = "Automatisches Portfolio Management";
                        dataRow["Info"] = "https://www.insurer.example/media/fondsfakten-automatisches-portfolio-management.pdf";
                        this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
                    }

                    // This tests isUWPXRP alone. With both XRP flags set and a share of 0.5, the
                    // branch is entered through isAPMXRP and both overview links are added. With
                    // isUWPXRP alone and a share of 0.5, the funds are listed instead.
                    if (isUWPXRP)
                    {
                        dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                        dataRow["Fondgruppe"] = "XRP";
                        dataRow["Name"] = "FENTATIA-Fonds";
                        dataRow["Info"] = "http://www.insurer.example/getdownloadlatestversion/730";
                        this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
                    }
                }
                else
                {
                    foreach (EvnoTo.INVEST.Model.Szenariodaten.InvestmentFond fondSelected in investmentDataXRP.getFondsSelected())
                    {
                        // As for GNR, each id must resolve to a FendeDor. The ISIN rule and URL
                        // building match the GNR loop.
                        EvnoTo.INVEST.Model.Szenariodaten.FendeDor fond = investmentDataXRP.getFendeDorById(fondSelected.getId());

                        dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                        dataRow["Fondgruppe"] = "XRP";
                        dataRow["Name"] = fond.getName();
                        dataRow["Id"] = fondSelected.getId();
                        if (string.IsNullOrEmpty(fond.getIsin()) ||  !fond.isUseInInfo())
                        {
                            dataRow["Info"] = fond.getUrl();
                        }
                        else
                        {
                            dataRow["Info"] = fond.getUrl() + "?isin=" + fond.getIsin();
                        }
                        this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
                    }
                }
            }
            // Like GIR, GNB shows one fixed link, here the FENTATIA document, without reading
            // investment data.
            if (isGNB1)
            {
                DataRow dataRow = this.dataSet_FendeDors.DataTableFondsChoosable.NewRow();
                dataRow["Fondgruppe"] = "GNB";
                dataRow["Fondgruppenbezeichnung"] = "GENERATION business";
                this.dataSet_FendeDors.DataTableFondsChoosable.Rows.Add(dataRow);

                dataRow = this.dataSet_FendeDors.DataTableDataChoosable.NewRow();
                dataRow["Fondgruppe"] = "GNB";
                dataRow["Name"] = "FENTATIA-Fonds";
                dataRow["Info"] = "http://www.insurer.example/getdownloadlatestversion/730";
                this.dataSet_FendeDors.DataTableDataChoosable.Rows.Add(dataRow);
            }
        }
        /// <summary>
        /// Runs for each row the grid initializes, including rows created by the refill in setData.
        /// Header rows pass through untouched and keep the red bold appearance set in the designer.
        /// </summary>
        private void ultraGrid1_InitializeRow(Object sender, InitializeRowEventArgs e)
        {
            // The key names the child band produced by the data relation, so this styling applies
            // only to link rows, not to group headers.
            if (e.Row.Band.Key.Equals("DataTableFondsChoosable_DataTableDataChoosable"))
            {
                // This is a band-wide setting that is set again for every link row; repeating it
                // leaves the same value.
                e.Row.Band.Columns["Name"].AutoSizeMode = ColumnAutoSizeMode.None;
                // White text hides the raw URL, so the cell shows only the icon; the text is still
                // there for the click handler.
                e.Row.Cells["Info"].Appearance.ForeColor = Color.White;
                // The image is centred in the narrow Info column by the alignment in that column's
                // designer appearance.
                e.Row.Cells["Info"].Appearance.Image = ResourceHelper.getResourceImage("ReportWithChart16.png");
                e.Row.Cells["Info"].ToolTipText = "MultiChart öffnen";
                e.Row.Cells["Info"].Appearance.ForegroundAlpha = Alpha.Opaque;
            }
        }
        private void ultraGrid1_ClickCell(Object sender, ClickCellEventArgs e)
        {
            // A click on any "Info" cell, in any band, opens whatever text the cell holds; parent
            // rows have no such column.
            if (e.Cell.Column.Key.Equals("Info"))
            {
                // The cell text is the URL, or the URL with its ISIN, written by setData.
                Common_UI.Util.ExternProzessStarter.openLink(e.Cell.Text);
            }
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Disposing the container also disposes the binding source that was registered with it
            // in InitializeComponent.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("DataTableFondsChoosable", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Fondgruppe");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Fondgruppenbezeichnung");
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DataTableFondsChoosable_DataTableDataChoosable");
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("DataTableFondsChoosable_DataTableDataChoosable", 0);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Fondgruppe");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Name");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Empfehlung");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Id");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EmpfehlungText");
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Info");
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.ultraGrid1 = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.dataSetFendeDorsBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.dataSet_FendeDors = new DataSet_FendeDors();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSetFendeDorsBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSet_FendeDors)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.ultraGrid1);
            this.groupBox1.Location = new System.Drawing.Point(0, 32);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(771, 491);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "ausgewählte Fonds";
            // 
            // ultraGrid1
            // 
            this.ultraGrid1.DataSource = this.dataSetFendeDorsBindingSource;
            ultraGridBand1.ColHeadersVisible = false;
            ultraGridColumn1.Header.VisiblePosition = 1;
            ultraGridColumn1.Hidden = true;
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance1.BackColor = System.Drawing.Color.FromArgb(212, 30, 29);
            appearance1.FontData.BoldAsString = "True";
            appearance1.ForeColor = System.Drawing.Color.White;
            ultraGridColumn2.CellAppearance = appearance1;
            ultraGridColumn2.Header.VisiblePosition = 0;
            ultraGridColumn2.Width = 400;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3});
            ultraGridBand1.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn4.Header.VisiblePosition = 0;
            ultraGridColumn4.Hidden = true;
            ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn5.Header.Caption = "Fondsname";
            ultraGridColumn5.Header.VisiblePosition = 1;
            ultraGridColumn5.Width = 348;
            ultraGridColumn6.Header.VisiblePosition = 2;
            ultraGridColumn6.Hidden = true;
            ultraGridColumn7.Header.VisiblePosition = 3;
            ultraGridColumn7.Hidden = true;
            ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance2.ForeColor = System.Drawing.Color.White;
            ultraGridColumn8.CellAppearance = appearance2;
            ultraGridColumn8.Header.Caption = "Kategorie";
            ultraGridColumn8.Header.VisiblePosition = 5;
            ultraGridColumn8.Hidden = true;
            ultraGridColumn8.Width = 75;
            ultraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance3.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle;
            ultraGridColumn9.CellAppearance = appearance3;
            ultraGridColumn9.Header.VisiblePosition = 4;
            ultraGridColumn9.Width = 33;
            ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn9});
            ultraGridBand2.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.ultraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Inset;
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
            this.ultraGrid1.Location = new System.Drawing.Point(11, 19);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new System.Drawing.Size(463, 466);
            this.ultraGrid1.TabIndex = 2;
            this.ultraGrid1.Text = "ultraGrid1";
            this.ultraGrid1.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.ultraGrid1_InitializeRow);
            this.ultraGrid1.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.ultraGrid1_ClickCell);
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
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 6);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(751, 22);
            this.label4.TabIndex = 1;
            this.label4.Text = "Hier erhalten Sie nochmals nähere Informationen zu Ihrer Kapitalanlage. ";
            // 
            // ctrlFondsinformationen
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.label4);
            this.Controls.Add(this.groupBox1);
            this.Name = "ctrlFondsinformationen";
            this.Size = new System.Drawing.Size(771, 528);
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSetFendeDorsBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataSet_FendeDors)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
