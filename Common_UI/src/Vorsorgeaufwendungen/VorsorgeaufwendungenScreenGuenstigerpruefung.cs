/*
 * A dialog that works out deductible provision expenses for one selected year under the rule sets
 * its list texts name as 2004, 2009 and from 2010, and shows them in detail and side panels. The
 * constructor stores the shared input object, fills the year box and calls fillGUI. fillGUI writes
 * the selected year into the input, builds a fresh output from it, rebuilds the rule-set selection
 * and passes input and output to every panel. Changing either combo box calls fillGUI again, with
 * the updating flag blocking nested calls. Printing passes the same input and the selected year to
 * a text generator and shows a preview.
 */
using System;
using Common_Base.Application;
using Common_Base_Calc.Types;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_Core.Util;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_Print;
using Common_Print.TextGenerators;
using Common_UI.ApplicationFrames;

namespace Common_UI.Vorsorgeaufwendungen
{
	public class VorsorgeaufwendungenScreenGuenstigerpruefung : UIDetailmasken
	{
        /// <summary>
        /// Keys of the rule-set selection: ALTESRECHT pairs with the 2004 text, AEG with 2009 and
        /// BEG with "ab 2010". fillAuswahlCombobox stores them as keys in cbAuswahl.
        /// </summary>
        private enum Auswahl { BEG, AEG, ALTESRECHT };

        /// <summary>
        /// Fixed at construction. Together with isSER it decides which rule sets are listed and
        /// which side panels are shown.
        /// </summary>
        readonly bool isVER;
        /// <summary>
        /// True only when the input's contribution type is ZUSAETZLICHE_SER_SPARLEISTUNG. It stays
        /// false otherwise, and also when the constructor returns early.
        /// </summary>
        readonly bool isSER;
        /// <summary>
        /// When false, the year box is hidden and calculateVorsorgeaufwendungen leaves the input's
        /// year and contribution as given.
        /// </summary>
        readonly bool showJahr;

        /// <summary>
        /// Shared with the caller. calculateVorsorgeaufwendungen writes the selected year and
        /// contribution into it, and printing reads it.
        /// </summary>
        private readonly Common_Core.Model.Adapter.Vorsorgeaufwendungen.InputVorsorgeaufwendungen inputVorsorgeaufwendungen;
        /// <summary>
        /// Optional per-year contributions. When null, the input's own contribution is used
        /// unchanged.
        /// </summary>
        private readonly IListJN<Common_Base_Calc.Types.Finance.Ansparphase> sparleistungBasisrente;

        /// <summary>
        /// Replaced by a new object on every fillGUI call, so it is not null after the first one.
        /// </summary>
        private Common_Core.Model.Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen outputVorsorgeaufwendungen;

        private Boolean updating = false;
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// isVER and showJahr stay fixed for the dialog's lifetime, and sparleistungBasisrente1 may
        /// be null. Once an application context exists, input1 must not be null, because its
        /// contribution type is read here.
        /// </summary>
        public VorsorgeaufwendungenScreenGuenstigerpruefung(Common_Core.Model.Adapter.Vorsorgeaufwendungen.InputVorsorgeaufwendungen input1, bool isVER, bool showJahr = true, IListJN<Common_Base_Calc.Types.Finance.Ansparphase> sparleistungBasisrente1 = null)
        {
            InitializeComponent();
            // Without an application context, for example in the designer, construction stops
            // after the layout, and no data is loaded.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            setVisualStyle();

            this.inputVorsorgeaufwendungen = input1;
            this.sparleistungBasisrente = sparleistungBasisrente1;

            this.isVER = isVER;
            this.showJahr = showJahr;
            if (input1.getVorsorgeaufwendungenBeitraege()== VorsorgeaufwendungenBeitraege.ZUSAETZLICHE_SER_SPARLEISTUNG)
            {
                this.isSER = true;
            }

            cbBetrachtungsjahr.Visible = showJahr;
            lblBetrachtungsjahr.Visible = showJahr;
            fillcbBetrachtungsjahr();
            // Selecting index 0 raises ValueChanged, so fillGUI runs once before isSER and the
            // panel visibility below are set. The explicit fillGUI call at the end repeats the
            // fill with the final state. If the year range is empty, this index is out of range.
            cbBetrachtungsjahr.SelectedIndex = 0;

            // Savings panels: the VER panel shows whenever isVER is set, and the SER panel only
            // for SER without VER. For example, SER with VER shows only the VER panel, and a case
            // with neither flag shows no savings panel.
            abzugVorsorgeaufwendungen_2009.Visible = !isVER;
            abzugVorsorgeaufwendungen_Ab2010.Visible = !isVER;
            steuerersparnis_VER.Visible = isVER;
            steuerersparnis_SER.Visible = isSER && ! isVER;
	        
	        fillGUI();
	        
        }



