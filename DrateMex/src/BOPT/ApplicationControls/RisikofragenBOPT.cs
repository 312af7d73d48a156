/*
 * Extends the inherited risk-question screen with a choice of four risk products, a desired
 * monthly total premium and an end age for the cover. DataUpdated reads the scenario and the
 * customer to decide which group boxes are shown and which product checkboxes are enabled. It also
 * clamps the stored premium and refills the end-age list, and the updating flag keeps the checkbox
 * handlers from writing back while it works. User edits flow the other way: a checkbox handler
 * first refreshes three pension figures from a GRV service call and then sets that product's
 * implementation in the scenario. The premium editor clamps and stores its value when it is
 * validated, and the combo box writes the end age to the customer's base data. validateControl
 * repeats the visibility rules of DataUpdated to report the page as invalid.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EvnoTo.BOPT.Model.Szenariodaten;
using DrateMex.BIO.ApplicationControls;
using ZaldeNor.GRV.Input;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using AppContextProvider = Common_Base.Application.AppContextProvider;
using Appearance = Infragistics.Win.Appearance;
using Enum = EvnoTo.BIO.Types.Enum;

namespace DrateMex.BOPT.ApplicationControls
{
    public class RisikofragenBOPT : Risikofragen
    {
        /// <summary>
        /// The three pension amounts are assigned only in aktualisiereRentenwerte and passed
        /// unchanged to every setzeUmsetzung call; until the first checkbox change they hold the
        /// decimal default of zero.
        /// </summary>
        private decimal rentenhoeheteilweiseBU;
        private decimal teilweiseErwerbsminderungsrente;
        private decimal volleErwerbsminderungsrente;
        /// <summary>
        /// True for the duration of DataUpdated; only the four checkbox handlers test it, while
        /// neBeitrag_Validated and the combo handler run regardless.
        /// </summary>
        private bool updating;
        private UltraGroupBox groupBox2;
        private UltraCheckEditor chkRLS;
        private UltraCheckEditor chkGFV;
        private UltraCheckEditor chkBUS;
        private UltraCheckEditor chkSKV;
        private UltraGroupBox groupBox3;
        private UltraLabel label10;
        private UltraLabel label11;
        /// <summary>
        /// Shows the desired monthly total premium: DataUpdated writes the clamped scenario value
        /// into it, and on Validated the user's entry is clamped and stored back.
        /// </summary>
        public CurrencyInput neBeitrag;
        public UltraPanel pnlRentenbeginn;
        protected InfoButton infoRentenbeginn;
        private UltraComboEditor cbRentenbeginn;
        private UltraLabel label12;
        #region "Aktionen"
        /// <summary>
        /// The hidden panels and the reset button belong to the base class; they are hidden after
        /// InitializeComponent, which has already repositioned some of them.
        /// </summary>
        public RisikofragenBOPT()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            pnlImmobilieAbbezahlt.Visible = false;
            panel1.Visible = false;
            panel3.Visible = false;
            panel5.Visible = false;
            panel6.Visible = false;
            btnAngabenZuruecksetzen.Visible = false;
            // The end-age panel is moved into the question flow panel, so it is laid out with the
            // risk questions and not at its designer position.
            flpRisikofragen.ClientArea.Controls.Add(pnlRentenbeginn);
        }

        public override void DataUpdated()
        {
            // DataUpdated sets checkboxes, the premium and the combo box, and their change events
            // can write back to the scenario. The flag stops a re-entrant call from rebuilding the
            // screen in the middle of that work.
            if (updating) return;
            updating = true;
            // The base refresh also runs under the flag, so a re-entrant DataUpdated call raised
            // from it returns at the check above.
            base.DataUpdated();
            // In this branch only the hint group is shown; the checkboxes, the premium and the
            // end-age list are not touched and keep whatever an earlier call put there.
            if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.Studenten ||
                Kunde.getInteressent().getAlter() <= 5)
            {
                groupBox1.Visible = false;
                groupBox2.Visible = false;
                groupBox3.Visible = true;
                lblHinweis.Visible = false;
            }
            else
            {
                groupBox1.Visible = true;
                groupBox2.Visible = true;
                groupBox3.Visible = false;

                // Entries 0, 2, 3 and 6 of the suitability list belong to SKV, GFV, BUS and RLS,
                // as the checks below show. Only when all four are Blackout is advice refused and
                // the product group disabled.
                if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) ==
                    Enum.Ampel.Grau
                    && getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) ==
                    Enum.Ampel.Grau
                    && getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) ==
                    Enum.Ampel.Grau
                    && getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) ==
                    Enum.Ampel.Grau)
                {
                    lblHinweis.Visible = true;
                    lblHinweis.Text = "Leider ist in Ihrem Fall (Alter, Beruf) die Umsetzung " +
                                      "keines der SyraNor Risikovorsorgeprodukte möglich, " +
                                      "eine weitere Beratung kann daher nicht durchgeführt werden.";
                    // The checkboxes and premium are not refreshed in this case, so values from an
                    // earlier call stay visible but locked.
                    groupBox2.Enabled = false;
                }
                else
                {
                    groupBox2.Enabled = true;

                    // Each checkbox is enabled or disabled again on every call, so a product
                    // becomes selectable as soon as its entry is no longer Grau. Example: entry 0
                    // Grau and the other three not Grau leaves SKV locked and BUS, GFV and RLS
                    // usable.
                    if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) ==
                        Enum.Ampel.Grau)
                    {
                        chkSKV.Enabled = false;
                    }
                    else
                    {
                        chkSKV.Enabled = true;
                    }

                    if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) ==
                        Enum.Ampel.Grau)
                    {
                        chkBUS.Enabled = false;
                    }
                    else
                    {
                        chkBUS.Enabled = true;
                    }

                    if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) ==
                        Enum.Ampel.Grau)
                    {
                        chkGFV.Enabled = false;
                    }
                    else
                    {
                        chkGFV.Enabled = true;
                    }

                    if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) ==
                        Enum.Ampel.Grau)
                    {
                        chkRLS.Enabled = false;
                    }
                    else
                    {
                        chkRLS.Enabled = true;
                    }

                    // Setting Checked can raise CheckedChanged. The handlers ignore it while the
                    // flag is set.
                    chkSKV.Checked = getSzenario().getSKV().isUmsetzen();
                    chkBUS.Checked = getSzenario().getBUS().isUmsetzen();
                    chkGFV.Checked = getSzenario().getGFV().isUmsetzen();
                    chkRLS.Checked = getSzenario().getRLS().isUmsetzen();

                    // The boxes above were set while the flag was on, so their handlers returned
                    // without calling setzeUmsetzung, and the scenario still holds the same
                    // choices.
                    decimal wunschbeitrag = ((BOPTSzenario)Kunde.getSzenario()).getWunschBeitrag();

                    if (getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet())
                    {
                        // A premium of zero counts as not yet chosen, and 300 is then used as the
                        // default. The default is only applied once every risk question is
                        // answered.
                        if (wunschbeitrag == 0m)
                        {
                            wunschbeitrag = 300m;
                            ((BOPTSzenario)Kunde.getSzenario()).setWunschBeitrag(wunschbeitrag);
                        }
                    }

                    // Trace with a minimum of 120 and a maximum of 900: a stored 0 becomes 300
                    // when all questions are answered and is kept; with unanswered questions the 0
                    // stays, is below 120 and becomes ceil(170 / 50) * 50 = 200.
                    decimal minimum = getSzenario().getSummeMindestBeitrag();
                    decimal maximum = getSzenario().getSummeMaximalBeitrag();

                    if (wunschbeitrag < minimum)
                    {
                        // Worked example: a minimum of 420 gives ceil(470 / 50) * 50 = 500. The
                        // result is always a multiple of 50 and always above the minimum, never
                        // equal to it. If the minimum is already a multiple of 50, it still moves
                        // up one step: 400 gives 450.
                        wunschbeitrag = Math.Ceiling((minimum + 50) / 50) * 50;
                        ((BOPTSzenario)Kunde.getSzenario()).setWunschBeitrag(wunschbeitrag);
                    }

                    // This runs after the minimum clamp, so the maximum wins when the two
                    // conflict. If the rounded-up minimum lands above the maximum, the stored
                    // premium becomes the maximum.
                    if (wunschbeitrag > maximum)
                    {
                        wunschbeitrag = maximum;
                        ((BOPTSzenario)Kunde.getSzenario()).setWunschBeitrag(maximum);
                    }

                    // This overrides the earlier groupBox2.Enabled = true. Products stay locked
                    // until every risk question is answered.
                    groupBox2.Enabled = getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet();
                    // The editor shows the same value as the scenario, because every change to
                    // wunschbeitrag above was also written back with setWunschBeitrag.
                    neBeitrag.Value = wunschbeitrag;
                }
                // This check sits outside the if/else above, so with unanswered questions its text
                // replaces the refusal text set earlier.
                if (!getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet())
                {
                    lblHinweis.Visible = true;
                    lblHinweis.Text = "Bitte geben Sie Ihre Berufsbezeichung an, damit eine Beratung durchgeführt werden kann.";
                }

                // The earliest end age is the program's minimum or the client's age next year by
                // calendar year, whichever is higher. For example, a calculation year of 2030 and
                // a birth year of 1990 give at least 41. If this value is above the program's
                // maximum, the list stays empty.
                int minimumAlter =
                    Math.Max(Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),
                             AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() -
                             Kunde.getInteressent().getGeburtsdatum().getYear() + 1);

                // The loop is inclusive at both ends: a minimum of 41 and a maximum of 45 add the
                // five ages 41 to 45.
                int maximumAlter = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
                cbRentenbeginn.Items.Clear();
                for (int i = minimumAlter; i <= maximumAlter; i++)
                {
                    cbRentenbeginn.Items.Add(i);
                }
                // The stored value may be absent from the list that was just filled. Setting Value
                // also raises ValueChanged, which writes the age back to Grunddaten.
                cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.BU);
            }

            // The flag is reset only here. An exception above would leave it set, and every later
            // DataUpdated call would then return early.
            updating = false;
        }

        /// <summary>
        /// Validity is derived from the scenario and customer data, not from the state of the
        /// controls, so it does not depend on DataUpdated having run.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            ValidationErgebnis result = new ValidationErgebnis();
            // The checks below can only turn the result invalid, never valid again. The error
            // message is always empty.
            result.setIsValid(getSzenario().getPunkteverteilung().getRisikofragen().alleFragenBeantwortet());

            // Same test as the branch in DataUpdated that shows only the hint group.
            if (Kunde.getInteressent().getBerufsgruppe() == Berufsgruppe.Studenten ||
                Kunde.getInteressent().getAlter() <= 5)
            {
                result.setIsValid(false);            
            }

            // Same test as the refusal case in DataUpdated; a single entry among 0, 2, 3 and 6
            // that is not Grau is enough to pass it.
            if (getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(3) == Enum.Ampel.Grau
                && getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(2) == Enum.Ampel.Grau
                && getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6) == Enum.Ampel.Grau
                && getSzenario().getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0) == Enum.Ampel.Grau)
            {
                result.setIsValid(false);                
            }

            result.setErrorMessage(string.Empty);
            return result;
        }
        /// <summary>
        /// Each handler marks the product as changed by the user before applying the new choice.
        /// The four handlers differ only in the product they act on.
        /// </summary>
        private void chkSKV_CheckedChanged(object sender, EventArgs e)
        {
            // Returns while DataUpdated copies isUmsetzen into the box, so restoring the stored
            // state does not mark the product as changed by the user or call setzeUmsetzung again.
            if (updating) return;
            aktualisiereRentenwerte();
            getSzenario().getSKV().setDefaultGeandert(true);
            getSzenario().getSKV().setzeUmsetzung(chkSKV.Checked, true, true,
                                                  volleErwerbsminderungsrente,
                                                  teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
        }

        private void chkBUS_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            aktualisiereRentenwerte();
            getSzenario().getBUS().setDefaultGeandert(true);
            getSzenario().getBUS().setzeUmsetzung(chkBUS.Checked, true, true,
                                                  volleErwerbsminderungsrente,
                                                  teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
        }

        private void chkGFV_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            aktualisiereRentenwerte();
            getSzenario().getGFV().setDefaultGeandert(true);
            getSzenario().getGFV().setzeUmsetzung(chkGFV.Checked, true, true,
                                                  volleErwerbsminderungsrente,
                                                  teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
        }

        private void chkRLS_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return;
            aktualisiereRentenwerte();
            getSzenario().getRLS().setDefaultGeandert(true);
            getSzenario().getRLS().setzeUmsetzung(chkRLS.Checked, true, true,
                                                  volleErwerbsminderungsrente,
                                                  teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
        }


        /// <summary>
        /// An out-of-range entry is clamped to the nearest limit after the message is shown. Unlike
        /// DataUpdated, this uses the exact minimum with no rounding to 50.
        /// </summary>
        private void neBeitrag_Validated(object sender, EventArgs e)
        {
            // The limits are read from the scenario on each validation, not cached from the last
            // DataUpdated call.
            decimal minimum = getSzenario().getSummeMindestBeitrag();
            decimal maximum = getSzenario().getSummeMaximalBeitrag();

            decimal value = neBeitrag.Value;
            // The minimum is checked first, so if it exceeds the maximum both messages appear and
            // the value ends at the maximum. Example: minimum 420, maximum 900, entry 300 gives
            // one message and 420.
            if (value < minimum)
            {
                CustomMessageBox frmMessageBox
                    = new CustomMessageBox("Der eingegebene Betrag unterschreitet die Summe der Mindestbeiträge.",
                                           "Hinweis");
                frmMessageBox.ShowDialog();
                value = minimum;
            }

            if (value > maximum)
            {
                CustomMessageBox frmMessageBox
                    = new CustomMessageBox(
                          "Der eingegebene Betrag überschreitet die Summe der höchstmöglichen Beiträge.", "Hinweis");
                frmMessageBox.ShowDialog();
                value = maximum;
            }

            // The value is written to both the editor and the scenario even when no limit was hit,
            // so a valid entry is stored as typed.
            neBeitrag.Value = value;
            ((BOPTSzenario)Kunde.getSzenario()).setWunschBeitrag(value);
        }

        #endregion

        /// <summary>
        /// Reads the three pension figures that every checkbox handler passes on, so each one
        /// uses the customer's current data.
        /// </summary>
        private void aktualisiereRentenwerte()
        {
            // Each call builds a new input for the customer with VIPA.BU and a new GRVService;
            // nothing is kept between clicks apart from the three figures.
            IInputGRV input = new InputGRV(Kunde, VIPA.BU);
            ZaldeNor.GRV.Output.IOutputGRV output = new GRVService(input).getOutputGRV();
            volleErwerbsminderungsrente = output.getVolleErwerbsminderungsrente();
            teilweiseErwerbsminderungsrente = output.getTeilweiseErwerbsminderungsrente();
            rentenhoeheteilweiseBU = output.getRentenhoeheteilweiseBU();
        }

        /// <summary>
        /// Wired to ValueChanged, not to a selection event, so it runs when the user picks or types
        /// a value and also when DataUpdated assigns Value. It writes to the customer's Grunddaten,
        /// while DataUpdated reads the age from getGrunddatenOutputs.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // With the editable DropDown style, Value can hold typed text or be empty, so only an
            // int is written back.
            if (cbRentenbeginn.Value is int)
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
        }

        private void infoRentenbeginn_Click(object sender, EventArgs e)
        {
            openInfoBox(@"InfoBioRenteneintrittsalter", "Renteneintrittsalter", "Renteneintrittsalter");
        }

        /// <summary>
        /// Besides building this class's controls, it resizes groupBox1 and moves panel5, panel6,
        /// lblHinweis and the reset button of the base class, which is why those base panels are
        /// suspended and resumed here as well. Each SetChildIndex(…, 0) call brings its control to
        /// the front, so the last one, pnlRentenbeginn, ends up topmost, until the constructor
        /// moves it into the question flow panel.
        /// </summary>
        private void InitializeComponent()
        {
            Appearance appearance1 = new Appearance();
            Appearance appearance2 = new Appearance();
            this.groupBox2 = new UltraGroupBox();
            this.label11 = new UltraLabel();
            this.neBeitrag = new CurrencyInput();
            this.chkRLS = new UltraCheckEditor();
            this.chkGFV = new UltraCheckEditor();
            this.chkBUS = new UltraCheckEditor();
            this.chkSKV = new UltraCheckEditor();
            this.groupBox3 = new UltraGroupBox();
            this.label10 = new UltraLabel();
            this.pnlRentenbeginn = new UltraPanel();
            this.infoRentenbeginn = new InfoButton();
            this.cbRentenbeginn = new UltraComboEditor();
            this.label12 = new UltraLabel();
            ((ISupportInitialize)(this.neKoerpergroesse)).BeginInit();
            ((ISupportInitialize)(this.neGewicht)).BeginInit();
            ((ISupportInitialize)(this.groupBox1)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.pnlImmobilieAbbezahlt.ClientArea.SuspendLayout();
            this.pnlImmobilieAbbezahlt.SuspendLayout();
            this.panel3.ClientArea.SuspendLayout();
            this.panel3.SuspendLayout();
            this.pnlRaucher.ClientArea.SuspendLayout();
            this.pnlRaucher.SuspendLayout();
            this.panel1.SuspendLayout();
            this.pnlMotorCyclist.ClientArea.SuspendLayout();
            this.pnlMotorCyclist.SuspendLayout();
            this.flpRisikofragen.ClientArea.SuspendLayout();
            this.flpRisikofragen.SuspendLayout();
            this.pnlBeruf.ClientArea.SuspendLayout();
            this.pnlBeruf.SuspendLayout();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            this.pnlAnschluss.ClientArea.SuspendLayout();
            this.pnlAnschluss.SuspendLayout();
            this.pnlBuero.ClientArea.SuspendLayout();
            this.pnlBuero.SuspendLayout();
            ((ISupportInitialize)(this.groupBox2)).BeginInit();
            this.groupBox2.SuspendLayout();
            ((ISupportInitialize)(this.neBeitrag)).BeginInit();
            ((ISupportInitialize)(this.chkRLS)).BeginInit();
            ((ISupportInitialize)(this.chkGFV)).BeginInit();
            ((ISupportInitialize)(this.chkBUS)).BeginInit();
            ((ISupportInitialize)(this.chkSKV)).BeginInit();
            ((ISupportInitialize)(this.groupBox3)).BeginInit();
            this.groupBox3.SuspendLayout();
            this.pnlRentenbeginn.ClientArea.SuspendLayout();
            this.pnlRentenbeginn.SuspendLayout();
            ((ISupportInitialize)(this.cbRentenbeginn)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Size = new Size(799, 242);
            // 
            // panel5
            // 
            this.panel5.Location = new Point(0, 207);
            // 
            // panel6
            // 
            this.panel6.Location = new Point(0, 233);
            // 
            // btnAngabenZuruecksetzen
            // 
            this.btnAngabenZuruecksetzen.Location = new Point(12, 447);
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new Point(9, 422);
            this.lblHinweis.Text = "Bitte geben Sie Ihre Berufsbezeichung an, damit eine Beratung durchgeführt werden kann.";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.label11);
            this.groupBox2.Controls.Add(this.neBeitrag);
            this.groupBox2.Controls.Add(this.chkRLS);
            this.groupBox2.Controls.Add(this.chkGFV);
            this.groupBox2.Controls.Add(this.chkBUS);
            this.groupBox2.Controls.Add(this.chkSKV);
            this.groupBox2.Location = new Point(12, 261);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new Size(799, 155);
            this.groupBox2.TabIndex = 50;
            this.groupBox2.Text = "Gewünschte Risikovorsorgeprodukte";
            // 
            // label11
            // 
            this.label11.Location = new Point(11, 125);
            this.label11.Name = "label11";
            this.label11.Size = new Size(441, 22);
            this.label11.TabIndex = 42;
            this.label11.Text = "Wie hoch soll der gewünschte monatliche Gesamtbeitrag sein?";
            // 
            // neBeitrag
            // 
            appearance1.TextTrimming = TextTrimming.None;
            this.neBeitrag.Appearance = appearance1;
            this.neBeitrag.AutoSize = false;
            this.neBeitrag.Location = new Point(499, 125);
            this.neBeitrag.Name = "neBeitrag";
            this.neBeitrag.PromptChar = ' ';
            this.neBeitrag.Size = new Size(95, 22);
            this.neBeitrag.TabIndex = 5;
            this.neBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBeitrag.Validated += new EventHandler(this.neBeitrag_Validated);
            // 
            // chkRLS
            // 
            this.chkRLS.CheckAlign = ContentAlignment.MiddleRight;
            this.chkRLS.Location = new Point(11, 99);
            this.chkRLS.Name = "chkRLS";
            this.chkRLS.Size = new Size(502, 22);
            this.chkRLS.TabIndex = 4;
            this.chkRLS.Text = "RISIKOLEBEN";
            this.chkRLS.CheckedChanged += new EventHandler(this.chkRLS_CheckedChanged);
            // 
            // chkGFV
            // 
            this.chkGFV.CheckAlign = ContentAlignment.MiddleRight;
            this.chkGFV.Location = new Point(11, 73);
            this.chkGFV.Name = "chkGFV";
            this.chkGFV.Size = new Size(502, 22);
            this.chkGFV.TabIndex = 3;
            this.chkGFV.Text = "Grundfähigkeitsversicherung/Premium Grundfähigkeitsschutz";
            this.chkGFV.CheckedChanged += new EventHandler(this.chkGFV_CheckedChanged);
            // 
            // chkBUS
            // 
            this.chkBUS.CheckAlign = ContentAlignment.MiddleRight;
            this.chkBUS.Location = new Point(11, 47);
            this.chkBUS.Name = "chkBUS";
            this.chkBUS.Size = new Size(502, 22);
            this.chkBUS.TabIndex = 2;
            this.chkBUS.Text = "Berufsunfähigkeitsschutz";
            this.chkBUS.CheckedChanged += new EventHandler(this.chkBUS_CheckedChanged);
            // 
            // chkSKV
            // 
            this.chkSKV.CheckAlign = ContentAlignment.MiddleRight;
            this.chkSKV.Location = new Point(11, 21);
            this.chkSKV.Name = "chkSKV";
            this.chkSKV.Size = new Size(502, 22);
            this.chkSKV.TabIndex = 1;
            this.chkSKV.Text = "Schwere Krankheiten Vorsorge";
            this.chkSKV.CheckedChanged += new EventHandler(this.chkSKV_CheckedChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label10);
            this.groupBox3.Location = new Point(12, 12);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new Size(799, 100);
            this.groupBox3.TabIndex = 51;
            this.groupBox3.Text = "Hinweis";
            // 
            // label10
            // 
            this.label10.Location = new Point(8, 25);
            this.label10.Name = "label10";
            this.label10.Size = new Size(781, 50);
            this.label10.TabIndex = 0;
            this.label10.Text = "Eine weitere Beratung ist aufgrund Ihrer Berufsgruppe bzw. Ihres Alters nicht möglich.";
            // 
            // pnlRentenbeginn
            // 
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.infoRentenbeginn);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.cbRentenbeginn);
            this.pnlRentenbeginn.ClientArea.Controls.Add(this.label12);
            this.pnlRentenbeginn.Location = new Point(12, 586);
            this.pnlRentenbeginn.Name = "pnlRentenbeginn";
            this.pnlRentenbeginn.Size = new Size(785, 23);
            this.pnlRentenbeginn.TabIndex = 53;
            // 
            // infoRentenbeginn
            // 
            appearance2.BackColor = Color.Red;
            appearance2.ForeColor = Color.Red;
            this.infoRentenbeginn.Appearance = appearance2;
            this.infoRentenbeginn.BackColorInternal = Color.Red;
            this.infoRentenbeginn.ForeColor = Color.Red;
            this.infoRentenbeginn.Location = new Point(759, 0);
            this.infoRentenbeginn.Margin = new Padding(0);
            this.infoRentenbeginn.Name = "infoRentenbeginn";
            this.infoRentenbeginn.Size = new Size(22, 22);
            this.infoRentenbeginn.TabIndex = 401;
            this.infoRentenbeginn.TabStop = false;
            this.infoRentenbeginn.Tag = "infoButton";
            this.infoRentenbeginn.Click += new EventHandler(this.infoRentenbeginn_Click);
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = DropDownStyle.DropDown;
            this.cbRentenbeginn.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbRentenbeginn.Location = new Point(491, 0);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new Size(95, 21);
            this.cbRentenbeginn.TabIndex = 400;
            this.cbRentenbeginn.ValueChanged += new EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // label12
            // 
            this.label12.Location = new Point(0, 0);
            this.label12.Name = "label12";
            this.label12.Size = new Size(441, 22);
            this.label12.TabIndex = 40;
            this.label12.Text = "Bis zu welchem Alter möchten Sie die Absicherung?";
            // 
            // RisikofragenBOPT
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.pnlRentenbeginn);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Name = "RisikofragenBOPT";
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.Controls.SetChildIndex(this.btnAngabenZuruecksetzen, 0);
            this.Controls.SetChildIndex(this.lblHinweis, 0);
            this.Controls.SetChildIndex(this.groupBox2, 0);
            this.Controls.SetChildIndex(this.groupBox3, 0);
            this.Controls.SetChildIndex(this.pnlRentenbeginn, 0);
            ((ISupportInitialize)(this.neKoerpergroesse)).EndInit();
            ((ISupportInitialize)(this.neGewicht)).EndInit();
            ((ISupportInitialize)(this.groupBox1)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.pnlImmobilieAbbezahlt.ClientArea.ResumeLayout(false);
            this.pnlImmobilieAbbezahlt.ClientArea.PerformLayout();
            this.pnlImmobilieAbbezahlt.ResumeLayout(false);
            this.panel3.ClientArea.ResumeLayout(false);
            this.panel3.ClientArea.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.pnlRaucher.ClientArea.ResumeLayout(false);
            this.pnlRaucher.ClientArea.PerformLayout();
            this.pnlRaucher.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.pnlMotorCyclist.ClientArea.ResumeLayout(false);
            this.pnlMotorCyclist.ClientArea.PerformLayout();
            this.pnlMotorCyclist.ResumeLayout(false);
            this.flpRisikofragen.ClientArea.ResumeLayout(false);
            this.flpRisikofragen.ResumeLayout(false);
            this.pnlBeruf.ClientArea.ResumeLayout(false);
            this.pnlBeruf.ClientArea.PerformLayout();
            this.pnlBeruf.ResumeLayout(false);
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.pnlAnschluss.ClientArea.ResumeLayout(false);
            this.pnlAnschluss.ClientArea.PerformLayout();
            this.pnlAnschluss.ResumeLayout(false);
            this.pnlBuero.ClientArea.ResumeLayout(false);
            this.pnlBuero.ClientArea.PerformLayout();
            this.pnlBuero.ResumeLayout(false);
            ((ISupportInitialize)(this.groupBox2)).EndInit();
            this.groupBox2.ResumeLayout(false);
            ((ISupportInitialize)(this.neBeitrag)).EndInit();
            ((ISupportInitialize)(this.chkRLS)).EndInit();
            ((ISupportInitialize)(this.chkGFV)).EndInit();
            ((ISupportInitialize)(this.chkBUS)).EndInit();
            ((ISupportInitialize)(this.chkSKV)).EndInit();
            ((ISupportInitialize)(this.groupBox3)).EndInit();
            this.groupBox3.ResumeLayout(false);
            this.pnlRentenbeginn.ClientArea.ResumeLayout(false);
            this.pnlRentenbeginn.ClientArea.PerformLayout();
            this.pnlRentenbeginn.ResumeLayout(false);
            ((ISupportInitialize)(this.cbRentenbeginn)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
