/*
 * Shows retirement annuity products as a grid table with one row per product, and reacts to clicks
 * on its cells. SetData stores the product list and the display settings, then calls fillGUI.
 * fillGUI first builds the columns and rows in flexStyle, then puts icons and "Kein Profil" texts
 * into the cells in fillInfoImages. The click handler maps the clicked row back to its product by
 * position. It then opens an entry dialog, toggles Umsetzung and notifies the controller, opens an
 * info box, opens the Volatium link or shows the detail analysis, depending on the column. Nothing
 * is shown until SetData has run.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.Components.Grids;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Application.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.Components;
using DrateMex.Common;
using DrateMex.ApplicationFrames.Beitragserfassung;
using EvnoTo.Model;
using EvnoTo.Model.Types.Enums;

namespace DrateMex.CustomControls
{
    /// <summary>
    /// Overrides fillGUI from UIBasisControl and hosts one grid, which is created in
    /// InitializeComponent and refilled on every fillGUI.
    /// </summary>
    public class TabelleRentenleistungenJalneNix : UIBasisControl
    {
        #region Felder

        /// <summary>
        /// Source of the grid rows: flexStyle turns each element into one row in list order. It
        /// stays null until SetData is called.
        /// </summary>
        private IListJN<VersorgungswegRente> rentenProdukte;
        /// <summary>
        /// Holds the product of the last clicked cell, or the first product after the first fill.
        /// </summary>
        private VersorgungswegRente selectedRente;
        /// <summary>
        /// Decides which one of the two figure columns, return after tax or efficiency, is visible.
        /// </summary>
        private Produktvergleichsauswahl produktauswahl;
	    /// <summary>
	    /// Receives SetDataChanged(true) after each Umsetzung toggle; it is null until SetData is
	    /// called.
	    /// </summary>
	    private IController controller;
        /// <summary>
        /// SetData overwrites this value. It decides whether the Umsetzung checkboxes can be edited
        /// and which width the product column gets.
        /// </summary>
        private bool allowEditingUmsetzung = true;
        /// <summary>
        /// Analyse makes the Volatium column visible. The value is also handed to the BAV,
        /// Basisrente and private annuity entry dialogs.
        /// </summary>
        private eBeratungsauswahl beratungsauswahl = eBeratungsauswahl.Simulation;
        /// <summary>
        /// Used only when opening the private annuity entry dialog.
        /// </summary>
        private Produktlinie produktlinie;
        /// <summary>
        /// Its ClickCell event, wired in InitializeComponent, is the only way user input reaches
        /// this control.
        /// </summary>
        private MainGrid flexRentenProdukte;
        /// <summary>
        /// Designer container, created at the start of InitializeComponent.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #endregion Felder

        #region Konstruktor

        /// <summary>
        /// Builds only the empty, configured grid; the table gets no rows until SetData is called.
        /// </summary>
        public TabelleRentenleistungenJalneNix()
        {
            InitializeComponent();
        }

        #endregion Konstruktor

        #region Public Methods

        /// <summary>
        /// Stores all inputs and rebuilds the grid at once; the controller passed here is the one
        /// notified when Umsetzung is toggled.
        /// </summary>
        public void SetData(IListJN<VersorgungswegRente> rentenProdukte, Produktvergleichsauswahl produktAuswahl, eBeratungsauswahl beratungsauswahl, bool isAllowEditingUmsetzung, IController controller, Produktlinie produktlinie)
        {
            this.rentenProdukte = rentenProdukte;
            this.produktauswahl = produktAuswahl;
            this.beratungsauswahl = beratungsauswahl;
            this.allowEditingUmsetzung = isAllowEditingUmsetzung;
            this.controller = controller;
            this.produktlinie = produktlinie;

            // Rebuilds the grid at once, so every field above must already be set, because
            // flexStyle and fillInfoImages read them.
            this.fillGUI();
        }

        /// <summary>
        /// Does nothing until SetData has supplied a product list. The grid is built before the
        /// images are added, since fillInfoImages styles the rows that flexStyle creates.
        /// </summary>
        public override void fillGUI()
        {
            // A null list leaves the grid untouched. An empty list still rebuilds the columns,
            // with no rows.
            if (rentenProdukte == null) return;

            flexStyle();
            fillInfoImages();

            // Redraws the grid so the per-cell appearance changes from fillInfoImages become
            // visible.
            flexRentenProdukte.Refresh();	
        }

        #endregion Public Methods

        #region Private Methods

        /// <summary>
        /// Describes nine columns, turns each product into a nine-value row, hands both to the
        /// grid, and then sets the font and the checkbox activation.
        /// </summary>
        private void flexStyle()
        {
            // 211 is the default width; 168 is used when the Umsetzung column is editable, so the
            // rest fits on the page.
            int vorsorgeprodukt_breite = 211; // Die Breiten der Tabellen müssen an einer Stelle festgelegt sein, da sie auch für die PDF-Erstellung im Kundengespräch genutzt werden.
            if (this.allowEditingUmsetzung) vorsorgeprodukt_breite = 168; // auf breite = 168 wenn nachfinanzierung wählbar ist (kleiner damit ühriges Detail in das Blatt passt)

            // The Volatium column is only visible in the Analyse mode.
            bool visible = false;
            if (this.beratungsauswahl == eBeratungsauswahl.Analyse)
                visible = true;

            IListJN<GridColumnDescription> detailsColumns = new ListJN<GridColumnDescription>();

            detailsColumns.add(new GridColumnDescription("Rang", typeof(int), 35, "", true, GridColumnDescription.TextAlignment.Center, null, false, GridColumnDescription.TextAlignment.Left)); // summen_faehig = false. Wichtig, sonst funktioniert die Dekorierung innerhalb dieses Fensters nicht (vgl. GridUtilities.decorate()).
            detailsColumns.add(new GridColumnDescription("Schicht", typeof(string), 57, "", true, null, false));
            // Gets the width chosen above, 168 when Umsetzung can be edited and 211 otherwise.
            detailsColumns.add(new GridColumnDescription("Vorsorgeprodukt", typeof(string), vorsorgeprodukt_breite, "", true, GridColumnDescription.TextAlignment.Left, "Vorsorgeprodukt", false, GridColumnDescription.TextAlignment.Left));
            // allowEditingUmsetzung sits in the same argument slot that the figure columns below
            // fill with their visibility condition.
            detailsColumns.add(new GridColumnDescription("Umsetzung", typeof(bool), 63, "", allowEditingUmsetzung, "Umsetzung", false));
            // Only one of the two figure columns is visible: return after tax in Produktvergleich,
            // efficiency in Absicherungsanalyse.
            detailsColumns.add(new GridColumnDescription("Rendite nach\nSteuer p.a.", typeof(decimal), 73, "P2", this.produktauswahl == Produktvergleichsauswahl.Produktvergleich, null, false)); // "P2" bedeutet: Percent mit zwei Nachkommastellen
            detailsColumns.add(new GridColumnDescription("Wirkungs-\ngrad", typeof(decimal), 70, "P2", this.produktauswahl == Produktvergleichsauswahl.Absicherungsanalyse, null, false));
            detailsColumns.add(new GridColumnDescription("Produktanalysen", typeof(string), 100, "", true, "Produktanalysen", false));
            // Only the visibility depends on the mode; fillInfoImages still writes into the
            // Volatium cells in every mode.
            detailsColumns.add(new GridColumnDescription("Volatium", typeof(string), 66, "", visible, "Volatium", false));
            detailsColumns.add(new GridColumnDescription("Info", typeof(string), 41, "", true, "Info", false));

            int index = 0;

            IListJN<object[]> detailLines = new ListJN<object[]>();

            // With an empty list no rows are added and selectedRente keeps its earlier value.
            foreach (VersorgungswegRente item in rentenProdukte)
            {
                // The first product becomes the selection only if none is selected yet; a later
                // fillGUI keeps the earlier selection.
                if (selectedRente == null) selectedRente = item;

                // The value order here must match the order of detailsColumns, since rows are
                // matched to columns by position.
                detailLines.add(new object[]
                                        {
                                            item.getRang(),
                                            item.getSchichtBezeichnung(),
                                            item.getProdukt(),
                                            item.isUmsetzung(),
                                            item.getNettorendite(),
                                            item.getWirkungsgrad(),
                                            item.getProduktanalyse(),
                                            item.getVolatium(),
                                            item.getInfo()
                                        });
                index++;
            }
            // Replaces the grid's columns and rows in one call; the layout settings below act on
            // the result.
            flexRentenProdukte.setData(detailsColumns, detailLines);

            // Two header lines leave room for the headers that contain a line break, such as
            // "Rendite nach\nSteuer p.a." and "Wirkungs-\ngrad".
            flexRentenProdukte.DisplayLayout.Bands[0].ColHeaderLines = 2;
            flexRentenProdukte.DisplayLayout.Appearance.FontData.Name = "Microsoft Sans Serif";
            flexRentenProdukte.DisplayLayout.Appearance.FontData.SizeInPoints = 8.25F;
            this.flexRentenProdukte.DisplayLayout.Override.CellDisplayStyle = CellDisplayStyle.Default;

            // This runs after setData, because the columns only exist once the grid has been
            // filled.
            if (this.allowEditingUmsetzung)
                this.flexRentenProdukte.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit;
            else
                this.flexRentenProdukte.DisplayLayout.Bands[0].Columns["Umsetzung"].CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled;
        }

        /// <summary>
        /// Adds icons to the Info, Volatium and Produktanalysen cells; the white fore colour hides
        /// the cell text behind the image.
        /// </summary>
        public void fillInfoImages()
        {
            // Loops over the grid rows, not the list, so the count is whatever flexStyle loaded.
            for (int i = 0; i < this.flexRentenProdukte.Rows.Count; i++)
            {
                this.flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ForeColor = Color.White;
                this.flexRentenProdukte.Rows[i].Cells["Info"].Appearance.Image = ResourceHelper.getResourceImage("Info_klein.png");
                this.flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ImageHAlign = Infragistics.Win.HAlign.Center;
                this.flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
                this.flexRentenProdukte.Rows[i].Cells["Info"].Appearance.ForegroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel;

                // Guards the list access for the Volatium cell; with an empty list the grid has no
                // rows, so the loop body does not run anyway.
                if (this.rentenProdukte.size() > 0)
                {
                    // Row i is paired with list element i, which holds because flexStyle builds
                    // exactly one grid row per list item in list order.
                    VersorgungswegRente rente = this.rentenProdukte.get(i);
                    // KNAX and KNAXX private annuities, and any non-private product in the
                    // Antizyklisch variant, get the text "Kein Profil" instead of the link icon;
                    // the same rules block the click in flexRentenProdukte_ClickCell.
                    if ((rente.getRententyp() == Rententyp.PRIVATE_RENTENVERSICHERUNG && rente.getProduktVariante() == ProduktVariante.KNAX) ||
                        (rente.getRententyp() == Rententyp.PRIVATE_RENTENVERSICHERUNG && rente.getProduktVariante() == ProduktVariante.KNAXX))
                    {
                        // Only the text is set here. The cell keeps its normal fore colour, so the
                        // words stay readable, unlike the white text under an icon.
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Value = "Kein Profil";
                    }
                    else if ((rente.getRententyp() != Rententyp.PRIVATE_RENTENVERSICHERUNG && rente.getProduktVariante() == ProduktVariante.Antizyklisch))
                    {
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Value = "Kein Profil";
                    }
                    else
                    {
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Appearance.ForeColor = Color.White;
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Appearance.Image = ResourceHelper.getResourceImage("Tariffinder_klein.png");
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Appearance.ImageHAlign = Infragistics.Win.HAlign.Center;
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
                        this.flexRentenProdukte.Rows[i].Cells["Volatium"].Appearance.ForegroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
                    }
                }

                // Every row gets the detail icon whatever the product type; clicking it opens
                // showDetailAnalyse.
                this.flexRentenProdukte.Rows[i].Cells["Produktanalysen"].Appearance.ForeColor = Color.White;
                this.flexRentenProdukte.Rows[i].Cells["Produktanalysen"].Appearance.Image = ResourceHelper.getResourceImage("DetailView_klein.png");
                this.flexRentenProdukte.Rows[i].Cells["Produktanalysen"].Appearance.ImageHAlign = Infragistics.Win.HAlign.Center;
                this.flexRentenProdukte.Rows[i].Cells["Produktanalysen"].Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle;
                this.flexRentenProdukte.Rows[i].Cells["Produktanalysen"].Appearance.ForegroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            }
        }

        #endregion Private Methods

        /// <summary>
        /// Called only from a click on a Produktanalysen cell; it blocks until the user closes the
        /// dialog.
        /// </summary>
        private void showDetailAnalyse(VersorgungswegRente rente)
        {
            // Wraps the single product in a one-element list, the form the analysis dialog takes.
            IListJN<VersorgungswegRente> list = new ListJN<VersorgungswegRente>();
            list.add(rente);
            // Shows the analysis for this one product only, with an empty capital list.
            DetailAnalyseRentenprodukte analyse = new DetailAnalyseRentenprodukte(list, false, true, "Rendite nach Steuer", " (und Sozialversicherung)", true, new ListJN<VersorgungswegKapital>(),false,true,true);
            analyse.ShowDialog(this);
            // The modal dialog is disposed once it is closed; the entry dialogs opened on a click
            // are not.
            analyse.Dispose();
        }

        /// <summary>
        /// Handles every cell click. Clicks on Rang, Schicht, Umsetzung-independent figure columns
        /// and any other unmatched key only update selectedRente. For example, clicking a Rendite
        /// cell opens nothing.
        /// </summary>
        private void flexRentenProdukte_ClickCell(object sender, ClickCellEventArgs e)
        {
            // The grid row's ListIndex is used directly as the index into rentenProdukte, so the
            // grid rows must stay in list order; the cell formatting in fillInfoImages relies on
            // the same one-to-one mapping.
            VersorgungswegRente myRente = this.rentenProdukte.get(e.Cell.Row.ListIndex);
            this.selectedRente = myRente;

            // Each entry dialog is chosen by runtime type; the order matters because anything not
            // matched as Riester, a company-pension type or Basisrente falls through to the
            // private annuity dialog.
            if (e.Cell.Column.Key.Equals("Vorsorgeprodukt")) // alles anklickbare des Produktnamens
            {
                if (myRente is VersorgungsWegRiester)
                {
                    ErfassungRiester erf = new ErfassungRiester((VersorgungsWegRiester)myRente);
                    // Each entry dialog opens modally with this control as owner. The grid is not
                    // refilled afterwards, so edits made in the dialog appear only on the next
                    // fillGUI.
                    erf.ShowDialog(this);
                }

                else if (myRente is VersorgungsWegBetrieblicheAltersVorsorge
                    || myRente is VersorgungsWegBAVUnterstuetzungskasse
                    || myRente is VersorgungsWegBAVPensionskasse
                    || myRente is VersorgungsWegBAVPensionsfonds
                    || myRente is VersorgungsWegBAVDirektzusage)
                {
                    // All five company-pension types share one dialog, which also gets the
                    // consultation mode.
                    ErfassungBAV erf = new ErfassungBAV(myRente, this.beratungsauswahl);
                    erf.ShowDialog(this);
                }
                else if (myRente is VersorgungsWegBasisrente)
                {
                    ErfassungBasisrente erf = new ErfassungBasisrente(myRente, this.beratungsauswahl);
                    erf.ShowDialog(this);
                }
                else
                {
                    // Only this branch passes the product line on to its dialog.
                    ErfassungPrivateRente erf = new ErfassungPrivateRente(myRente, this.beratungsauswahl, this.produktlinie);
                    erf.ShowDialog(this);
                }
            }
            else if (e.Cell.Column.Key.Equals("Umsetzung"))
            {
                // Toggling happens on the model object first, so the warning below checks the new
                // state: it appears only when a product rated NICHT_EMPFEHLENSWERT is switched on,
                // never when it is switched off.
                myRente.setUmsetzung(!myRente.isUmsetzung());

                if (myRente.getEignung() == Eignung.NICHT_EMPFEHLENSWERT && myRente.isUmsetzung())
                {
                    // The message box is modal, so the controller is notified and the grid rebuilt
                    // only after the user closes it.
                    MessageBox.Show("Ihre Auswahl entspricht nicht dem Auswertungsergebnis.");
                }
                // Marks the scenario as changed before the table is rebuilt from the updated model
                // so the new checkbox state is shown.
                this.controller.SetDataChanged(true);

                // Rebuilds the whole grid from rentenProdukte rather than patching one cell.
                this.fillGUI();
            }
            else if (e.Cell.Column.Key.Equals("Info"))
            {
                // Rententyp values with no case here open no info box.
                switch (myRente.getRententyp())
                {
                    // Every case passes the product name and the same title "Info Renten"; only
                    // the resource key differs by annuity type.
                    case Rententyp.BASISRENTE:
                        openInfoBox("InfoVersorgungsWegRentenBasisrente", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.PRIVATE_RENTENVERSICHERUNG:
                        openInfoBox("InfoVersorgungsWegRentenPrivateRente", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.RIESTERRENTE:
                        openInfoBox("InfoVersorgungsWegRentenRiester", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.DIREKTVERSICHERUNG:
                        openInfoBox("InfoVersorgungsWegRentenDirektversicherung", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.PENSIONSKASSE:
                        openInfoBox("InfoVersorgungsWegRentenPensionskasse", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.PENSIONSFONDS:
                        openInfoBox("InfoVersorgungsWegRentenPensionsfonds", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.UNTERSTUETZUNGSKASSE:
                        openInfoBox("InfoVersorgungsWegRentenUnterstuetzungskasse", myRente.getName(), "Info Renten");
                        break;
                    case Rententyp.DIREKTZUSAGE:
                        openInfoBox("InfoVersorgungsWegRentenDirektzusage", myRente.getName(), "Info Renten");
                        break;
                }
            }
            
            else if (e.Cell.Column.Key.Equals("Volatium"))  
            {
                // These three early returns mirror the "Kein Profil" rules in fillInfoImages, so a
                // cell that shows no profile never opens a link; change both places together.
                if (myRente.getRententyp() == Rententyp.PRIVATE_RENTENVERSICHERUNG && myRente.getProduktVariante() == ProduktVariante.KNAX) return;
                if (myRente.getRententyp() == Rententyp.PRIVATE_RENTENVERSICHERUNG && myRente.getProduktVariante() == ProduktVariante.KNAXX) return;
                if (myRente.getRententyp() != Rententyp.PRIVATE_RENTENVERSICHERUNG && myRente.getProduktVariante() == ProduktVariante.Antizyklisch) return;
                // The fund share is scaled by 100 and truncated to an int, e.g. 0.456 becomes 45;
                // the last argument is the number of entries in the savings phase.
                ObneVia.openVolatiumLink(myRente.getRententyp(), myRente.getProduktVariante(), (int)(myRente.getAnteilFENTATIAFonds() * 100), myRente.getVersorgungsweg().getVersorgungGesamt().getAnsparphase().size());
            }
            else if (e.Cell.Column.Key.Equals("Produktanalysen"))
            {

                // There is no type check here, so a product of any annuity type opens the detail
                // analysis.
                this.showDetailAnalyse(myRente);
            }
        }

        /// <summary>
        /// Sets up the grid. Adding, deleting, moving and sizing columns, grouping, filtering,
        /// summaries and row selectors are turned off. Cell updates stay allowed so the Umsetzung
        /// checkbox can change, and header clicks sort by several columns. The grid fills the
        /// control, and ClickCell is wired to flexRentenProdukte_ClickCell.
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
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            this.flexRentenProdukte = new MainGrid();
            ((System.ComponentModel.ISupportInitialize)(this.flexRentenProdukte)).BeginInit();
            this.SuspendLayout();
            // 
            // flexRentenProdukte
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flexRentenProdukte.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.Expandable = false;
            appearance2.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance2;
            appearance3.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance3;
            this.flexRentenProdukte.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flexRentenProdukte.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexRentenProdukte.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance4.BackColor = System.Drawing.Color.White;
            this.flexRentenProdukte.DisplayLayout.EmptyRowSettings.CellAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.SystemColors.Window;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.Appearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.BandLabelAppearance = appearance6;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.Hidden = true;
            appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance7.BackColor2 = System.Drawing.SystemColors.Control;
            appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance7.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexRentenProdukte.DisplayLayout.GroupByBox.PromptAppearance = appearance7;
            this.flexRentenProdukte.DisplayLayout.MaxColScrollRegions = 1;
            this.flexRentenProdukte.DisplayLayout.MaxRowScrollRegions = 1;
            appearance8.BackColor = System.Drawing.SystemColors.Window;
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexRentenProdukte.DisplayLayout.Override.ActiveCellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.Window;
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexRentenProdukte.DisplayLayout.Override.ActiveRowAppearance = appearance9;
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
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            this.flexRentenProdukte.DisplayLayout.Override.CardAreaAppearance = appearance10;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.Word;
            this.flexRentenProdukte.DisplayLayout.Override.CellAppearance = appearance11;
            this.flexRentenProdukte.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flexRentenProdukte.DisplayLayout.Override.CellPadding = 0;
            appearance12.BackColor = System.Drawing.Color.White;
            this.flexRentenProdukte.DisplayLayout.Override.FixedHeaderAppearance = appearance12;
            appearance13.BackColor = System.Drawing.Color.White;
            this.flexRentenProdukte.DisplayLayout.Override.FixedRowAppearance = appearance13;
            this.flexRentenProdukte.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance14.BackColor = System.Drawing.SystemColors.Control;
            appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance14.BorderColor = System.Drawing.SystemColors.Window;
            this.flexRentenProdukte.DisplayLayout.Override.GroupByRowAppearance = appearance14;
            appearance15.TextHAlignAsString = "Left";
            this.flexRentenProdukte.DisplayLayout.Override.HeaderAppearance = appearance15;
            this.flexRentenProdukte.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flexRentenProdukte.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flexRentenProdukte.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.OnlyWhenSorted;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            appearance16.BorderColor = System.Drawing.Color.Silver;
            this.flexRentenProdukte.DisplayLayout.Override.RowAppearance = appearance16;
            this.flexRentenProdukte.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flexRentenProdukte.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flexRentenProdukte.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexRentenProdukte.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexRentenProdukte.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.Default;
            this.flexRentenProdukte.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None;
            appearance17.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flexRentenProdukte.DisplayLayout.Override.TemplateAddRowAppearance = appearance17;
            this.flexRentenProdukte.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flexRentenProdukte.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flexRentenProdukte.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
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
            // TabelleRentenleistungenJalneNix
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.flexRentenProdukte);
            this.Name = "TabelleRentenleistungenJalneNix";
            this.Size = new System.Drawing.Size(747, 124);
            this.Tag = "ignore";
            ((System.ComponentModel.ISupportInitialize)(this.flexRentenProdukte)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
