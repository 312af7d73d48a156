/*
 * Shows a dialog that lists pension supply routes by their product in a one-column grid and lets
 * the user pick one. The constructor stores the list and fills the grid, one row per entry in list
 * order. OK and a double-click on the grid both run the same handler, which maps the active row
 * back to its list entry and closes with OK. Afterwards the caller reads the chosen entry through
 * getVersorgungswegGewaehlt.
 */
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection.Interfaces;
using System.ComponentModel;
using EvraRia.Collection;
using System.Windows.Forms;
using Common_UI.Components.Grids;
using System.Drawing;
using Infragistics.Win.UltraWinGrid;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Auswahl Versorgungswege
    /// </summary>
    public class Beitragserfassung : UIDetailmasken
    {
        /// <summary>
        /// Grid rows are built from this list in the same order, so a row index selects the
        /// matching entry.
        /// </summary>
        private readonly IListJN<VersorgungswegRente> versorgungswege;
        /// <summary>
        /// Stays null until OK is pressed with an active row.
        /// </summary>
        private VersorgungswegRente versorgungsweg;
        private MainGrid fgAuswahl;
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="versorgungswege1"></param>
        public Beitragserfassung(IListJN<VersorgungswegRente> versorgungswege1)
        {
            InitializeComponent();
            registerKeyEventHandler(this);  //wg. Enter-Taste am TextField
            setVisualStyle();
            versorgungswege = versorgungswege1;
            // fillGUI iterates versorgungswege, so it must run after the assignment above.
            fillGUI();
        }

        /// <summary>
        /// Moegliche Select fuellen
        /// </summary>
        protected virtual void fillGUI()
        {
            IListJN<GridColumnDescription> header = new ListJN<GridColumnDescription>();
            header.add(new GridColumnDescription("Produktauswahl", typeof(string), 380, string.Empty, true,
                GridColumnDescription.TextAlignment.LEFT, null, false, 
                GridColumnDescription.TextAlignment.LEFT));
              
            IListJN<object[]> data = new ListJN<object[]>();
            foreach (var versorgungswegRente in versorgungswege)
            {
                // Row i holds only the product of entry i; an empty list gives an empty grid.
                data.add(new object[] {versorgungswegRente.getProdukt()});
            }
            fgAuswahl.setData(header, data);
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // Without an active row the dialog stays open and no result is set.
            if (fgAuswahl.ActiveRow == null)
            {
                return;
            }
            // For example, picking the third row gives ListIndex 2 and the third list entry.
            versorgungsweg = versorgungswege.get(fgAuswahl.ActiveRow.ListIndex);
            DialogResult = DialogResult.OK;
        }

        private void btnAbbrechen_Click(object sender, System.EventArgs e)
        {
            // Leaves versorgungsweg as it was.
            DialogResult = DialogResult.Cancel;
        }

        /// <summary>
        /// Gewaehlten Versorgungsweg abfragen
        /// </summary>
        /// <returns>null wenn nix gewaehlt</returns>
        public VersorgungswegRente getVersorgungswegGewaehlt()
        {
            return versorgungsweg;
        }

        /// <summary>
        /// Initialiserung des Designs
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.fgAuswahl = new MainGrid();                        
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgAuswahl)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(392, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(90, 13);
            this.lblTitel.Text = "Erfassung Beitrag";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(211, 284);            
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(96, 284);            
            this.btnOk.Text = "Öffnen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // fgAuswahl
            // 
            appearance28.BackColor = System.Drawing.SystemColors.Window;
            appearance28.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.fgAuswahl.DisplayLayout.Appearance = appearance28;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;            
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;            
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.fgAuswahl.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.fgAuswahl.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAuswahl.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;            
            this.fgAuswahl.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAuswahl.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAuswahl.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.fgAuswahl.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.fgAuswahl.DisplayLayout.GroupByBox.Hidden = true;
            appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance8.BackColor2 = System.Drawing.SystemColors.Control;
            appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance8.ForeColor = System.Drawing.SystemColors.GrayText;
            this.fgAuswahl.DisplayLayout.GroupByBox.PromptAppearance = appearance8;
            this.fgAuswahl.DisplayLayout.MaxColScrollRegions = 1;
            this.fgAuswahl.DisplayLayout.MaxRowScrollRegions = 1;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAuswahl.DisplayLayout.Override.ActiveCellAppearance = appearance9;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            this.fgAuswahl.DisplayLayout.Override.ActiveRowAppearance = appearance16;
            this.fgAuswahl.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.fgAuswahl.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.fgAuswahl.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.fgAuswahl.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.fgAuswahl.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.fgAuswahl.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.fgAuswahl.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.fgAuswahl.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.fgAuswahl.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.fgAuswahl.DisplayLayout.Override.CellAppearance = appearance11;
            this.fgAuswahl.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.fgAuswahl.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;            
            this.fgAuswahl.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.fgAuswahl.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.fgAuswahl.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.fgAuswahl.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.fgAuswahl.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.fgAuswahl.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.fgAuswahl.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.fgAuswahl.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.OnlyWhenSorted;
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            appearance7.BorderColor = System.Drawing.Color.Silver;
            this.fgAuswahl.DisplayLayout.Override.RowAppearance = appearance7;
            this.fgAuswahl.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.fgAuswahl.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.fgAuswahl.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAuswahl.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.fgAuswahl.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance1.BackColor = System.Drawing.SystemColors.ControlLight;
            this.fgAuswahl.DisplayLayout.Override.TemplateAddRowAppearance = appearance1;
            this.fgAuswahl.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.fgAuswahl.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.fgAuswahl.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.fgAuswahl.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.fgAuswahl.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.fgAuswahl.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.fgAuswahl.Location = new System.Drawing.Point(4, 35);
            this.fgAuswahl.Name = "fgAuswahl";
            this.fgAuswahl.ShowContextMenuExportToExcel = false;
            this.fgAuswahl.ShowContextMenuExportToPdf = false;
            this.fgAuswahl.Size = new System.Drawing.Size(386, 241);
            this.fgAuswahl.TabIndex = 32;
            this.fgAuswahl.Text = "mainGrid1";           
            this.fgAuswahl.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.fgAuswahl.UseOwnExport = false;
            this.fgAuswahl.DoubleClick += new System.EventHandler(this.btnOk_Click);
            // 
            // Beitragserfassung
            // 
            this.ClientSize = new System.Drawing.Size(392, 315);
            this.Controls.Add(this.fgAuswahl);
            this.Name = "Beitragserfassung";
            this.Titel = "Erfassung Beitrag";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.fgAuswahl, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.fgAuswahl)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
