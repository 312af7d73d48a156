/*
 * Shows a read-only monthly breakdown of retirement income for one pension year: gross income,
 * social insurance, taxes and net income, plus a grid of the pension sources paying in that year.
 * The constructor fills the year combo and shows the pension start year, and each later change of
 * the combo's value calls fillGUI for the new year. fillGUI runs a tax calculation for that year,
 * writes the totals into the currency fields and then calls fillGridVersorgungswege. That method
 * rebuilds the grid's columns and rows from the customer's pension source list and sets the year
 * on every entry it lists. All figures come from the inherited Kunde object, and the dialog stores
 * nothing besides its controls.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ZaldeNor.Steuer.Input;
using Common_Base;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components;
using Common_UI.Components.Grids;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinGrid;
using Common_Core.Model.Personendaten;
using Common_Core.Model.Personendaten.Versorgungssituation;
using Common_Core;
using Common_Core.Module;
using Common_Core.Util;
using Common_Core.Model.Adapter.Steuer;
using Common_Base.Types;
using Common_UI.ApplicationImplementation;

namespace Tool_UI.DRAMEVAN.ApplicationFrames
{
    #pragma warning disable 1591
    /// <summary>
    /// Kunde, pnlHeader, lblTitel, Titel, btnOk and btnAbbrechen are not declared here; they are
    /// inherited and only adjusted or used by this class.
    /// </summary>
    public class DetailNettoVersorgung : UIDetailmasken
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Kunde is read right after InitializeComponent, so it must already be usable while the
        /// constructor runs.
        /// </summary>
        public DetailNettoVersorgung()
        //
        // Required for Windows Form Designer support
        //
        
        {
            // InitializeComponent must run first, because it creates cbJahreszahl and wires its
            // ValueChanged handler before the items and value are set below.
            InitializeComponent();
            
            registerKeyEventHandler(this);

            this.cbJahreszahl.Items.Clear();
            // Offers every year from the insured person's pension start up to, but not including,
            // the death year. For example, a start in 2030 and a death year of 2055 give 2030 to
            // 2054. If the death year is not after the start year, the list stays empty.
            for (int annum = this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Versicherter).getYear(); annum < this.Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.Versicherter).getYear(); annum++)
			{
                this.cbJahreszahl.Items.Add(annum);
			}

            // Setting Value raises ValueChanged, which is wired to
            // cbJahreszahl_SelectedIndexChanged, so fillGUI already runs here for the first
            // pension year before the explicit call below.
            this.cbJahreszahl.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Versicherter).getYear();
            
            // This call does not depend on the ValueChanged event, so the pension start year is
            // shown even if setting Value raised no event.
            fillGUI(this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Versicherter).getYear());
        }

        /// <summary>
        /// Refills the labels, totals and grid for one pension year. The tax output is built once
        /// per call, and both the net value and the tax field are taken from it.
        /// </summary>
        private void fillGUI(int jahr)
        {
            // Versorgung

            lblBruttoversorgung.Text = "Bruttoversorgung p.M.";
            // A new tax input and service are created on every call, so the tax always belongs to
            // the year passed in.
            IInputSteuer inputSteuer = new InputSteuer(Kunde, jahr);  
            SteuerService steuerService = new SteuerService(inputSteuer);
            // The social insurance total is read before the label branch, and it is shown without
            // the division by 12 that gross, net and tax receive.
            decimal sozialversicherungGesamt = SozialversicherungsUtil.getSozialversicherungGesamt(Kunde, jahr);

            // This applies only to a married couple whose partner starts their pension later than
            // the insured person, and only for years before the partner's start. In those years
            // the partner is still working, so the gross label also names the partner's
            // occupational income.
            if (Kunde.isVerheiratet() &&
                Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Partner).getYear() > Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Versicherter).getYear() &&
                jahr < Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Partner).getYear())
            {
                // The year is passed as an offset from the calculation date and also as an
                // absolute year. For example, with a calculation year of 2024 and jahr 2030, the
                // offset is 6.
                decimal netto = ModulEinkommen.getBeruflicheEinkommenJahrI(Kunde, VIPA.Partner, jahr - AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), true, jahr);

                // The label keeps its plain text when the partner's income is zero or negative.
                if (netto > 0)
                {
                    // The amount is rounded to cents with halves away from zero, so 1234.565
                    // becomes 1234.57. It is then formatted as currency in the current culture.
                    lblBruttoversorgung.Text = "Bruttoversorgung inkl. beruflichem Einkommen des Partners von " + Math.Round(netto, 2, MidpointRounding.AwayFromZero).ToString("C2") + " p.M.";
                }
            }

            // Annual income is shown per month: 24,000 a year appears as 2,000.
            naBruttoversorgung.Value = Common_Core.Module.ModulEinkommen.getSummeAlleEinnahmen(Kunde, jahr) / 12;
            // Net income is computed from the same total tax that the tax field shows, so gross,
            // tax and net all refer to one calculation.
            naNettoversorgung.Value = Common_Core.Module.ModulEinkommen.getNettoEinkommen(Kunde, jahr, steuerService.getOutput().getSteuerngesamt()) / 12;

            naSozialversicherung.Value = sozialversicherungGesamt;

            // The annual total tax is shown per month: 6,000 a year appears as 500.
            naSteuern.Value = steuerService.getOutput().getSteuerngesamt() / 12;

            // The grid is refilled last, after all the totals for the same year are set.
            fillGridVersorgungswege(jahr);

        }

        /// <summary>
        /// Builds one grid row for each pension source that pays in the given year. The method is
        /// virtual so derived dialogs can build their own table.
        /// </summary>
        protected virtual void fillGridVersorgungswege(int jahr)
        {

            // The column list is rebuilt on each call and passed to the grid together with the
            // rows.
            IListJN<GridColumnDescription> columnList = new ListJN<GridColumnDescription>();

            // The text columns use the overload with explicit left alignment, and the decimal
            // columns use the shorter overload with the C2 currency format.
            columnList.add(new GridColumnDescription("Art", typeof(string), 133, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            columnList.add(new GridColumnDescription("Bezeichnung", typeof(string), 134, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));
            columnList.add(new GridColumnDescription("Kapitalleistung", typeof(decimal), 86, "C2", true, null, false));
            columnList.add(new GridColumnDescription("Kapital zu Rentenbeginn", typeof(decimal), 139, "C2", true, null, false));
            columnList.add(new GridColumnDescription("Rente pro Monat", typeof(decimal), 97, "C2", true, null, false));
            columnList.add(new GridColumnDescription("Zuordnung", typeof(string), 66, string.Empty, true, GridColumnDescription.TextAlignment.LEFT, null, false, GridColumnDescription.TextAlignment.LEFT));

            IListJN<Object[]> rows = new ListJN<object[]>();

            // Each entry outside its active years adds no row, so a year in which no source pays
            // leaves rows empty.
            foreach (VersorgungswegBestand versorgungsweg in this.Kunde.getVersorgungssituation().getVersorgungswegListe())
            {
                // A source is listed from its own pension start year, inclusive, to the death year
                // of the person it belongs to, exclusive. That death year can differ from the
                // insured person's.
                if (versorgungsweg.getRentenStartDatum().getYear() <= jahr && jahr < Kunde.getGrunddatenOutputs().getTodesDatum(versorgungsweg.getVipa()).getYear())
                {

                    // The year is set on the entry before its values are read for the row.
                    versorgungsweg.setJahrFuerNettoVersorgung(jahr);
                    
                    // The value order must match columnList: type, name, capital payment, capital
                    // at pension start, monthly pension, owner.
                    rows.add(new object[]  { 
                        EnumTextPairProvider.getEnumTextPair(versorgungsweg.getVersorgungswegType()).getText(),
                        versorgungsweg.getBezeichnung(),
                        versorgungsweg.getKapitalwertAnsparEndJahrFuerMaske(),
                        versorgungsweg.getKapitalwertRentenStartJahrFuerMaske(),
                        versorgungsweg.getRenteProMonatFuerJahrX(),
                        EnumTextPairProvider.getEnumTextPair(versorgungsweg.getVipa()).getText()
                    });
                }
            }

            // Both lists are newly built on every call, so rows from a previously selected year
            // are not carried into them.
            this.flexTabelle.setData(columnList, rows);
        }

        /// <summary>
        /// In InitializeComponent this button is labelled "Schließen" and the cancel button is
        /// hidden, so this handler is the dialog's visible way to close it.
        /// </summary>
        private void btnOk_Click(object sender, System.EventArgs e)
        {
            Close();
        }


        /// <summary>
        /// This handler is wired to ValueChanged, not SelectedIndexChanged, because the combo
        /// allows typing. Any value that is not an int, such as null, leaves the display unchanged.
        /// </summary>
        private void cbJahreszahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The combo items are ints added in the constructor, so Value is cast back to int.
            if (cbJahreszahl.Value is int)
            {
                fillGUI((int)cbJahreszahl.Value);
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Owned components are released only on an explicit Dispose, not during finalization.
            // The base class is always called afterwards.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("", -1);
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
            this.naNettoversorgung = new Common_UI.Components.Input.CurrencyInput();
            this.naBruttoversorgung = new Common_UI.Components.Input.CurrencyInput();
            this.lblNettoversorgung = new Infragistics.Win.Misc.UltraLabel();
            this.lblBruttoversorgung = new Infragistics.Win.Misc.UltraLabel();
            this.naSteuern = new Common_UI.Components.Input.CurrencyInput();
            this.lblSteuern = new Infragistics.Win.Misc.UltraLabel();
            this.naSozialversicherung = new Common_UI.Components.Input.CurrencyInput();
            this.lblSozialversicherung = new Infragistics.Win.Misc.UltraLabel();
            this.lineSumme = new Infragistics.Win.Misc.UltraPanel();
            this.cbJahreszahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJahreszahl = new Infragistics.Win.Misc.UltraLabel();
            this.flexTabelle = new Common_UI.Components.Grids.MainGrid();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttoversorgung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuern)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSozialversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.flexTabelle)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(902, 32);
            this.lblTitel.Size = new System.Drawing.Size(138, 13);
            this.lblTitel.Text = "Details zur Nettoversorgung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(467, 392);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(200)))), ((int)(((byte)(214)))), ((int)(((byte)(225)))));
            this.btnOk.Location = new System.Drawing.Point(394, 392);
            this.btnOk.Size = new System.Drawing.Size(120, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // naNettoversorgung
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naNettoversorgung.Appearance = appearance1;
            this.naNettoversorgung.AutoSize = false;
            this.naNettoversorgung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettoversorgung.Location = new System.Drawing.Point(497, 354);
            this.naNettoversorgung.MaskInput = "{currency:-9.2}";
            this.naNettoversorgung.Name = "naNettoversorgung";
            this.naNettoversorgung.PromptChar = ' ';
            this.naNettoversorgung.ReadOnly = true;
            this.naNettoversorgung.Size = new System.Drawing.Size(100, 22);
            this.naNettoversorgung.TabIndex = 35;
            this.naNettoversorgung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettoversorgung.TabStop = false;
            // 
            // naBruttoversorgung
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naBruttoversorgung.Appearance = appearance2;
            this.naBruttoversorgung.AutoSize = false;
            this.naBruttoversorgung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBruttoversorgung.Location = new System.Drawing.Point(497, 254);
            this.naBruttoversorgung.MaskInput = "{currency:-9.2}";
            this.naBruttoversorgung.Name = "naBruttoversorgung";
            this.naBruttoversorgung.PromptChar = ' ';
            this.naBruttoversorgung.ReadOnly = true;
            this.naBruttoversorgung.Size = new System.Drawing.Size(100, 22);
            this.naBruttoversorgung.TabIndex = 34;
            this.naBruttoversorgung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBruttoversorgung.TabStop = false;
            // 
            // lblNettoversorgung
            // 
            this.lblNettoversorgung.Location = new System.Drawing.Point(0, 354);
            this.lblNettoversorgung.Name = "lblNettoversorgung";
            this.lblNettoversorgung.Size = new System.Drawing.Size(183, 23);
            this.lblNettoversorgung.TabIndex = 33;
            this.lblNettoversorgung.Text = "= Nettoversorgung p.M.";
            // 
            // lblBruttoversorgung
            // 
            this.lblBruttoversorgung.Location = new System.Drawing.Point(0, 254);
            this.lblBruttoversorgung.Name = "lblBruttoversorgung";
            this.lblBruttoversorgung.Size = new System.Drawing.Size(539, 23);
            this.lblBruttoversorgung.TabIndex = 32;
            this.lblBruttoversorgung.Text = "Bruttoversorgung p.M.";
            // 
            // naSteuern
            // 
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSteuern.Appearance = appearance3;
            this.naSteuern.AutoSize = false;
            this.naSteuern.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSteuern.Location = new System.Drawing.Point(497, 314);
            this.naSteuern.MaskInput = "{currency:-9.2}";
            this.naSteuern.Name = "naSteuern";
            this.naSteuern.PromptChar = ' ';
            this.naSteuern.ReadOnly = true;
            this.naSteuern.Size = new System.Drawing.Size(100, 22);
            this.naSteuern.TabIndex = 37;
            this.naSteuern.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuern.TabStop = false;
            // 
            // lblSteuern
            // 
            this.lblSteuern.Location = new System.Drawing.Point(0, 314);
            this.lblSteuern.Name = "lblSteuern";
            this.lblSteuern.Size = new System.Drawing.Size(183, 23);
            this.lblSteuern.TabIndex = 36;
            this.lblSteuern.Text = "abzgl. Steuern p.M. ";
            // 
            // naSozialversicherung
            // 
            appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.naSozialversicherung.Appearance = appearance4;
            this.naSozialversicherung.AutoSize = false;
            this.naSozialversicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSozialversicherung.Location = new System.Drawing.Point(497, 284);
            this.naSozialversicherung.MaskInput = "{currency:-9.2}";
            this.naSozialversicherung.Name = "naSozialversicherung";
            this.naSozialversicherung.PromptChar = ' ';
            this.naSozialversicherung.ReadOnly = true;
            this.naSozialversicherung.Size = new System.Drawing.Size(100, 22);
            this.naSozialversicherung.TabIndex = 39;
            this.naSozialversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSozialversicherung.TabStop = false;
            // 
            // lblSozialversicherung
            // 
            this.lblSozialversicherung.Location = new System.Drawing.Point(0, 284);
            this.lblSozialversicherung.Name = "lblSozialversicherung";
            this.lblSozialversicherung.Size = new System.Drawing.Size(183, 23);
            this.lblSozialversicherung.TabIndex = 38;
            this.lblSozialversicherung.Text = "abzgl. Sozialversicherung p.M.";
            // 
            // lineSumme
            // 
            this.lineSumme.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.lineSumme.Location = new System.Drawing.Point(3, 344);
            this.lineSumme.Name = "lineSumme";
            this.lineSumme.Size = new System.Drawing.Size(594, 1);
            this.lineSumme.TabIndex = 40;
            // 
            // cbJahreszahl
            // 
            this.cbJahreszahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbJahreszahl.Location = new System.Drawing.Point(788, 38);
            this.cbJahreszahl.Name = "cbJahreszahl";
            this.cbJahreszahl.Size = new System.Drawing.Size(77, 21);
            this.cbJahreszahl.TabIndex = 42;
            this.cbJahreszahl.ValueChanged += new System.EventHandler(this.cbJahreszahl_SelectedIndexChanged);
            // 
            // lblJahreszahl
            // 
            this.lblJahreszahl.Location = new System.Drawing.Point(689, 38);
            this.lblJahreszahl.Name = "lblJahreszahl";
            this.lblJahreszahl.Size = new System.Drawing.Size(93, 23);
            this.lblJahreszahl.TabIndex = 43;
            this.lblJahreszahl.Text = "Rentenjahr:";
            // 
            // flexTabelle
            // 
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.flexTabelle.DisplayLayout.Appearance = appearance5;
            ultraGridBand1.Expandable = false;
            appearance6.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Header.Appearance = appearance6;
            appearance7.BackColor = System.Drawing.Color.White;
            ultraGridBand1.Override.FixedRowAppearance = appearance7;
            this.flexTabelle.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.flexTabelle.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexTabelle.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            appearance8.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.EmptyRowSettings.CellAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.GroupByBox.Appearance = appearance9;
            appearance10.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexTabelle.DisplayLayout.GroupByBox.BandLabelAppearance = appearance10;
            this.flexTabelle.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.flexTabelle.DisplayLayout.GroupByBox.Hidden = true;
            appearance11.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance11.BackColor2 = System.Drawing.SystemColors.Control;
            appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance11.ForeColor = System.Drawing.SystemColors.GrayText;
            this.flexTabelle.DisplayLayout.GroupByBox.PromptAppearance = appearance11;
            this.flexTabelle.DisplayLayout.MaxColScrollRegions = 1;
            this.flexTabelle.DisplayLayout.MaxRowScrollRegions = 1;
            appearance12.BackColor = System.Drawing.SystemColors.Window;
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexTabelle.DisplayLayout.Override.ActiveCellAppearance = appearance12;
            appearance13.BackColor = System.Drawing.SystemColors.Window;
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            this.flexTabelle.DisplayLayout.Override.ActiveRowAppearance = appearance13;
            this.flexTabelle.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.flexTabelle.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.flexTabelle.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.flexTabelle.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.flexTabelle.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            this.flexTabelle.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.flexTabelle.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.flexTabelle.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.Override.CardAreaAppearance = appearance14;
            appearance15.BorderColor = System.Drawing.Color.Silver;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.flexTabelle.DisplayLayout.Override.CellAppearance = appearance15;
            this.flexTabelle.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.flexTabelle.DisplayLayout.Override.CellPadding = 0;
            appearance16.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.Override.FixedHeaderAppearance = appearance16;
            appearance17.BackColor = System.Drawing.Color.White;
            this.flexTabelle.DisplayLayout.Override.FixedRowAppearance = appearance17;
            this.flexTabelle.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None;
            appearance18.BackColor = System.Drawing.SystemColors.Control;
            appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance18.BorderColor = System.Drawing.SystemColors.Window;
            this.flexTabelle.DisplayLayout.Override.GroupByRowAppearance = appearance18;
            appearance19.TextHAlignAsString = "Left";
            this.flexTabelle.DisplayLayout.Override.HeaderAppearance = appearance19;
            this.flexTabelle.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.flexTabelle.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.flexTabelle.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always;
            appearance20.BackColor = System.Drawing.SystemColors.Window;
            appearance20.BorderColor = System.Drawing.Color.Silver;
            this.flexTabelle.DisplayLayout.Override.RowAppearance = appearance20;
            this.flexTabelle.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.flexTabelle.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed;
            this.flexTabelle.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexTabelle.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.flexTabelle.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None;
            appearance21.BackColor = System.Drawing.SystemColors.ControlLight;
            this.flexTabelle.DisplayLayout.Override.TemplateAddRowAppearance = appearance21;
            this.flexTabelle.DisplayLayout.Override.TipStyleScroll = Infragistics.Win.UltraWinGrid.TipStyle.Hide;
            this.flexTabelle.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.flexTabelle.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.flexTabelle.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.flexTabelle.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.flexTabelle.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            this.flexTabelle.Location = new System.Drawing.Point(0, 32);
            this.flexTabelle.Name = "flexTabelle";
            this.flexTabelle.ShowContextMenuExportToExcel = false;
            this.flexTabelle.ShowContextMenuExportToPdf = false;
            this.flexTabelle.Size = new System.Drawing.Size(685, 216);
            this.flexTabelle.TabIndex = 44;
            this.flexTabelle.Text = "mainGrid1";
            this.flexTabelle.UseOsThemes = Infragistics.Win.DefaultableBoolean.True;
            this.flexTabelle.UseOwnExport = false;
            // 
            // DetailNettoVersorgung
            // 
            this.ClientSize = new System.Drawing.Size(902, 421);
            this.Controls.Add(this.flexTabelle);
            this.Controls.Add(this.lblJahreszahl);
            this.Controls.Add(this.cbJahreszahl);
            this.Controls.Add(this.lineSumme);
            this.Controls.Add(this.naSozialversicherung);
            this.Controls.Add(this.lblSozialversicherung);
            this.Controls.Add(this.naSteuern);
            this.Controls.Add(this.lblSteuern);
            this.Controls.Add(this.naNettoversorgung);
            this.Controls.Add(this.naBruttoversorgung);
            this.Controls.Add(this.lblNettoversorgung);
            this.Controls.Add(this.lblBruttoversorgung);
            this.Name = "DetailNettoVersorgung";
            this.Titel = "Details zur Nettoversorgung";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.lblBruttoversorgung, 0);
            this.Controls.SetChildIndex(this.lblNettoversorgung, 0);
            this.Controls.SetChildIndex(this.naBruttoversorgung, 0);
            this.Controls.SetChildIndex(this.naNettoversorgung, 0);
            this.Controls.SetChildIndex(this.lblSteuern, 0);
            this.Controls.SetChildIndex(this.naSteuern, 0);
            this.Controls.SetChildIndex(this.lblSozialversicherung, 0);
            this.Controls.SetChildIndex(this.naSozialversicherung, 0);
            this.Controls.SetChildIndex(this.lineSumme, 0);
            this.Controls.SetChildIndex(this.cbJahreszahl, 0);
            this.Controls.SetChildIndex(this.lblJahreszahl, 0);
            this.Controls.SetChildIndex(this.flexTabelle, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttoversorgung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuern)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSozialversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.flexTabelle)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// The labels, currency fields, year combo and line are protected so derived dialogs can
        /// reach them.
        /// </summary>
        protected Infragistics.Win.Misc.UltraLabel lblNettoversorgung;
        protected Common_UI.Components.Input.CurrencyInput naNettoversorgung;
        protected Infragistics.Win.Misc.UltraLabel lblBruttoversorgung;
        protected Common_UI.Components.Input.CurrencyInput naBruttoversorgung;
        protected Infragistics.Win.Misc.UltraLabel lblSteuern;
        protected Common_UI.Components.Input.CurrencyInput naSteuern;
        protected Infragistics.Win.Misc.UltraLabel lblSozialversicherung;
        protected Common_UI.Components.Input.CurrencyInput naSozialversicherung;
        protected Infragistics.Win.Misc.UltraLabel lblJahreszahl;
        /// <summary>
        /// Holds boxed int years from the pension start year up to the death year, exclusive. The
        /// value handler relies on those int items.
        /// </summary>
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbJahreszahl;
        protected Infragistics.Win.Misc.UltraPanel lineSumme;
        /// <summary>
        /// The grid is private, so only this class's fillGridVersorgungswege passes data to it.
        /// </summary>
        private MainGrid flexTabelle;
    }
    #pragma warning restore 1591
}
