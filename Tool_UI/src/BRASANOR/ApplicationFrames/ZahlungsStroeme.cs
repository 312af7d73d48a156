/*
 * Shows two repayment plans side by side: a grid of yearly rows for each plan, with that plan's
 * totals from the model in read-only currency fields below it. The constructor builds the
 * controls, takes the customer's scenario and fills the window once. fillGUI fills the annuity
 * grid and its four totals first, then the interest-only grid and its five totals. The only state
 * kept is the scenario reference and the controls. Each fill builds new column and row lists, and
 * both buttons only close the window.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

using EvraRia;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Grids;
using Common_UI.Components.Input;
using Tool_Core.BRASANOR.Calc.Types;
using Tool_Core.BRASANOR.Model.SzenarioDaten;


namespace Tool_UI.BRASANOR.ApplicationFrames
{
    /// <summary>
    /// Read-only window that shows the annuity loan and the interest-only loan with pension
    /// insurance side by side, one row per year, with column totals below each grid.
    /// </summary>
    public class ZahlungsStroeme : UIDetailmasken
    {
        #region Attributes

        /// <summary>
        /// Readonly and set only in the constructor. Refilling shows changes made inside this
        /// scenario object, but not a different scenario assigned to the customer afterwards.
        /// </summary>
        private readonly BRASANORSzenario szenario;

        /// <summary>
        /// Holds designer-created components that are not child controls. Dispose releases them.
        /// </summary>
        private IContainer components;
        private UltraGroupBox groupBox1;
        /// <summary>
        /// The total fields are ReadOnly and have TabStop false in the designer. Code only ever
        /// writes their Value.
        /// </summary>
        private CurrencyInput neSummeNettoaufwandAnnuitaet;
        private CurrencyInput neSummeSteuerabzugAnnuitaet;
        private CurrencyInput neSummeZinsenAnnuitaet;
        private CurrencyInput neSummeTilgungAnnuitaet;
        private UltraLabel label1;
        private UltraGroupBox groupBox2;
        private CurrencyInput neSummeMinderaufwand;
        private CurrencyInput neSummeNettoAufwandFestdarlehen;
        private CurrencyInput neSummeSteuerabzugFestdarlehen;
        private CurrencyInput neSummeZinsenFestdarlehen;
        private CurrencyInput neSummeBeitraegeFestdarlehen;
        private UltraLabel label2;
        private MainGrid gridAnnuitaet;
        private MainGrid gridFestDarlehen;

        #endregion

        #region Constructor, delegate, events

        public ZahlungsStroeme()
        {
            InitializeComponent();
            setVisualStyle();
            // The scenario is read after InitializeComponent and before fillGUI, so the controls
            // exist when they are filled. The cast throws InvalidCastException if the customer's
            // scenario is not a BRASANORSzenario.
            this.szenario = (BRASANORSzenario)Kunde.getSzenario();
            // The window fills itself once on construction. Call fillGUI again to show changed
            // scenario values.
            fillGUI();
        }

        #endregion

        #region public methods

        /// <summary>
        /// Rebuilds both grids, including their column definitions, and overwrites every total
        /// field. It can be called repeatedly.
        /// </summary>
        public void fillGUI()
        {
            fillGridAnnuitaet();
            // The totals come from the model's sum getters, not from adding up grid rows. The
            // field under each column therefore matches that column only as far as the model's
            // sums match its yearly values.
            neSummeTilgungAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeTilgung();
            neSummeZinsenAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeZinsen();
            neSummeSteuerabzugAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeSteuerabzugZinsen();
            neSummeNettoaufwandAnnuitaet.Value = szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand();

            // The header choice inside this call reads both net-cost totals straight from the
            // model, not from the fields above. Moving this call does not change the header.
            fillGridFestDarlehen();
            // This total comes from the pension insurance object, not from the combined
            // loan-and-insurance object used for the other totals in this group.
            neSummeBeitraegeFestdarlehen.Value = szenario.getRentenversicherung().getSummeNoetigeBeitraegeVersicherung();
            neSummeZinsenFestdarlehen.Value = szenario.getFestDarlehenUndVersicherung().getSummeZinsen();
            neSummeSteuerabzugFestdarlehen.Value = szenario.getFestDarlehenUndVersicherung().getSummeSteuerabzug();
            neSummeNettoAufwandFestdarlehen.Value = szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand();
            // This field sits under the last grid column, whose header may read "Mehraufwand (-)".
            // The field's own label never changes.
            neSummeMinderaufwand.Value = szenario.getFestDarlehenUndVersicherung().getSummeMinderaufwand();
        }

        #endregion

        #region private methods

        /// <summary>
        /// Rebuilds the annuity grid from the yearly list of the annuity loan's Darlehensangabe.
        /// Each fill hands setData a new column list and a new row list.
        /// </summary>
        private void fillGridAnnuitaet()
        {
            // A new list on every call. Repeated fillGUI calls replace the column set instead of
            // adding columns.
            IListJN<GridColumnDescription> gridKolumnsDescription = new ListJN<GridColumnDescription>();
            // The Jahr column is int and has no format string. The money columns use the "C2"
            // currency format with two decimals.
            gridKolumnsDescription.add(new GridColumnDescription("Jahr", typeof(int), 44, string.Empty, true, false, GridColumnDescription.TextAlignment.CENTER));
            // Column widths are 44+75+76+92+87 = 374, which fits inside the 390 width the designer
            // gives gridAnnuitaet.
            gridKolumnsDescription.add(new GridColumnDescription("Tilgung", typeof(decimal), 75, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            gridKolumnsDescription.add(new GridColumnDescription("Zinsen", typeof(decimal), 76, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            gridKolumnsDescription.add(new GridColumnDescription("Steuerabzug", typeof(decimal), 92, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            gridKolumnsDescription.add(new GridColumnDescription("Nettoaufwand", typeof(decimal), 87, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));

            //DATA
            IListJN<Object[]> valuesForEachJahr = new ListJN<Object[]>();
            // An empty year list gives a grid with headers and no rows. The totals are still
            // written afterwards.
            foreach (DarlehenJahr jahr in szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getAlleJahre())
            {
                // Each row must list its values in the same order and with the same types as the
                // column descriptions above (int year, then four decimals). A mismatch shifts
                // values into the wrong columns.
                valuesForEachJahr.add(new Object[] {
                    jahr.getJahr(), 
                    jahr.getTilgungJahr(),
                    jahr.getJahresZinsenStatisch(),
                    jahr.getSteuerabzugZinsenJahr(),
                    jahr.getNettoAufwandJahr()});
            }
            // setData is called before the scrollbar setting so the layout being changed is the
            // one built from the new columns.
            this.gridAnnuitaet.setData(gridKolumnsDescription, valuesForEachJahr);

            // Set on every fill, after setData has built the layout from the new columns.
            this.gridAnnuitaet.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Vertical;
        }

        /// <summary>
        /// Same pattern as the annuity grid, with six columns. The last header depends on which
        /// plan costs more in total.
        /// </summary>
        private void fillGridFestDarlehen()
        {
            IListJN<GridColumnDescription> gridColumnsDescriptionDar = new ListJN<GridColumnDescription>();
            // Widths are 36+85+85+85+85+110 = 486, inside the 490 width of gridFestDarlehen.
            gridColumnsDescriptionDar.add(new GridColumnDescription("Jahr", typeof(int), 36, string.Empty, true, false, GridColumnDescription.TextAlignment.CENTER));
            gridColumnsDescriptionDar.add(new GridColumnDescription("Vers. Beitrag", typeof(decimal), 85, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            gridColumnsDescriptionDar.add(new GridColumnDescription("Zinsen", typeof(decimal), 85, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            gridColumnsDescriptionDar.add(new GridColumnDescription("Steuerabzug", typeof(decimal), 85, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            gridColumnsDescriptionDar.add(new GridColumnDescription("Nettoaufwand", typeof(decimal), 85, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));
            //Auswertung Titel
            string nameForMinOrMehrraufwand = "Minderaufwand (+)";
            // The header of the last column is chosen once from the two overall net-cost totals,
            // not from each year's value. Equal totals keep "Minderaufwand (+)". Example: annuity
            // 50,000 and interest-only 52,000 gives "Mehraufwand (-)".
            if (szenario.getFestDarlehenUndVersicherung().getSummeNettoaufwand() > szenario.getDarlehensangaben().getAnnuitaetenDarlehen().getDarlehensangabe().getSummeNettoaufwand())
            {
                // Only a strictly larger interest-only net cost switches the header. The values in
                // this column are not changed by the choice.
                nameForMinOrMehrraufwand = "Mehraufwand (-)";
            }
            gridColumnsDescriptionDar.add(new GridColumnDescription(nameForMinOrMehrraufwand, typeof(decimal), 110, "C2", true, false, GridColumnDescription.TextAlignment.CENTER));

            //DATA
            IListJN<Object[]> valuesForEachJahr = new ListJN<Object[]>();
            // Rows come from the combined loan-and-insurance object. The contributions total shown
            // below is read from the pension insurance object instead.
            foreach (FestDarlehenUndVersicherungJahr jahr in szenario.getFestDarlehenUndVersicherung().getAlleJahre())
            {
                // Six values, to match the six columns including the Minderaufwand/Mehraufwand
                // column added last.
                valuesForEachJahr.add(new Object[] {
                    jahr.getJahr(),
                    jahr.getNoetigerBeitrag(),
                    jahr.getZinsen(),
                    jahr.getSteuerabzug(),
                    jahr.getNettoAufwandJahr(),
                    jahr.getMinderaufwandJahr()});
            }
            // setData is called before the scrollbar setting for the same reason as in the annuity
            // grid.
            this.gridFestDarlehen.setData(gridColumnsDescriptionDar, valuesForEachJahr);

            // Set after setData, so it applies to the layout just rebuilt.
            this.gridFestDarlehen.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Vertical;
        }

        #endregion

        #region Event Handling

        /// <summary>
        /// The only visible button closes the window. There is nothing to save.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// btnAbbrechen is hidden in the designer, but it closes the window the same way if it is
        /// shown.
        /// </summary>
        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion

        #region Designer

        /// <summary>
        /// Disposes the designer container and then lets the base form dispose its own controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Only the components container is released here. The child controls are released by
            // base.Dispose.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the group boxes, grids and read-only total fields, positions them and wires the
        /// two button handlers. The grids have no columns here; they get them from fillGUI.
        /// SuspendLayout/ResumeLayout and BeginInit/EndInit wrap the property setup so each control
        /// applies it at once at the end. btnAbbrechen is hidden and btnOk is labelled "Schließen".
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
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
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSummeNettoaufwandAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeSteuerabzugAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeZinsenAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeTilgungAnnuitaet = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.neSummeMinderaufwand = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeNettoAufwandFestdarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeSteuerabzugFestdarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeZinsenFestdarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.neSummeBeitraegeFestdarlehen = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.gridAnnuitaet = new Common_UI.Components.Grids.MainGrid();
            this.gridFestDarlehen = new Common_UI.Components.Grids.MainGrid();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoaufwandAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeSteuerabzugAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeMinderaufwand)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoAufwandFestdarlehen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeSteuerabzugFestdarlehen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenFestdarlehen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeBeitraegeFestdarlehen)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAnnuitaet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridFestDarlehen)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(952, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(367, 14);
            this.lblTitel.Text = "Vergleich Annuitätendarlehen und Festdarlehen mit Rentenversicherung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(816, 470);
            this.btnAbbrechen.Visible = false;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(430, 464);
            this.btnOk.Size = new System.Drawing.Size(110, 23);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.gridAnnuitaet);
            this.groupBox1.Controls.Add(this.neSummeNettoaufwandAnnuitaet);
            this.groupBox1.Controls.Add(this.neSummeSteuerabzugAnnuitaet);
            this.groupBox1.Controls.Add(this.neSummeZinsenAnnuitaet);
            this.groupBox1.Controls.Add(this.neSummeTilgungAnnuitaet);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(12, 38);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(407, 405);
            this.groupBox1.TabIndex = 32;
            this.groupBox1.Text = "Annuitätendarlehen";
            // 
            // neSummeNettoaufwandAnnuitaet
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeNettoaufwandAnnuitaet.Appearance = appearance1;
            this.neSummeNettoaufwandAnnuitaet.AutoSize = false;
            this.neSummeNettoaufwandAnnuitaet.Location = new System.Drawing.Point(317, 353);
            this.neSummeNettoaufwandAnnuitaet.Name = "neSummeNettoaufwandAnnuitaet";
            this.neSummeNettoaufwandAnnuitaet.PromptChar = ' ';
            this.neSummeNettoaufwandAnnuitaet.ReadOnly = true;
            this.neSummeNettoaufwandAnnuitaet.Size = new System.Drawing.Size(80, 20);
            this.neSummeNettoaufwandAnnuitaet.TabIndex = 5;
            this.neSummeNettoaufwandAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeNettoaufwandAnnuitaet.TabStop = false;
            // 
            // neSummeSteuerabzugAnnuitaet
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeSteuerabzugAnnuitaet.Appearance = appearance2;
            this.neSummeSteuerabzugAnnuitaet.AutoSize = false;
            this.neSummeSteuerabzugAnnuitaet.Location = new System.Drawing.Point(231, 353);
            this.neSummeSteuerabzugAnnuitaet.Name = "neSummeSteuerabzugAnnuitaet";
            this.neSummeSteuerabzugAnnuitaet.PromptChar = ' ';
            this.neSummeSteuerabzugAnnuitaet.ReadOnly = true;
            this.neSummeSteuerabzugAnnuitaet.Size = new System.Drawing.Size(80, 20);
            this.neSummeSteuerabzugAnnuitaet.TabIndex = 4;
            this.neSummeSteuerabzugAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeSteuerabzugAnnuitaet.TabStop = false;
            // 
            // neSummeZinsenAnnuitaet
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeZinsenAnnuitaet.Appearance = appearance3;
            this.neSummeZinsenAnnuitaet.AutoSize = false;
            this.neSummeZinsenAnnuitaet.Location = new System.Drawing.Point(145, 353);
            this.neSummeZinsenAnnuitaet.Name = "neSummeZinsenAnnuitaet";
            this.neSummeZinsenAnnuitaet.PromptChar = ' ';
            this.neSummeZinsenAnnuitaet.ReadOnly = true;
            this.neSummeZinsenAnnuitaet.Size = new System.Drawing.Size(80, 20);
            this.neSummeZinsenAnnuitaet.TabIndex = 3;
            this.neSummeZinsenAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeZinsenAnnuitaet.TabStop = false;
            // 
            // neSummeTilgungAnnuitaet
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeTilgungAnnuitaet.Appearance = appearance4;
            this.neSummeTilgungAnnuitaet.AutoSize = false;
            this.neSummeTilgungAnnuitaet.Location = new System.Drawing.Point(59, 353);
            this.neSummeTilgungAnnuitaet.Name = "neSummeTilgungAnnuitaet";
            this.neSummeTilgungAnnuitaet.PromptChar = ' ';
            this.neSummeTilgungAnnuitaet.ReadOnly = true;
            this.neSummeTilgungAnnuitaet.Size = new System.Drawing.Size(80, 20);
            this.neSummeTilgungAnnuitaet.TabIndex = 2;
            this.neSummeTilgungAnnuitaet.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeTilgungAnnuitaet.TabStop = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(7, 356);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(46, 14);
            this.label1.TabIndex = 1;
            this.label1.Text = "Summe:";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.gridFestDarlehen);
            this.groupBox2.Controls.Add(this.neSummeMinderaufwand);
            this.groupBox2.Controls.Add(this.neSummeNettoAufwandFestdarlehen);
            this.groupBox2.Controls.Add(this.neSummeSteuerabzugFestdarlehen);
            this.groupBox2.Controls.Add(this.neSummeZinsenFestdarlehen);
            this.groupBox2.Controls.Add(this.neSummeBeitraegeFestdarlehen);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Location = new System.Drawing.Point(425, 38);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(519, 405);
            this.groupBox2.TabIndex = 33;
            this.groupBox2.Text = "Festdarlehen mit Rentenversicherung";
            // 
            // neSummeMinderaufwand
            // 
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeMinderaufwand.Appearance = appearance5;
            this.neSummeMinderaufwand.AutoSize = false;
            this.neSummeMinderaufwand.Location = new System.Drawing.Point(402, 353);
            this.neSummeMinderaufwand.Name = "neSummeMinderaufwand";
            this.neSummeMinderaufwand.PromptChar = ' ';
            this.neSummeMinderaufwand.ReadOnly = true;
            this.neSummeMinderaufwand.Size = new System.Drawing.Size(94, 20);
            this.neSummeMinderaufwand.TabIndex = 11;
            this.neSummeMinderaufwand.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeMinderaufwand.TabStop = false;
            // 
            // neSummeNettoAufwandFestdarlehen
            // 
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeNettoAufwandFestdarlehen.Appearance = appearance6;
            this.neSummeNettoAufwandFestdarlehen.AutoSize = false;
            this.neSummeNettoAufwandFestdarlehen.Location = new System.Drawing.Point(316, 353);
            this.neSummeNettoAufwandFestdarlehen.Name = "neSummeNettoAufwandFestdarlehen";
            this.neSummeNettoAufwandFestdarlehen.PromptChar = ' ';
            this.neSummeNettoAufwandFestdarlehen.ReadOnly = true;
            this.neSummeNettoAufwandFestdarlehen.Size = new System.Drawing.Size(80, 20);
            this.neSummeNettoAufwandFestdarlehen.TabIndex = 10;
            this.neSummeNettoAufwandFestdarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeNettoAufwandFestdarlehen.TabStop = false;
            // 
            // neSummeSteuerabzugFestdarlehen
            // 
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeSteuerabzugFestdarlehen.Appearance = appearance7;
            this.neSummeSteuerabzugFestdarlehen.AutoSize = false;
            this.neSummeSteuerabzugFestdarlehen.Location = new System.Drawing.Point(230, 353);
            this.neSummeSteuerabzugFestdarlehen.Name = "neSummeSteuerabzugFestdarlehen";
            this.neSummeSteuerabzugFestdarlehen.PromptChar = ' ';
            this.neSummeSteuerabzugFestdarlehen.ReadOnly = true;
            this.neSummeSteuerabzugFestdarlehen.Size = new System.Drawing.Size(80, 20);
            this.neSummeSteuerabzugFestdarlehen.TabIndex = 9;
            this.neSummeSteuerabzugFestdarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeSteuerabzugFestdarlehen.TabStop = false;
            // 
            // neSummeZinsenFestdarlehen
            // 
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeZinsenFestdarlehen.Appearance = appearance8;
            this.neSummeZinsenFestdarlehen.AutoSize = false;
            this.neSummeZinsenFestdarlehen.Location = new System.Drawing.Point(144, 353);
            this.neSummeZinsenFestdarlehen.Name = "neSummeZinsenFestdarlehen";
            this.neSummeZinsenFestdarlehen.PromptChar = ' ';
            this.neSummeZinsenFestdarlehen.ReadOnly = true;
            this.neSummeZinsenFestdarlehen.Size = new System.Drawing.Size(80, 20);
            this.neSummeZinsenFestdarlehen.TabIndex = 8;
            this.neSummeZinsenFestdarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeZinsenFestdarlehen.TabStop = false;
            // 
            // neSummeBeitraegeFestdarlehen
            // 
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neSummeBeitraegeFestdarlehen.Appearance = appearance9;
            this.neSummeBeitraegeFestdarlehen.AutoSize = false;
            this.neSummeBeitraegeFestdarlehen.Location = new System.Drawing.Point(58, 353);
            this.neSummeBeitraegeFestdarlehen.Name = "neSummeBeitraegeFestdarlehen";
            this.neSummeBeitraegeFestdarlehen.PromptChar = ' ';
            this.neSummeBeitraegeFestdarlehen.ReadOnly = true;
            this.neSummeBeitraegeFestdarlehen.Size = new System.Drawing.Size(80, 20);
            this.neSummeBeitraegeFestdarlehen.TabIndex = 7;
            this.neSummeBeitraegeFestdarlehen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neSummeBeitraegeFestdarlehen.TabStop = false;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(6, 356);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(46, 14);
            this.label2.TabIndex = 6;
            this.label2.Text = "Summe:";
            // 
            // gridAnnuitaet
            // 
            appearance10.BackColor = System.Drawing.SystemColors.Window;
            appearance10.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.gridAnnuitaet.DisplayLayout.Appearance = appearance10;
            this.gridAnnuitaet.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.gridAnnuitaet.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance11.BorderColor = System.Drawing.SystemColors.Window;
            this.gridAnnuitaet.DisplayLayout.GroupByBox.Appearance = appearance11;
            appearance12.ForeColor = System.Drawing.SystemColors.GrayText;
            this.gridAnnuitaet.DisplayLayout.GroupByBox.BandLabelAppearance = appearance12;
            this.gridAnnuitaet.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance13.BackColor2 = System.Drawing.SystemColors.Control;
            appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance13.ForeColor = System.Drawing.SystemColors.GrayText;
            this.gridAnnuitaet.DisplayLayout.GroupByBox.PromptAppearance = appearance13;
            this.gridAnnuitaet.DisplayLayout.MaxColScrollRegions = 1;
            this.gridAnnuitaet.DisplayLayout.MaxRowScrollRegions = 1;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            this.gridAnnuitaet.DisplayLayout.Override.ActiveCellAppearance = appearance14;
            appearance15.BackColor = System.Drawing.SystemColors.Highlight;
            appearance15.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.gridAnnuitaet.DisplayLayout.Override.ActiveRowAppearance = appearance15;
            this.gridAnnuitaet.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.gridAnnuitaet.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance16.BackColor = System.Drawing.SystemColors.Window;
            this.gridAnnuitaet.DisplayLayout.Override.CardAreaAppearance = appearance16;
            appearance17.BorderColor = System.Drawing.Color.Silver;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.gridAnnuitaet.DisplayLayout.Override.CellAppearance = appearance17;
            this.gridAnnuitaet.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.gridAnnuitaet.DisplayLayout.Override.CellPadding = 0;
            appearance18.BackColor = System.Drawing.SystemColors.Control;
            appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance18.BorderColor = System.Drawing.SystemColors.Window;
            this.gridAnnuitaet.DisplayLayout.Override.GroupByRowAppearance = appearance18;
            appearance19.TextHAlignAsString = "Left";
            this.gridAnnuitaet.DisplayLayout.Override.HeaderAppearance = appearance19;
            this.gridAnnuitaet.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.gridAnnuitaet.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.Color.Silver;
            this.gridAnnuitaet.DisplayLayout.Override.RowAppearance = appearance20;
            this.gridAnnuitaet.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance21.BackColor = System.Drawing.SystemColors.ControlLight;
            this.gridAnnuitaet.DisplayLayout.Override.TemplateAddRowAppearance = appearance21;
            this.gridAnnuitaet.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.gridAnnuitaet.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.gridAnnuitaet.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.gridAnnuitaet.Location = new System.Drawing.Point(7, 19);
            this.gridAnnuitaet.Name = "gridAnnuitaet";
            this.gridAnnuitaet.ShowContextMenuExportToExcel = false;
            this.gridAnnuitaet.ShowContextMenuExportToPdf = false;
            this.gridAnnuitaet.Size = new System.Drawing.Size(390, 328);
            this.gridAnnuitaet.TabIndex = 6;
            this.gridAnnuitaet.UseOwnExport = false;
            // 
            // gridFestDarlehen
            // 
            appearance22.BackColor = System.Drawing.SystemColors.Window;
            appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.gridFestDarlehen.DisplayLayout.Appearance = appearance22;
            this.gridFestDarlehen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.gridFestDarlehen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance23.BorderColor = System.Drawing.SystemColors.Window;
            this.gridFestDarlehen.DisplayLayout.GroupByBox.Appearance = appearance23;
            appearance24.ForeColor = System.Drawing.SystemColors.GrayText;
            this.gridFestDarlehen.DisplayLayout.GroupByBox.BandLabelAppearance = appearance24;
            this.gridFestDarlehen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance25.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance25.BackColor2 = System.Drawing.SystemColors.Control;
            appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance25.ForeColor = System.Drawing.SystemColors.GrayText;
            this.gridFestDarlehen.DisplayLayout.GroupByBox.PromptAppearance = appearance25;
            this.gridFestDarlehen.DisplayLayout.MaxColScrollRegions = 1;
            this.gridFestDarlehen.DisplayLayout.MaxRowScrollRegions = 1;
            appearance26.BackColor = System.Drawing.SystemColors.Window;
            appearance26.ForeColor = System.Drawing.SystemColors.ControlText;
            this.gridFestDarlehen.DisplayLayout.Override.ActiveCellAppearance = appearance26;
            appearance27.BackColor = System.Drawing.SystemColors.Highlight;
            appearance27.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.gridFestDarlehen.DisplayLayout.Override.ActiveRowAppearance = appearance27;
            this.gridFestDarlehen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.gridFestDarlehen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance28.BackColor = System.Drawing.SystemColors.Window;
            this.gridFestDarlehen.DisplayLayout.Override.CardAreaAppearance = appearance28;
            appearance29.BorderColor = System.Drawing.Color.Silver;
            appearance29.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.gridFestDarlehen.DisplayLayout.Override.CellAppearance = appearance29;
            this.gridFestDarlehen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.gridFestDarlehen.DisplayLayout.Override.CellPadding = 0;
            appearance30.BackColor = System.Drawing.SystemColors.Control;
            appearance30.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance30.BorderColor = System.Drawing.SystemColors.Window;
            this.gridFestDarlehen.DisplayLayout.Override.GroupByRowAppearance = appearance30;
            appearance31.TextHAlignAsString = "Left";
            this.gridFestDarlehen.DisplayLayout.Override.HeaderAppearance = appearance31;
            this.gridFestDarlehen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.gridFestDarlehen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance32.BackColor = System.Drawing.SystemColors.Window;
            appearance32.BorderColor = System.Drawing.Color.Silver;
            this.gridFestDarlehen.DisplayLayout.Override.RowAppearance = appearance32;
            this.gridFestDarlehen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance33.BackColor = System.Drawing.SystemColors.ControlLight;
            this.gridFestDarlehen.DisplayLayout.Override.TemplateAddRowAppearance = appearance33;
            this.gridFestDarlehen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.gridFestDarlehen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.gridFestDarlehen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.gridFestDarlehen.Location = new System.Drawing.Point(6, 19);
            this.gridFestDarlehen.Name = "gridFestDarlehen";
            this.gridFestDarlehen.ShowContextMenuExportToExcel = false;
            this.gridFestDarlehen.ShowContextMenuExportToPdf = false;
            this.gridFestDarlehen.Size = new System.Drawing.Size(490, 328);
            this.gridFestDarlehen.TabIndex = 12;
            this.gridFestDarlehen.UseOwnExport = false;
            // 
            // ZahlungsStroeme
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(952, 499);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "ZahlungsStroeme";
            this.Text = "ZahlungsStroeme";
            this.Titel = "Vergleich Annuitätendarlehen und Festdarlehen mit Rentenversicherung";
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.groupBox2, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoaufwandAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeSteuerabzugAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeTilgungAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeMinderaufwand)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeNettoAufwandFestdarlehen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeSteuerabzugFestdarlehen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeZinsenFestdarlehen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neSummeBeitraegeFestdarlehen)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAnnuitaet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridFestDarlehen)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

    }
}