        /// <summary>
        /// Called once from the constructor. A second call would append the same years again,
        /// because the box is not cleared first.
        /// </summary>
        private void fillcbBetrachtungsjahr()
        {
            // Lists the years from the calculation date up to, but not including, the year of
            // death under the BASIS scenario. For example, 2024 and 2027 give 2024, 2025 and 2026.
            for (int i = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(); i < Kunde.getGrunddatenOutputs().getTodesDatum(VIPA.BASIS).getYear(); i++)
            {
                // Items are boxed ints, and getAktJahr casts Value back to int.
                cbBetrachtungsjahr.Items.Add(i);
            }
        }


        /// <summary>
        /// Public, so it can refresh the dialog from outside. The calculation must run first,
        /// because each setData call below receives the output it builds.
        /// </summary>
        public void fillGUI()
        {
            // Re-entrancy guard: setting cbAuswahl.Value inside fillAuswahlCombobox, and filling
            // the year box, raise ValueChanged, which calls fillGUI again. Without the flag the
            // dialog would recalculate recursively. The flag is not reset if a step throws, so
            // later refreshes would be skipped.
            if (updating)
                return;
            updating = true;
            calculateVorsorgeaufwendungen();

            fillAuswahlCombobox();

            // In the case that is neither SER nor VER, the panels are filled as for VER.
            if (isSER || isVER)
            {
                aeg1.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, isVER);
                altesRecht1.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, isVER, isSER);
                beg1.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, isVER);
            }
            else
            {
                aeg1.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, true);
                altesRecht1.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, true, false);
                beg1.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, true);
            }

            // Both deduction panels are filled whether or not they are visible, so a later
            // visibility change needs no refill.
            abzugVorsorgeaufwendungen_2009.setData(outputVorsorgeaufwendungen);
            abzugVorsorgeaufwendungen_Ab2010.setData(inputVorsorgeaufwendungen, outputVorsorgeaufwendungen, isSER);
        
            // One marginal tax rate as of today is used for both savings panels, whichever year is
            // selected.
            decimal grenzsteuersatzGesamtHeute = SteuerUtil.getGrenzsteuersatzGesamtHeute(Kunde);

            // Both savings panels receive the same output and rate, even when hidden.
            steuerersparnis_VER.setData(outputVorsorgeaufwendungen, grenzsteuersatzGesamtHeute);
            steuerersparnis_SER.setData(outputVorsorgeaufwendungen, grenzsteuersatzGesamtHeute);
            updating = false;
        }

        /// <summary>
        /// Prepares the shared input for the selected year, then builds the output from it.
        /// </summary>
        private void calculateVorsorgeaufwendungen()
        {
            if (showJahr)
            {
                int jahresZaehler = getAktJahr();
                if (sparleistungBasisrente != null)
                {
                    // Assumes sparleistungBasisrente has an entry for every listed year. A missing
                    // year would leave ansparphase without a value for the next call.
                    Ansparphase ansparphase = ListHelper.getJahresItem(sparleistungBasisrente, getAktJahr());

                    // Only the contribution of the selected year is used, as a one-year amount
                    // with no lump sum and no growth. This overwrites the shared input object, so
                    // the printout and later recalculations see the same values.
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setEinmalbeitrag(decimal.Zero);
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setBetragswert(ansparphase.getSparleistung());
                    inputVorsorgeaufwendungen.getSparleistungBasisrente().setSteigerung(decimal.Zero);
 
                }
                // The year is set after the contribution is written and before the output is
                // built, so the new output sees both.
                inputVorsorgeaufwendungen.setYear(jahresZaehler);
            }
            // The output is rebuilt from the input on every refresh, so it always reflects the
            // currently selected year.
            outputVorsorgeaufwendungen = new Common_Core.Model.Adapter.Vorsorgeaufwendungen.OutputVorsorgeaufwendungen(inputVorsorgeaufwendungen);
        
        }

        /// <summary>
        /// The list is rebuilt on every call, so its entries always follow isSER and isVER. Worked
        /// case: SER without VER, with a previous value of BEG, gives the entries 2004 and 2009,
        /// changes the selection to AEG and shows aeg1.
        /// </summary>
        private void fillAuswahlCombobox()
        {
            IListJN<KeyValuePairJN<System.Enum, string>> lst = new ListJN<KeyValuePairJN<Enum, string>>();
            // Keeps the user's current choice across refreshes and falls back to BEG on the first
            // fill. The choice is then corrected below so it always names an entry that is
            // actually in the list.
            Auswahl auswahl = Auswahl.BEG;
            if (cbAuswahl.Value != null)
            {
                auswahl = (Auswahl)cbAuswahl.Value;
            }
            // The 2004 entry is added first in every case, so it is always offered.
            lst.add(new KeyValuePairJN<System.Enum, string>(Auswahl.ALTESRECHT, "Vorsorgeaufwendungen nach Rechtslage 2004"));
                
            // Allowed entries: SER only offers 2004 and 2009; SER with VER adds "ab 2010"; VER
            // alone offers all three; neither offers 2004 and "ab 2010". These visibility settings
            // override the ones made in the constructor.
            if (isSER)
            {
                abzugVorsorgeaufwendungen_2009.Visible = true;
                abzugVorsorgeaufwendungen_Ab2010.Visible = false;
                lst.add(new KeyValuePairJN<System.Enum, string>(Auswahl.AEG, "Vorsorgeaufwendungen nach Rechtslage 2009"));
                if (isVER)
                {
                    lst.add(new KeyValuePairJN<System.Enum, string>(Auswahl.BEG, "Vorsorgeaufwendungen nach Rechtslage ab 2010"));
                }
                else
                {
                    // BEG is not offered to SER without VER, so a BEG choice is mapped to AEG.
                    if (auswahl == Auswahl.BEG)
                        auswahl = Auswahl.AEG;
                }
            }
            else
            {
                abzugVorsorgeaufwendungen_2009.Visible = false;
                abzugVorsorgeaufwendungen_Ab2010.Visible = !isVER;

                if (isVER)
                    lst.add(new KeyValuePairJN<System.Enum, string>(Auswahl.AEG, "Vorsorgeaufwendungen nach Rechtslage 2009"));
                lst.add(new KeyValuePairJN<System.Enum, string>(Auswahl.BEG, "Vorsorgeaufwendungen nach Rechtslage ab 2010"));
                if (!isVER && auswahl == Auswahl.AEG)
                    auswahl = Auswahl.BEG;
            }
            
            // DisplayMember and ValueMember name the pair's members, so the box shows the text and
            // its Value returns the enum key, which the cast near the top reads back on the next
            // call.
            cbAuswahl.DataSource = lst;
            cbAuswahl.DisplayMember = "Value";
            cbAuswahl.ValueMember = "Key";
            cbAuswahl.Value = auswahl;
            
            // Exactly one detail panel is visible. All three share the same location and size, so
            // the visible one fills that area alone.
            switch (auswahl)
            {
                case Auswahl.AEG:
                    beg1.Visible = false;
                    altesRecht1.Visible = false;
                    aeg1.Visible = true;
                    break;
                case Auswahl.BEG:
                    beg1.Visible = true;
                    altesRecht1.Visible = false;
                    aeg1.Visible = false;
                    break;
                case Auswahl.ALTESRECHT:
                    beg1.Visible = false;
                    altesRecht1.Visible = true;
                    aeg1.Visible = false;
                    break;
            }
        }
        /// <summary>
        /// Closes the dialog. The year and contribution that calculateVorsorgeaufwendungen wrote
        /// into the shared input stay there.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Designer-created controls. The three detail panels share one location and size, so only
        /// their visibility decides which one is shown.
        /// </summary>
        private Common_UI.Vorsorgeaufwendungen.CustomControls.AEG aeg1;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.AltesRecht altesRecht1;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.BEG beg1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbAuswahl;
        public Infragistics.Win.Misc.UltraLabel lblBetrachtungsjahr;
        public Infragistics.Win.UltraWinEditors.UltraComboEditor cbBetrachtungsjahr;
        public Common_UI.ButtonControls.PrintButton btnDrucken;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugVorsorgeaufwendungen_Ab2010 abzugVorsorgeaufwendungen_Ab2010;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugVorsorgeaufwendungen_2009 abzugVorsorgeaufwendungen_2009;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.Steuerersparnis_VER steuerersparnis_VER;
        private Common_UI.Vorsorgeaufwendungen.CustomControls.Steuerersparnis_SER steuerersparnis_SER;

        /// <summary>
        /// Unboxes the selected year. If nothing is selected, Value is null and the cast throws.
        /// </summary>
        private int getAktJahr()
        {
            return (int)cbBetrachtungsjahr.Value;
        }

        /// <summary>
        /// Wired to ValueChanged in InitializeComponent, despite its name, so typing a year into
        /// the editable box also triggers a refresh.
        /// </summary>
        private void cbBetrachtungsjahr_SelectedIndexChanged(object sender, EventArgs e)
        {
            fillGUI();
        }

        private void btnDrucken_Click(object sender, EventArgs e)
        {
            // Uses the year currently selected even when the year box is hidden; in that case it
            // is still the first listed year.
            TxTextGenVorsorgeaufwendungen txTextGen = new TxTextGenVorsorgeaufwendungen(inputVorsorgeaufwendungen, this.Titel, isSER, isVER, getAktJahr(), true, true);
            DokumentenAnsichtDOC dokumentenAnsicht = new DokumentenAnsichtDOC(this.Titel, txTextGen, true, false);
            // The file name is built from the client's surname and first name. Only
            // ZUSAETZLICHE_SPARLEISTUNG adds the "Sparleistung" suffix;
            // ZUSAETZLICHE_SER_SPARLEISTUNG does not.
            string name = string.Format("{0}_{1}Guenstigerpruefung{2}", Kunde.getInteressent().getName(), Kunde.getInteressent().getVorname(), inputVorsorgeaufwendungen.getVorsorgeaufwendungenBeitraege().Equals(VorsorgeaufwendungenBeitraege.ZUSAETZLICHE_SPARLEISTUNG) ? "Sparleistung" : string.Empty);
            // Example: surname A and first name B with ZUSAETZLICHE_SPARLEISTUNG give
            // "A_BGuenstigerpruefungSparleistung", and with any other contribution type
            // "A_BGuenstigerpruefung".
            dokumentenAnsicht.DocumentName = name;
            dokumentenAnsicht.ShowDialog(this);
        }

        /// <summary>
        /// Also wired to ValueChanged. Its own assignment of Value inside fillAuswahlCombobox
        /// reaches this handler while updating is set, so that call returns at once.
        /// </summary>
        private void cbAuswahl_SelectedIndexChanged(object sender, EventArgs e)
        {
            fillGUI();
        }
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
		{
			// The designer components are disposed only on an explicit Dispose call, not during
			// finalization.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}


		/// <summary>
		/// Required method for Designer support 
		/// </summary>
		private void InitializeComponent()
		{
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.cbBetrachtungsjahr = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblBetrachtungsjahr = new Infragistics.Win.Misc.UltraLabel();
            this.btnDrucken = new Common_UI.ButtonControls.PrintButton();
            this.aeg1 = new Common_UI.Vorsorgeaufwendungen.CustomControls.AEG();
            this.altesRecht1 = new Common_UI.Vorsorgeaufwendungen.CustomControls.AltesRecht();
            this.beg1 = new Common_UI.Vorsorgeaufwendungen.CustomControls.BEG();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbAuswahl = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.abzugVorsorgeaufwendungen_Ab2010 = new Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugVorsorgeaufwendungen_Ab2010();
            this.abzugVorsorgeaufwendungen_2009 = new Common_UI.Vorsorgeaufwendungen.CustomControls.AbzugVorsorgeaufwendungen_2009();
            this.steuerersparnis_VER = new Common_UI.Vorsorgeaufwendungen.CustomControls.Steuerersparnis_VER();
            this.steuerersparnis_SER = new Common_UI.Vorsorgeaufwendungen.CustomControls.Steuerersparnis_SER();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAuswahl)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(553, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(92, 14);
            this.lblTitel.Text = "Günstigerprüfung";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(286, 670);
            this.btnAbbrechen.Visible = false;
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(217, 672);
            this.btnOk.Size = new System.Drawing.Size(109, 25);
            this.btnOk.Text = "Schließen";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            //
            // cbBetrachtungsjahr
            //
            this.cbBetrachtungsjahr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbBetrachtungsjahr.Location = new System.Drawing.Point(458, 51);
            this.cbBetrachtungsjahr.Name = "cbBetrachtungsjahr";
            this.cbBetrachtungsjahr.Size = new System.Drawing.Size(77, 21);
            this.cbBetrachtungsjahr.TabIndex = 32;
            this.cbBetrachtungsjahr.ValueChanged += new System.EventHandler(this.cbBetrachtungsjahr_SelectedIndexChanged);
            // 
            // lblBetrachtungsjahr
            // 
            this.lblBetrachtungsjahr.Text = "Betrachtungsjahr";
            this.lblBetrachtungsjahr.Location = new System.Drawing.Point(297, 51);
            this.lblBetrachtungsjahr.Name = "lblBetrachtungsjahr";
            this.lblBetrachtungsjahr.Size = new System.Drawing.Size(143, 23);
            this.lblBetrachtungsjahr.TabIndex = 34;
            // 
            // btnDrucken
            // 
            appearance1.BackColor = System.Drawing.Color.Violet;
            appearance1.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Appearance = appearance1;
            this.btnDrucken.BackColorInternal = System.Drawing.Color.White;
            this.btnDrucken.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            this.btnDrucken.ForeColor = System.Drawing.Color.Violet;
            this.btnDrucken.Location = new System.Drawing.Point(102, 672);
            this.btnDrucken.Name = "btnDrucken";
            this.btnDrucken.Size = new System.Drawing.Size(109, 25);
            this.btnDrucken.TabIndex = 41;
            this.btnDrucken.TabStop = false;
            this.btnDrucken.Tag = "printButtonBig";
            this.btnDrucken.Text = "Drucken";
            this.btnDrucken.Click += new System.EventHandler(this.btnDrucken_Click);
            // 
            // aeg1
            // 
            this.aeg1.Location = new System.Drawing.Point(7, 84);
            this.aeg1.Margin = new System.Windows.Forms.Padding(0);
            this.aeg1.Name = "aeg1";
            this.aeg1.Size = new System.Drawing.Size(544, 583);
            this.aeg1.Style = null;
            this.aeg1.TabIndex = 42;
            this.aeg1.Tag = "transparent";
            // 
            // altesRecht1
            // 
            this.altesRecht1.Location = new System.Drawing.Point(7, 84);
            this.altesRecht1.Margin = new System.Windows.Forms.Padding(0);
            this.altesRecht1.Name = "altesRecht1";
            this.altesRecht1.Size = new System.Drawing.Size(544, 583);
            this.altesRecht1.Style = null;
            this.altesRecht1.TabIndex = 43;
            this.altesRecht1.Tag = "transparent";
            // 
            // beg1
            // 
            this.beg1.Location = new System.Drawing.Point(7, 84);
            this.beg1.Margin = new System.Windows.Forms.Padding(0);
            this.beg1.Name = "beg1";
            this.beg1.Size = new System.Drawing.Size(544, 583);
            this.beg1.Style = null;
            this.beg1.TabIndex = 44;
            this.beg1.Tag = "transparent";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(24, 51);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(135, 23);
            this.label2.TabIndex = 46;
            this.label2.Text = "Anzuzeigende Werte";
            this.label2.Visible = false;
            //
            // cbAuswahl
            //
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.cbAuswahl.Appearance = appearance2;
            this.cbAuswahl.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbAuswahl.Location = new System.Drawing.Point(172, 51);
            this.cbAuswahl.Name = "cbAuswahl";
            this.cbAuswahl.Size = new System.Drawing.Size(306, 21);
            this.cbAuswahl.TabIndex = 45;
            this.cbAuswahl.Visible = false;
            this.cbAuswahl.ValueChanged += new System.EventHandler(this.cbAuswahl_SelectedIndexChanged);
            // 
            // abzugVorsorgeaufwendungen_Ab2010
            // 
            this.abzugVorsorgeaufwendungen_Ab2010.Location = new System.Drawing.Point(551, 84);
            this.abzugVorsorgeaufwendungen_Ab2010.Margin = new System.Windows.Forms.Padding(0);
            this.abzugVorsorgeaufwendungen_Ab2010.Name = "abzugVorsorgeaufwendungen_Ab20101";
            this.abzugVorsorgeaufwendungen_Ab2010.Size = new System.Drawing.Size(463, 109);
            this.abzugVorsorgeaufwendungen_Ab2010.Style = null;
            this.abzugVorsorgeaufwendungen_Ab2010.TabIndex = 48;
            this.abzugVorsorgeaufwendungen_Ab2010.Tag = "transparent";
            // 
            // abzugVorsorgeaufwendungen_2009
            // 
            this.abzugVorsorgeaufwendungen_2009.Location = new System.Drawing.Point(551, 84);
            this.abzugVorsorgeaufwendungen_2009.Margin = new System.Windows.Forms.Padding(0);
            this.abzugVorsorgeaufwendungen_2009.Name = "abzugVorsorgeaufwendungen_20091";
            this.abzugVorsorgeaufwendungen_2009.Size = new System.Drawing.Size(463, 109);
            this.abzugVorsorgeaufwendungen_2009.Style = null;
            this.abzugVorsorgeaufwendungen_2009.TabIndex = 49;
            this.abzugVorsorgeaufwendungen_2009.Tag = "transparent";
            // 
            // steuerersparnis_VER
            // 
            this.steuerersparnis_VER.Location = new System.Drawing.Point(551, 84);
            this.steuerersparnis_VER.Margin = new System.Windows.Forms.Padding(0);
            this.steuerersparnis_VER.Name = "steuerersparnis_VER1";
            this.steuerersparnis_VER.Size = new System.Drawing.Size(463, 255);
            this.steuerersparnis_VER.Style = null;
            this.steuerersparnis_VER.TabIndex = 50;
            this.steuerersparnis_VER.Tag = "transparent";
            // 
            // steuerersparnis_SER
            // 
            this.steuerersparnis_SER.Location = new System.Drawing.Point(551, 84);
            this.steuerersparnis_SER.Margin = new System.Windows.Forms.Padding(0);
            this.steuerersparnis_SER.Name = "steuerersparnis_SER1";
            this.steuerersparnis_SER.Size = new System.Drawing.Size(463, 189);
            this.steuerersparnis_SER.Style = null;
            this.steuerersparnis_SER.TabIndex = 51;
            this.steuerersparnis_SER.Tag = "transparent";
            this.steuerersparnis_SER.Visible = false;
            // 
            // VorsorgeaufwendungenScreenGuenstigerpruefung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(553, 705);
            this.Controls.Add(this.steuerersparnis_SER);
            this.Controls.Add(this.steuerersparnis_VER);
            this.Controls.Add(this.abzugVorsorgeaufwendungen_2009);
            this.Controls.Add(this.abzugVorsorgeaufwendungen_Ab2010);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.beg1);
            this.Controls.Add(this.altesRecht1);
            this.Controls.Add(this.aeg1);
            this.Controls.Add(this.btnDrucken);
            this.Controls.Add(this.lblBetrachtungsjahr);
            this.Controls.Add(this.cbBetrachtungsjahr);
            this.Controls.Add(this.cbAuswahl);
            this.Name = "VorsorgeaufwendungenScreenNeu";
            this.Text = "Vorsorgeaufwendungen";
            this.Titel = "Günstigerprüfung";
            this.Controls.SetChildIndex(this.cbAuswahl, 0);
            this.Controls.SetChildIndex(this.cbBetrachtungsjahr, 0);
            this.Controls.SetChildIndex(this.lblBetrachtungsjahr, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.btnDrucken, 0);
            this.Controls.SetChildIndex(this.aeg1, 0);
            this.Controls.SetChildIndex(this.altesRecht1, 0);
            this.Controls.SetChildIndex(this.beg1, 0);
            this.Controls.SetChildIndex(this.label2, 0);
            this.Controls.SetChildIndex(this.abzugVorsorgeaufwendungen_Ab2010, 0);
            this.Controls.SetChildIndex(this.abzugVorsorgeaufwendungen_2009, 0);
            this.Controls.SetChildIndex(this.steuerersparnis_VER, 0);
            this.Controls.SetChildIndex(this.steuerersparnis_SER, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.cbBetrachtungsjahr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbAuswahl)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
	}
}
