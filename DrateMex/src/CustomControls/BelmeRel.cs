/*
 * Shows a scenario's pension products as one grid row each and lets the user edit them from that
 * grid. setData stores the product list and display options, then fillGUI rebuilds the grid
 * through flexStyle, which builds the column descriptions and row values in list order. ClickCell
 * maps a clicked row back to its list entry by ListIndex. Clicking a product or contribution cell
 * opens a modal editing dialog chosen by the entry's runtime type, with updates of the
 * controller's current control suspended around it. Clicking the Umsetzung cell toggles that flag,
 * marks the data as changed and rebuilds the grid.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Application.Interfaces;
using Common_UI.Components.Grids;
using DrateMex.ApplicationFrames.Beitragserfassung;
using Common_UI.Interfaces;
using Infragistics.Win.UltraWinGrid;

namespace DrateMex.CustomControls
{
    /// <summary>
    /// Grid control listing the pension products of a scenario.
    /// </summary>
    public class BelmeRel : UIBasisControl
    {
        #region Felder

		/// <summary>
		/// The rentenProdukte.
		/// </summary>
        private IListJN<VersorgungswegRente> rentenProdukte;

		/// <summary>
		/// The produktauswahl.
		/// </summary>
		private Produktvergleichsauswahl produktauswahl;

		/// <summary>
		/// The allow editing umsetzung.
		/// </summary>
		private bool allowEditingUmsetzung = true;
		/// <summary>
		/// The controller.
		/// </summary>
		private IController controller;
		/// <summary>
		/// The produktlinie.
		/// </summary>
		private EvnoTo.Model.Types.Enums.Produktlinie produktlinie;
	    /// <summary>
	    /// The flex renten produkte.
	    /// </summary>
	    private MainGrid flexRentenProdukte;
        /// <summary>
        /// The components.
        /// </summary>
        private IContainer components;
		/// <summary>
		/// The beratungsauswahl.
		/// </summary>
		private eBeratungsauswahl beratungsauswahl = eBeratungsauswahl.Kundenberatung;
	    #endregion

        #region Konstruktoren

        /// <summary>
        /// Initializes the control.
        /// </summary>
        public BelmeRel()
        {
            // Builds the grid and its fixed layout; rows appear only once setData supplies a list.
            this.InitializeComponent();
        }

        #endregion

        #region Methoden

        /// <summary>
        /// The set data.
        /// </summary>
        /// <param name="rentenProdukte">The rentenProdukte.</param>
        /// <param name="produktAuswahl">The produktAuswahl.</param>
        /// <param name="beratungsauswahl">The beratungsauswahl.</param>
        /// <param name="allowEditingUmsetzung">The allowEditingUmsetzung.</param>
        /// <param name="controller">The controller.</param>
        /// <param name="produktlinie">The produktlinie.</param>
        public void setData(IListJN<VersorgungswegRente> rentenProdukte, Produktvergleichsauswahl produktAuswahl, eBeratungsauswahl beratungsauswahl, bool allowEditingUmsetzung, IController controller, EvnoTo.Model.Types.Enums.Produktlinie produktlinie)
        {
            // The list itself is kept, not a copy, so edits made by the dialogs and the Umsetzung
            // toggle land in the caller's objects.
            this.rentenProdukte = rentenProdukte;
            produktauswahl = produktAuswahl;
	        this.beratungsauswahl = beratungsauswahl;
            this.allowEditingUmsetzung = allowEditingUmsetzung;
            this.controller = controller;
	        this.produktlinie = produktlinie;
            // Every setData call rebuilds the grid at once, so the arguments must be complete
            // before calling.
            this.fillGUI();
        }

        /// <summary>
        /// The fill gui.
        /// </summary>
        public override void fillGUI()
        {
            // Before setData has run there is nothing to show, so the grid stays as the designer
            // left it.
            if (this.rentenProdukte == null)
	        {
		        return;
	        }
	        this.flexStyle();
            this.flexRentenProdukte.Refresh();
        }

        /// <summary>
        /// The flex style.
        /// </summary>
        private void flexStyle()
        {
            // Guards against rebuilding after disposal, since fillGUI is also reached from the
            // click handler after a modal dialog.
            if (this.IsDisposed)
            {
                return;
            }

            // The header year defaults to the calculation date and is replaced by the first
            // product's insurance start when the list is not empty, e.g. an empty list uses the
            // year of Berechnungsdatum.
            DateTimeJN beginnJahr = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            if (this.rentenProdukte.size() > 0)
            {
                beginnJahr = this.rentenProdukte.get(0).getVersicherungsbeginnVI();
            }

			// The product column is 208 wide, or 165 when Umsetzung is editable.
			int width = 208;
			if(allowEditingUmsetzung)
			{
				width = 165;
			}

        	// Without Kunde the pension headers carry no year; with it they end in the year of the
        	// pension start date.
        	var headerBruttorente = "Bruttorente\np.M. ";
        	var headerNettorente = "Nettorente\np.M. ";
        	if (Kunde != null)
        	{
				headerBruttorente = "Bruttorente\np.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.einerseits).getYear();
				headerNettorente = "Nettorente\np.M. " + Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.einerseits).getYear();
        	}

            // The order of these descriptions must match the order of the values in each row array
            // built below: eleven columns, eleven values.
            IListJN<GridColumnDescription> columnDescription = new ListJN<GridColumnDescription>();
            columnDescription.add(new GridColumnDescription("Rang", typeof(int), 35, string.Empty, true, GridColumnDescription.TextAlignment.Center, null, false, GridColumnDescription.TextAlignment.Right));
            columnDescription.add(new GridColumnDescription("Schicht", typeof(string), 57, string.Empty, true, null, false));
            columnDescription.add(new GridColumnDescription("Vorsorgeprodukt", typeof(string), width, string.Empty, true, GridColumnDescription.TextAlignment.Right, "Vorsorgeprodukt", false, GridColumnDescription.TextAlignment.Right));
			// The key "Umsetzung" here is the one indexed after setData and compared in the click
			// handler, so both must change together.
			columnDescription.add(new GridColumnDescription("Umsetzung", typeof(bool), 63, string.Empty, this.allowEditingUmsetzung, "Umsetzung", false));
            // The bool passed is true only when the comparison choice is Rendite; the next column
            // does the same for WG.
            columnDescription.add(new GridColumnDescription("Rendite nach\nSteuer p.a.", typeof(decimal), 73, "P2", this.produktauswahl == Produktvergleichsauswahl.Rendite, null, false));
            columnDescription.add(new GridColumnDescription("Wirkungs-\ngrad", typeof(decimal), 70, "P2", this.produktauswahl == Produktvergleichsauswahl.WG, null, false));

			
            // "\n" splits each header over two lines, which is why ColHeaderLines is set to 2
            // further down.
            columnDescription.add(new GridColumnDescription("Bruttobeitrag\np.M. " + beginnJahr.getYear(), typeof(decimal), 71, "C2", true, "Bruttobeitrag", false));
			columnDescription.add(new GridColumnDescription("Nettobeitrag\np.M. " + beginnJahr.getYear(), typeof(decimal), 71, "C2", true, "Nettobeitrag", false));
			columnDescription.add(new GridColumnDescription("Kapital zur\nVerrentung", typeof(decimal), 90, "C2", true, null, false));
			columnDescription.add(new GridColumnDescription(headerBruttorente, typeof(decimal), 71, "C2", true, null, false));
			columnDescription.add(new GridColumnDescription(headerNettorente, typeof(decimal), 71, "C2", true, null, false));

	        IListJN<object[]> columnValues = new ListJN<object[]>();

	        // Rows are added in list order, so a row's ListIndex is also the index of its entry in
	        // rentenProdukte.
	        foreach (VersorgungswegRente rente in this.rentenProdukte)
            {
                columnValues.add(new object[] { rente.getRang(), rente.getSchichtBezeichnung(), rente.getProdukt(), rente.isUmsetzung(), rente.getNettorendite(), rente.getWirkungsgrad(), rente.getBruttobeitrag(), rente.getNettobeitrag(), rente.getAngespartesKapital(), rente.getBruttorente(), rente.getNettorente() });
            }

            // The grid is rebuilt from these descriptions, so the settings below are reapplied
            // each time.
            this.flexRentenProdukte.setData(columnDescription, columnValues);

            UltraGridBand band = this.flexRentenProdukte.DisplayLayout.Bands[0];

            band.ColHeaderLines = 2;

            this.flexRentenProdukte.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
            this.flexRentenProdukte.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25F;

            this.flexRentenProdukte.DisplayLayout.Override.CellDisplayStyle = CellDisplayStyle.Default;

            // The Umsetzung cell is editable or disabled according to the flag from setData,
            // matching the bool passed in its column description.
            if (this.allowEditingUmsetzung)
            {
				this.flexRentenProdukte.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Activation.AllowEdit;
            }
            else
            {
				this.flexRentenProdukte.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Activation.Disabled;
            }
        }

        /// <summary>
        /// The flexRentenProdukte_ ClickCell.
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The e.</param>
        private void flexRentenProdukte_ClickCell(object sender, ClickCellEventArgs e)
        {
            // Looks up the clicked row's product by its ListIndex, relying on the list order used
            // when the rows were built.
            VersorgungswegRente rente = this.rentenProdukte.get(e.Cell.Row.ListIndex);

            // These three keys open the editing dialog; clicks on other cells except Umsetzung do
            // nothing.
            if (e.Cell.Column.Key.Equals("Bruttobeitrag") || e.Cell.Column.Key.Equals("Vorsorgeprodukt") || e.Cell.Column.Key.Equals("Nettobeitrag"))
            {
                // The current control may not implement IUpdateableControl, in which case uc is
                // null and suspend and resume are skipped.
                IUpdateableControl uc = this.controller.getAktuellesControl() as IUpdateableControl;

                if (uc != null)
                {
                    uc.SuspendUpdate();
                }

				// The dialog is picked by runtime type; types not matched by the Riester, company
				// pension or Basisrente branches fall through to the private pension dialog.
				if (rente is VersorgungsWegRiester)
				{
					ErfassungRiester riesterform = new ErfassungRiester((VersorgungsWegRiester)rente);
					// ShowDialog blocks until the dialog closes, so the update resume below runs
					// only after editing ends.
					riesterform.ShowDialog(this);
				}
                else if (rente is VersorgungsWegBetrieblicheAltersVorsorge || rente is VersorgungsWegBAVUnterstuetzungskasse || rente is VersorgungsWegBAVPensionskasse || rente is VersorgungsWegBAVPensionsfonds || rente is VersorgungsWegBAVDirektzusage)
                {
	                ErfassungBAV bav = new ErfassungBAV(rente, this.beratungsauswahl);
					bav.ShowDialog(this);
                }
                else if (rente is VersorgungsWegBasisrente)
                {
	                ErfassungBasisrente basisrente = new ErfassungBasisrente(rente, this.beratungsauswahl);
					basisrente.ShowDialog(this);
                }
                else
				{
					ErfassungPrivateRente priv = new ErfassungPrivateRente(rente, this.beratungsauswahl, this.produktlinie);
					priv.ShowDialog(this);					
                }

                // The control can be disposed while the modal dialog is open; the resume is then
                // skipped.
                if (uc != null && !this.IsDisposed)
                {
					Console.WriteLine("1");
                    uc.ResumeUpdate(true);
                }
            }
            else if (e.Cell.Column.Key.Equals("Umsetzung"))
            {
                // Toggles the flag on the product itself.
                rente.setUmsetzung(!rente.isUmsetzung());
				// The warning appears only when a product rated as not recommended becomes
				// selected; deselecting it shows nothing.
				if (rente.getEignung() == Eignung.nichtEmpfohlenDerKundeMussSichDafuerEntscheiden && rente.isUmsetzung())
				{
					MessageBox.Show("Ihre Auswahl entspricht nicht dem Auswertungsergebnis.");
				}
                // Marks the controller's data as changed, then rebuilds the rows so the checkbox
                // and other cells show the new state.
                controller.SetDataChanged(true);
                this.fillGUI();
            }
        }

        #endregion    

	

      #region Vom Windows Form-Designer generierter Code         

        /// <summary> 
        /// Designer-Unterstützung - Diese Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
		    this.components = new System.ComponentModel.Container();
		    Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
		    Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
		    Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
		    Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
			this.flexRentenProdukte = new MainGrid();
			((System.ComponentModel.ISupportInitialize)(this.flexRentenProdukte)).BeginInit();
			this.SuspendLayout();
			// 
			// flexRentenProdukte
			// 
			appearance8.BackColor = System.Drawing.SystemColors.Window;
			appearance8.BorderColor = System.Drawing.SystemColors.InactiveCaption;
			this.flexRentenProdukte.DisplayLayout.Appearance = appearance8;
			ultraGridBand1.Expandable = false;
			appearance2.BackColor = System.Drawing.Color.White;
			ultraGridBand1.Header.Appearance = appearance2;
			appearance3.BackColor = System.Drawing.Color.White;
			ultraGridBand1.Override.FixedRowAppearance = appearance3;
			this.flexRentenProdukte.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
			this.flexRentenProdukte.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.flexRentenProdukte.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
			this.flexRentenProdukte.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
			appearance5.BackColor = System.Drawing.Color.White;
			this.flexRentenProdukte.DisplayLayout.EmptyRowSettings.CellAppearance = appearance5;
			appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder;
			appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance6.BorderColor = System.Drawing.SystemColors.Window;
			this.flexRentenProdukte.DisplayLayout.GroupByBox.Appearance = appearance6;
			appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
			this.flexRentenProdukte.DisplayLayout.GroupByBox.BandLabelAppearance = appearance7;
			this.flexRentenProdukte.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.flexRentenProdukte.DisplayLayout.GroupByBox.Hidden = true;
			appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight;
			appearance1.BackColor2 = System.Drawing.SystemColors.Control;
			appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance1.ForeColor = System.Drawing.SystemColors.GrayText;
			this.flexRentenProdukte.DisplayLayout.GroupByBox.PromptAppearance = appearance1;
			this.flexRentenProdukte.DisplayLayout.MaxColScrollRegions = 1;
			this.flexRentenProdukte.DisplayLayout.MaxRowScrollRegions = 1;
			appearance9.BackColor = System.Drawing.SystemColors.Window;
			appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
			this.flexRentenProdukte.DisplayLayout.Override.ActiveCellAppearance = appearance9;
			appearance11.BackColor = System.Drawing.SystemColors.Window;
			appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
			this.flexRentenProdukte.DisplayLayout.Override.ActiveRowAppearance = appearance11;
			this.flexRentenProdukte.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
			this.flexRentenProdukte.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
			this.flexRentenProdukte.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
			this.flexRentenProdukte.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
			this.flexRentenProdukte.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.flexRentenProdukte.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
			this.flexRentenProdukte.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
			this.flexRentenProdukte.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
			this.flexRentenProdukte.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
			this.flexRentenProdukte.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
			this.flexRentenProdukte.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
			appearance12.BackColor = System.Drawing.SystemColors.Window;
			this.flexRentenProdukte.DisplayLayout.Override.CardAreaAppearance = appearance12;
			appearance16.BorderColor = System.Drawing.Color.Silver;
			appearance16.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
			this.flexRentenProdukte.DisplayLayout.Override.CellAppearance = appearance16;
			this.flexRentenProdukte.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
			this.flexRentenProdukte.DisplayLayout.Override.CellPadding = 0;
			appearance10.BackColor = System.Drawing.Color.White;
			this.flexRentenProdukte.DisplayLayout.Override.FixedHeaderAppearance = appearance10;
			appearance13.BackColor = System.Drawing.Color.White;
			this.flexRentenProdukte.DisplayLayout.Override.FixedRowAppearance = appearance13;
			this.flexRentenProdukte.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
			appearance4.BackColor = System.Drawing.SystemColors.Control;
			appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
			appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance4.BorderColor = System.Drawing.SystemColors.Window;
			this.flexRentenProdukte.DisplayLayout.Override.GroupByRowAppearance = appearance4;
			appearance14.TextHAlignAsString = "Left";
			this.flexRentenProdukte.DisplayLayout.Override.HeaderAppearance = appearance14;
			this.flexRentenProdukte.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
			this.flexRentenProdukte.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed;
			this.flexRentenProdukte.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
			appearance15.BackColor = System.Drawing.SystemColors.Window;
			appearance15.BorderColor = System.Drawing.Color.Silver;
			this.flexRentenProdukte.DisplayLayout.Override.RowAppearance = appearance15;
			this.flexRentenProdukte.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			this.flexRentenProdukte.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
			this.flexRentenProdukte.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.flexRentenProdukte.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.flexRentenProdukte.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
			this.flexRentenProdukte.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None;
			appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
			this.flexRentenProdukte.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
			this.flexRentenProdukte.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
			this.flexRentenProdukte.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
			this.flexRentenProdukte.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
			this.flexRentenProdukte.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.flexRentenProdukte.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
			this.flexRentenProdukte.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
			this.flexRentenProdukte.Dock = System.Windows.Forms.DockStyle.Fill;
			this.flexRentenProdukte.Location = new System.Drawing.Point(0, 0);
			this.flexRentenProdukte.Name = "flexRentenProdukte";
			this.flexRentenProdukte.ShowContextMenuExportToExcel = false;
			this.flexRentenProdukte.ShowContextMenuExportToPdf = false;
			this.flexRentenProdukte.Size = new System.Drawing.Size(747, 124);
			this.flexRentenProdukte.TabIndex = 0;
			this.flexRentenProdukte.Tag = "ignore";
			this.flexRentenProdukte.Text = "mainGrid1";
			this.flexRentenProdukte.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
			this.flexRentenProdukte.UseOwnExport = false;
			this.flexRentenProdukte.ClickCell += new Infragistics.Win.UltraWinGrid.ClickCellEventHandler(this.flexRentenProdukte_ClickCell);
			// 
			// BelmeRel
			// 
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.flexRentenProdukte);
			this.Name = "BelmeRel";
			this.Size = new System.Drawing.Size(747, 124);
			this.Tag = "ignore";
			((System.ComponentModel.ISupportInitialize)(this.flexRentenProdukte)).EndInit();
			this.ResumeLayout(false);
	   }
	   #endregion
   }
}
