/*
 * Shows and edits the retirement need of the current customer's scenario, with a chart of the
 * result. fillGUI reads the scenario's Rentenbedarf, the program's age limits, the net income and
 * the grunddaten outputs, then writes them into the controls and the chart. Each event handler
 * either writes one user change into the model or opens a modal dialog, and then calls fillGUI to
 * redraw everything from the model. Amounts are monthly on screen and yearly in the model, so
 * values are divided or multiplied by 12 at every crossing. The updating flag and the cached
 * szenario are shared by all handlers, and fillGUI must run first to set szenario.
 */
namespace Tool_UI.BRINONO.ApplicationControls
{
    using System;

    using ChartingFactory.Interfaces.InputInterfaces;
    using Common_Base;
    using Common_Base.Application;
    using Common_Base_Calc.Types.Enums;
    using Common_Core.Model.SzenarioDaten;
    using Common_Core.Module;
    using Common_UI.ApplicationFrames;
    using Common_UI.ApplicationFrames.Zusatzinformationen;
    using Common_UI.ApplicationImplementation.Base;
    using Tool_UI.BRINONO.ApplicationFrames;

    /// <summary>
    /// Beschreibung für Rentenbedarf.
    /// </summary>
    public class Rentenbedarf : UIBasis
    {
        /// <summary>
        /// True while fillGUI writes to the controls. The handlers check it so that changes made by
        /// the code are not written back into the model as user input.
        /// </summary>
        private bool updating;

        /// <summary>
        /// Set again on every fillGUI call. The handlers write the user's changes through this
        /// field, so it is null until fillGUI (usually through DataUpdated) has run once.
        /// </summary>
        private Szenario szenario;

        #region Wizard-Controls

        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private Infragistics.Win.Misc.UltraGroupBox grpRentenbedarfErmittlung;

        private Infragistics.Win.Misc.UltraGroupBox grpChart;

        private Common_UI.ButtonControls.CalcButton btnLebenserwartung;

        /// <summary>
        /// Holds the selectable start ages as int items. Its ValueChanged event is wired to
        /// cbRentenbeginn_SelectedIndexChanged.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;

        private Common_UI.ButtonControls.CalcButton btnRentenbedarfDetail;

        private Infragistics.Win.Misc.UltraLabel Label2;

        private Infragistics.Win.Misc.UltraLabel label1;

        /// <summary>
        /// Shows the monthly need in today's money. It is editable only in euro mode while the
        /// detailed calculation is switched off.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neRentenbedarfHeutigeKaufkraft;

        private Common_UI.Components.Input.CurrencyInput neNettoeinkommenMonat;

        private Infragistics.Win.Misc.UltraLabel lblInflation;

        /// <summary>
        /// Read-only from the designer on. It shows the monthly need at retirement, which the model
        /// derives from today's need and the inflation rate.
        /// </summary>
        private Common_UI.Components.Input.CurrencyInput neRentenbedarfzuRuhestandsbeginn;

        private Infragistics.Win.Misc.UltraLabel lblRentenbedarfzuRuhestandsbeginn;

        /// <summary>
        /// Holds the inflation rate as a fraction. setInflationProJahr limits it to the range 0 to
        /// 0.07.
        /// </summary>
        private Common_UI.Components.Input.PercentageInput neInflationProJahr;

        private Common_UI.Components.Input.PercentageInput neRentenbedarfInProzent;

        private Common_UI.ButtonControls.InfoButton btnDetailInfoInflation;

        /// <summary>
        /// fillGUI fetches the IChartRentenbedarf chart from this container on every refill.
        /// </summary>
        private Common_UI.Components.Charting.ChartingContainer chartingContainer1;

        private System.Windows.Forms.RadioButton rdbRentenbedarfInEuro;

        /// <summary>
        /// Both radio buttons sit in the same group box, so checking one unchecks the other. Only
        /// this button has a CheckedChanged handler, and that handler also covers a switch to euro.
        /// </summary>
        private System.Windows.Forms.RadioButton rdbRentenbedarfInProzent;
        /// <summary>
        /// Visible only in euro mode, because detailed calculation applies only to a euro amount.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkRentenbedarfDetailliert;

        #endregion

        #region Konstruktoren

        /// <summary>
        /// StandardKonstruktor, wird für den Designer benötigt.
        /// </summary>
        public Rentenbedarf()
        {
            // Dieser Aufruf ist für den Windows Form-Designer erforderlich.
            this.InitializeComponent();

            // The visual style and key handling are set up after InitializeComponent, so they
            // apply to controls that already exist.
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        #endregion

        #region ApplicationImplementation.Base.ControlINF Member

        /// <summary>
        /// Informiert das abgeleitete UIControl, das neue Kindsobjekte verfügbar sind
        /// und aktualisiert sich im Idealfall.
        /// </summary>
        public override void DataUpdated()
        {
            // Any data notification rebuilds the whole screen. No field is updated on its own.
            this.fillGUI();
        }

        /// <summary>
        /// Füllt die Oberfläche mit Daten.
        /// </summary>
        public void fillGUI()
        {
            // fillGUI writes control values, and those writes raise Validated, CheckedChanged and
            // ValueChanged handlers that call back into fillGUI. The updating flag breaks that
            // loop, so a call made during a refill returns at once without doing anything.
            if (this.updating)
            {
                return;
            }

            this.updating = true;

            // The scenario is read fresh on every refill, so the handlers always write into the
            // scenario that is currently displayed.
            this.szenario = (Szenario) this.Kunde.getSzenario();
            Common_Core.Model.SzenarioDaten.Rentenbedarf rb = this.szenario.getRentenbedarf();

            // The earliest selectable age is the program minimum, raised to the customer's age by
            // calendar year plus one. For example, with a program minimum of 60, a calculation
            // year of 2030 and a birth year of 1968, the result is Max(60, 63) = 63.
            int ruhestandMin = Math.Max(this.Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - this.Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
            // Upper limit of the list, which includes this value. It comes straight from the
            // current program.
            int ruhestandMax = this.Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            // The list is cleared first so that repeated refills do not add the ages a second
            // time.
            this.cbRentenbeginn.Items.Clear();

            // If ruhestandMin is greater than ruhestandMax, the loop adds nothing and the combo
            // box stays empty.
            for (int i = ruhestandMin; i <= ruhestandMax; i++)
            {
                this.cbRentenbeginn.Items.Add(i);
            }

            // The combo box shows the start age from the grunddaten outputs, not the value just
            // typed. Because this assignment raises ValueChanged, the updating flag has to be set
            // before it runs.
            this.cbRentenbeginn.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Versorgungsindividuell);

            // This is the yearly net income. The same value feeds both the field and the chart,
            // each divided by 12.
            decimal netto = ModulEinkommen.getNettoEinkommen(this.Kunde);
            // getNettoEinkommen returns a yearly amount. Every amount on this screen is monthly,
            // so it is divided by 12; for example 48000 / 12 = 4000.
            this.neNettoeinkommenMonat.Value = netto / 12;

            this.neRentenbedarfHeutigeKaufkraft.Value = rb.getRentenbedarfHeuteProJahr() / 12;
            this.neInflationProJahr.Value = rb.getInflation();
            // The model computes and stores a yearly figure for the need at retirement. It is
            // shown here as a monthly amount.
            this.neRentenbedarfzuRuhestandsbeginn.Value = rb.getRentenbedarfZuRentenbeginnProJahr() / 12;

            // The label shows the calendar year in which retirement starts. For example, a start
            // date in 2041 produces "(2041):".
            this.lblRentenbedarfzuRuhestandsbeginn.Text = "Ihr monatlicher Rentenbedarf zu Rentenbeginn (" + this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Versorgungsindividuell).getYear() + "):";

            // Shown in every mode. It is editable only in percent mode, as set further below.
            this.neRentenbedarfInProzent.Value = rb.getRentenbedarfInProzent();

            // Checking a button raises rdbRentenbedarfInProzent_CheckedChanged. Because updating
            // is true here, that handler skips the model write.
            this.rdbRentenbedarfInProzent.Checked = rb.isIstRentenbedarfInProzent();
            this.rdbRentenbedarfInEuro.Checked = !rb.isIstRentenbedarfInProzent();

            // In percent mode the euro amount is derived and locked. In euro mode it is locked
            // only while the detailed calculation supplies it. The percent field is editable only
            // in percent mode.
            if (rb.isIstRentenbedarfInProzent())
            {
                this.neRentenbedarfHeutigeKaufkraft.ReadOnly = true;
                this.neRentenbedarfInProzent.ReadOnly = false;

                this.chkRentenbedarfDetailliert.Visible = false;
            }
            else
            {
                this.neRentenbedarfHeutigeKaufkraft.ReadOnly = rb.isRentenbedarfDetailliert();
                this.neRentenbedarfInProzent.ReadOnly = true;

                this.chkRentenbedarfDetailliert.Visible = true;
            }

            // Read-only fields are also taken out of the tab order, so keyboard focus skips them.
            this.neRentenbedarfHeutigeKaufkraft.TabStop = !this.neRentenbedarfHeutigeKaufkraft.ReadOnly;
            this.neRentenbedarfInProzent.TabStop = !this.neRentenbedarfInProzent.ReadOnly;

            this.chkRentenbedarfDetailliert.Checked = rb.isRentenbedarfDetailliert();
            // The button that reopens the detail dialog is shown only while the detailed
            // calculation is active.
            this.btnRentenbedarfDetail.Visible = rb.isRentenbedarfDetailliert();

            IChartRentenbedarf chart = this.chartingContainer1.getChart<IChartRentenbedarf>();
            // The chart gets the same monthly values that are shown in the fields, together with
            // the calculation date and the year retirement starts.
            chart.setData(netto / 12, rb.getRentenbedarfHeuteProJahr() / 12, rb.getRentenbedarfZuRentenbeginnProJahr() / 12, AppContextProvider.getApplicationContext().getBerechnungsdatum(), this.Kunde.getGrunddatenOutputs().getRentenbeginnDatum(VIPA.Versorgungsindividuell).getYear());

            // Runs while updating is still true, so any control events this call raises are
            // ignored.
            this.checkValidation();

            // The flag is cleared only after every control write above has finished, so all
            // handlers they triggered have already returned early.
            this.updating = false;
        }

        #endregion

        #region ApplicationImplementation.Base.ValidationObjektINF Member

        /// <summary>
        /// Wird für die Maske verwendet, um Pflichtfelder zu testen.
        /// </summary>
        /// <returns>Gibt Wert für Validierung zurück</returns>
        public override ValidationErgebnis validateControl()
        {
            // The ValidationErgebnis is built without arguments, and this control adds no checks
            // of its own.
            return new ValidationErgebnis();
        }
        #endregion

        #region UI-Events
        private void neRentenbedarfHeutigeKaufkraft_Validated(object sender, EventArgs e)
        {
            // The field holds a monthly amount and the model stores a yearly one, so the value is
            // multiplied by 12; for example 2500 becomes 30000. This handler does not check
            // updating, so it also runs when fillGUI writes to the field.
            this.szenario.getRentenbedarf().setRentenbedarfHeuteProJahr(this.neRentenbedarfHeutigeKaufkraft.Value * 12);
        }

        /// <summary>
        /// The value entered by the user goes through the range check in setInflationProJahr.
        /// Refill writes are skipped.
        /// </summary>
        private void neInflationProJahr_Validated(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.setInflationProJahr((decimal)this.neInflationProJahr.Value);
            }
        }

        /// <summary>
        /// Inflation is a fraction, so 0.07 means 7 %. Values outside 0 to 0.07 produce a notice,
        /// and the nearest limit is stored in their place. For example, 0.09 is stored as 0.07 and
        /// -0.01 is stored as 0.
        /// </summary>
        private void setInflationProJahr(decimal value)
        {
            // Both limits are inclusive, so 0 and 0.07 are stored unchanged.
            if (value < 0)
            {
                CustomMessageBox box = new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis");
                // The notice is modal. The clamped value is stored only after the user closes it.
                box.ShowDialog();

                this.szenario.getRentenbedarf().setInflation(0);
            }
            else if (value > (decimal) 0.07)
            {
                CustomMessageBox box = new CustomMessageBox("Bitte geben Sie eine Inflationsrate von 0% bis 7% vor.", "Hinweis");
                box.ShowDialog();

                this.szenario.getRentenbedarf().setInflation((decimal) 0.07);
            }
            else
            {
                this.szenario.getRentenbedarf().setInflation(value);
            }

            // The refill shows the stored value, which may have been clamped, and recalculates the
            // need at retirement from it.
            this.fillGUI();
        }

        private void btnLebenserwartung_Click(object sender, EventArgs e)
        {
            ErfassungLebenserwartung erfassungLebenserwartung = new ErfassungLebenserwartung(true);
            erfassungLebenserwartung.ShowDialog();

            // Closing the dialog may change data this screen depends on, so the whole screen is
            // reloaded afterwards.
            this.fillGUI();
        }

        /// <summary>
        /// Handles ValueChanged, despite its name. It runs for every change of the value, including
        /// changes made from the keyboard.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // fillGUI clears and refills the list and sets the value; those changes are ignored.
            if (this.updating)
            {
                return;
            }
            Common_Base_Calc.Types.Personendaten.Interfaces.IGrunddaten personGD = this.Kunde.getInteressent().getGrunddaten();
            // The items are the ints added in fillGUI, so the cast unboxes the selected age.
            personGD.setRentenbeginnAlter((int)this.cbRentenbeginn.Value);

            // The spouse's start age follows the customer's age only as long as the spouse's own
            // start age has not been changed.
            if (this.Kunde.isVerheiratet() && !this.Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
            {
                // The value written to the spouse is taken from the outputs after the customer's
                // age has been set, not taken directly from the combo box.
                this.Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.Versorgungsindividuell));
            }

            this.fillGUI();
        }

        private void btnRentenbedarfDetail_Click(object sender, EventArgs e)
        {
            RentenbedarfDetail rentenbedarfDetail = new RentenbedarfDetail();
            rentenbedarfDetail.ShowDialog();

            // After the detail dialog closes, the screen is refilled so it shows the amounts the
            // dialog may have written.
            this.fillGUI();
        }

        private void neRentenbedarfInProzent_Validated(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.setRentenbedarfInProzent((decimal)this.neRentenbedarfInProzent.Value);
            }
        }

        /// <summary>
        /// Unlike setInflationProJahr, this method stores the percentage exactly as entered and
        /// then refills the screen.
        /// </summary>
        private void setRentenbedarfInProzent(decimal value)
        {
            this.szenario.getRentenbedarf().setRentenbedarfInProzent(value);

            this.fillGUI();
        }

        /// <summary>
        /// Only shows information. No refill follows, because this handler changes nothing in the
        /// model.
        /// </summary>
        private void btnDetailInfoInflation_Click(object sender, EventArgs e)
        {
            var infoInflation = new DetailInfoInflation();
            infoInflation.ShowDialog();
        }

        /// <summary>
        /// A switch to euro also arrives here: unchecking this button raises the event with Checked
        /// false, and the model is then set to euro mode.
        /// </summary>
        private void rdbRentenbedarfInProzent_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating == false)
            {
                this.szenario.getRentenbedarf().setIstRentenbedarfInProzent(this.rdbRentenbedarfInProzent.Checked);
            }
            
            // fillGUI runs even while updating is true. Only the model write is skipped; the call
            // itself returns at once because of the guard in fillGUI.
            this.fillGUI();
        }

        /// <summary>
        /// Fires both when the user clicks the box and when fillGUI sets Checked. The guard below
        /// separates the two cases.
        /// </summary>
        private void chkRentenbedarfDetailliert_CheckedChanged(object sender, EventArgs e)
        {
            if (this.updating)
            {
                return;
            }
            
            // The model is written, and the dialog opened, only when the check state really
            // differs from the stored flag. A repeated event with an unchanged state therefore
            // causes only a refill.
            if (this.szenario.getRentenbedarf().isRentenbedarfDetailliert() != this.chkRentenbedarfDetailliert.Checked)
            {
                this.szenario.getRentenbedarf().setRentenbedarfDetailliert(this.chkRentenbedarfDetailliert.Checked);
                
                // The detail dialog opens only when the option is switched on. Switching it off
                // simply makes the euro field editable again on the next refill.
                if (this.chkRentenbedarfDetailliert.Checked)
                {
                    // The dialog is modal. The refill below runs after it closes and shows the
                    // amounts the dialog may have written.
                    RentenbedarfDetail rentenbedarfDetail = new RentenbedarfDetail();
                    rentenbedarfDetail.ShowDialog();
                }
            }
            
            this.fillGUI();            
        }

        #endregion

        #region ComponentDesigner generierter Code

        /// <summary>
        /// Die einzelnen verwendeten Ressourcen freigeben.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen, andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // The components container is released only on an explicit Dispose, not during
            // finalization. The base class always runs its own cleanup afterwards.
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }

            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            this.neRentenbedarfHeutigeKaufkraft = new Common_UI.Components.Input.CurrencyInput();
            this.neNettoeinkommenMonat = new Common_UI.Components.Input.CurrencyInput();
            this.Label2 = new Infragistics.Win.Misc.UltraLabel();
            this.lblInflation = new Infragistics.Win.Misc.UltraLabel();
            this.neRentenbedarfzuRuhestandsbeginn = new Common_UI.Components.Input.CurrencyInput();
            this.lblRentenbedarfzuRuhestandsbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.grpChart = new Infragistics.Win.Misc.UltraGroupBox();
            this.chartingContainer1 = new Common_UI.Components.Charting.ChartingContainer();
            this.grpRentenbedarfErmittlung = new Infragistics.Win.Misc.UltraGroupBox();
            this.chkRentenbedarfDetailliert = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.rdbRentenbedarfInEuro = new System.Windows.Forms.RadioButton();
            this.rdbRentenbedarfInProzent = new System.Windows.Forms.RadioButton();
            this.btnRentenbedarfDetail = new Common_UI.ButtonControls.CalcButton();
            this.neRentenbedarfInProzent = new Common_UI.Components.Input.PercentageInput();
            this.btnDetailInfoInflation = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.neInflationProJahr = new Common_UI.Components.Input.PercentageInput();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfHeutigeKaufkraft)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommenMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfzuRuhestandsbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpChart)).BeginInit();
            this.grpChart.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpRentenbedarfErmittlung)).BeginInit();
            this.grpRentenbedarfErmittlung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRentenbedarfDetailliert)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfInProzent)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflationProJahr)).BeginInit();
            this.SuspendLayout();
            // 
            // neRentenbedarfHeutigeKaufkraft
            // 
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neRentenbedarfHeutigeKaufkraft.Appearance = appearance36;
            this.neRentenbedarfHeutigeKaufkraft.AutoSize = false;
            this.neRentenbedarfHeutigeKaufkraft.Location = new System.Drawing.Point(423, 106);
            this.neRentenbedarfHeutigeKaufkraft.Name = "neRentenbedarfHeutigeKaufkraft";
            this.neRentenbedarfHeutigeKaufkraft.PromptChar = ' ';
            this.neRentenbedarfHeutigeKaufkraft.Size = new System.Drawing.Size(100, 22);
            this.neRentenbedarfHeutigeKaufkraft.TabIndex = 6;
            this.neRentenbedarfHeutigeKaufkraft.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenbedarfHeutigeKaufkraft.Validated += new System.EventHandler(this.neRentenbedarfHeutigeKaufkraft_Validated);
            // 
            // neNettoeinkommenMonat
            // 
            appearance37.BackColor = System.Drawing.SystemColors.Control;
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neNettoeinkommenMonat.Appearance = appearance37;
            this.neNettoeinkommenMonat.AutoSize = false;
            this.neNettoeinkommenMonat.BackColor = System.Drawing.SystemColors.Control;
            this.neNettoeinkommenMonat.Location = new System.Drawing.Point(423, 54);
            this.neNettoeinkommenMonat.Name = "neNettoeinkommenMonat";
            this.neNettoeinkommenMonat.PromptChar = ' ';
            this.neNettoeinkommenMonat.ReadOnly = true;
            this.neNettoeinkommenMonat.Size = new System.Drawing.Size(100, 22);
            this.neNettoeinkommenMonat.TabIndex = 393;
            this.neNettoeinkommenMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNettoeinkommenMonat.TabStop = false;
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(13, 54);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(293, 22);
            this.Label2.TabIndex = 344;
            this.Label2.Text = "Ihr heutiges monatliches Nettoeinkommen:";
            // 
            // lblInflation
            // 
            this.lblInflation.Location = new System.Drawing.Point(13, 132);
            this.lblInflation.Name = "lblInflation";
            this.lblInflation.Size = new System.Drawing.Size(108, 22);
            this.lblInflation.TabIndex = 377;
            this.lblInflation.Text = "Inflation pro Jahr:";
            // 
            // neRentenbedarfzuRuhestandsbeginn
            // 
            appearance41.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neRentenbedarfzuRuhestandsbeginn.Appearance = appearance41;
            this.neRentenbedarfzuRuhestandsbeginn.AutoSize = false;
            this.neRentenbedarfzuRuhestandsbeginn.Location = new System.Drawing.Point(423, 158);
            this.neRentenbedarfzuRuhestandsbeginn.Name = "neRentenbedarfzuRuhestandsbeginn";
            this.neRentenbedarfzuRuhestandsbeginn.PromptChar = ' ';
            this.neRentenbedarfzuRuhestandsbeginn.ReadOnly = true;
            this.neRentenbedarfzuRuhestandsbeginn.Size = new System.Drawing.Size(100, 22);
            this.neRentenbedarfzuRuhestandsbeginn.TabIndex = 391;
            this.neRentenbedarfzuRuhestandsbeginn.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenbedarfzuRuhestandsbeginn.TabStop = false;
            // 
            // lblRentenbedarfzuRuhestandsbeginn
            // 
            this.lblRentenbedarfzuRuhestandsbeginn.Location = new System.Drawing.Point(13, 158);
            this.lblRentenbedarfzuRuhestandsbeginn.Name = "lblRentenbedarfzuRuhestandsbeginn";
            this.lblRentenbedarfzuRuhestandsbeginn.Size = new System.Drawing.Size(345, 22);
            this.lblRentenbedarfzuRuhestandsbeginn.TabIndex = 379;
            this.lblRentenbedarfzuRuhestandsbeginn.Text = "Ihr monatlicher Rentenbedarf zu Rentenbeginn:";
            // 
            // grpChart
            // 
            this.grpChart.Controls.Add(this.chartingContainer1);
            this.grpChart.Location = new System.Drawing.Point(22, 204);
            this.grpChart.Name = "grpChart";
            this.grpChart.Size = new System.Drawing.Size(559, 316);
            this.grpChart.TabIndex = 20;
            this.grpChart.Text = "Darstellung des Rentenbedarfs";
            // 
            // chartingContainer1
            // 
            this.chartingContainer1.BackColor = System.Drawing.SystemColors.Highlight;
            this.chartingContainer1.ChartType = Common_Base.Types.Chart.Enums.ChartServiceSelection.Infragistics;
            this.chartingContainer1.Location = new System.Drawing.Point(6, 19);
            this.chartingContainer1.Name = "chartingContainer1";
            this.chartingContainer1.Size = new System.Drawing.Size(547, 291);
            this.chartingContainer1.TabIndex = 1;
            // 
            // grpRentenbedarfErmittlung
            // 
            this.grpRentenbedarfErmittlung.Controls.Add(this.chkRentenbedarfDetailliert);
            this.grpRentenbedarfErmittlung.Controls.Add(this.rdbRentenbedarfInEuro);
            this.grpRentenbedarfErmittlung.Controls.Add(this.rdbRentenbedarfInProzent);
            this.grpRentenbedarfErmittlung.Controls.Add(this.btnRentenbedarfDetail);
            this.grpRentenbedarfErmittlung.Controls.Add(this.neRentenbedarfInProzent);
            this.grpRentenbedarfErmittlung.Controls.Add(this.btnDetailInfoInflation);
            this.grpRentenbedarfErmittlung.Controls.Add(this.label1);
            this.grpRentenbedarfErmittlung.Controls.Add(this.btnLebenserwartung);
            this.grpRentenbedarfErmittlung.Controls.Add(this.cbRentenbeginn);
            this.grpRentenbedarfErmittlung.Controls.Add(this.neInflationProJahr);
            this.grpRentenbedarfErmittlung.Controls.Add(this.neRentenbedarfzuRuhestandsbeginn);
            this.grpRentenbedarfErmittlung.Controls.Add(this.Label2);
            this.grpRentenbedarfErmittlung.Controls.Add(this.lblRentenbedarfzuRuhestandsbeginn);
            this.grpRentenbedarfErmittlung.Controls.Add(this.neRentenbedarfHeutigeKaufkraft);
            this.grpRentenbedarfErmittlung.Controls.Add(this.lblInflation);
            this.grpRentenbedarfErmittlung.Controls.Add(this.neNettoeinkommenMonat);
            this.grpRentenbedarfErmittlung.Location = new System.Drawing.Point(22, 12);
            this.grpRentenbedarfErmittlung.Name = "grpRentenbedarfErmittlung";
            this.grpRentenbedarfErmittlung.Size = new System.Drawing.Size(559, 189);
            this.grpRentenbedarfErmittlung.TabIndex = 5;
            this.grpRentenbedarfErmittlung.Text = "Ermittlung des Rentenbedarfs";
            // 
            // chkRentenbedarfDetailliert
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.chkRentenbedarfDetailliert.Appearance = appearance2;
            this.chkRentenbedarfDetailliert.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkRentenbedarfDetailliert.Location = new System.Drawing.Point(171, 106);
            this.chkRentenbedarfDetailliert.Margin = new System.Windows.Forms.Padding(0);
            this.chkRentenbedarfDetailliert.Name = "chkRentenbedarfDetailliert";
            this.chkRentenbedarfDetailliert.Size = new System.Drawing.Size(165, 20);
            this.chkRentenbedarfDetailliert.TabIndex = 5;
            this.chkRentenbedarfDetailliert.TabStop = false;
            this.chkRentenbedarfDetailliert.Text = "- detailliert berechnen";
            this.chkRentenbedarfDetailliert.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI;
            this.chkRentenbedarfDetailliert.UseAppStyling = false;
            this.chkRentenbedarfDetailliert.UseFlatMode = Infragistics.Win.DefaultableBoolean.False;
            this.chkRentenbedarfDetailliert.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.chkRentenbedarfDetailliert.CheckedChanged += new System.EventHandler(this.chkRentenbedarfDetailliert_CheckedChanged);
            // 
            // rdbRentenbedarfInEuro
            // 
            this.rdbRentenbedarfInEuro.Font = new System.Drawing.Font("Arial", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.rdbRentenbedarfInEuro.Location = new System.Drawing.Point(15, 106);
            this.rdbRentenbedarfInEuro.Name = "rdbRentenbedarfInEuro";
            this.rdbRentenbedarfInEuro.Size = new System.Drawing.Size(160, 22);
            this.rdbRentenbedarfInEuro.TabIndex = 4;
            this.rdbRentenbedarfInEuro.Text = "davon Rentenbedarf in €";
            // 
            // rdbRentenbedarfInProzent
            // 
            this.rdbRentenbedarfInProzent.Location = new System.Drawing.Point(15, 80);
            this.rdbRentenbedarfInProzent.Name = "rdbRentenbedarfInProzent";
            this.rdbRentenbedarfInProzent.Size = new System.Drawing.Size(278, 22);
            this.rdbRentenbedarfInProzent.TabIndex = 2;
            this.rdbRentenbedarfInProzent.Text = "davon Rentenbedarf in %";
            this.rdbRentenbedarfInProzent.CheckedChanged += new System.EventHandler(this.rdbRentenbedarfInProzent_CheckedChanged);
            // 
            // btnRentenbedarfDetail
            // 
            appearance42.BackColor = System.Drawing.Color.Blue;
            appearance42.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenbedarfDetail.Appearance = appearance42;
            this.btnRentenbedarfDetail.BackColorInternal = System.Drawing.Color.Blue;
            this.btnRentenbedarfDetail.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenbedarfDetail.Location = new System.Drawing.Point(396, 106);
            this.btnRentenbedarfDetail.Name = "btnRentenbedarfDetail";
            this.btnRentenbedarfDetail.Size = new System.Drawing.Size(22, 22);
            this.btnRentenbedarfDetail.TabIndex = 4;
            this.btnRentenbedarfDetail.TabStop = false;
            this.btnRentenbedarfDetail.Tag = "calcButton";
            this.btnRentenbedarfDetail.Click += new System.EventHandler(this.btnRentenbedarfDetail_Click);
            // 
            // neRentenbedarfInProzent
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neRentenbedarfInProzent.Appearance = appearance1;
            this.neRentenbedarfInProzent.AutoSize = false;
            this.neRentenbedarfInProzent.DataFilter = percentageDataFilter2;
            this.neRentenbedarfInProzent.Location = new System.Drawing.Point(423, 80);
            this.neRentenbedarfInProzent.MaskInput = "nnn.nn\\%";
            this.neRentenbedarfInProzent.Name = "neRentenbedarfInProzent";
            this.neRentenbedarfInProzent.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neRentenbedarfInProzent.PromptChar = ' ';
            this.neRentenbedarfInProzent.Size = new System.Drawing.Size(100, 22);
            this.neRentenbedarfInProzent.TabIndex = 3;
            this.neRentenbedarfInProzent.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neRentenbedarfInProzent.Validated += new System.EventHandler(this.neRentenbedarfInProzent_Validated);
            // 
            // btnDetailInfoInflation
            // 
            appearance40.BackColor = System.Drawing.Color.Red;
            appearance40.ForeColor = System.Drawing.Color.Red;
            this.btnDetailInfoInflation.Appearance = appearance40;
            this.btnDetailInfoInflation.BackColorInternal = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.ForeColor = System.Drawing.Color.Orange;
            this.btnDetailInfoInflation.Location = new System.Drawing.Point(396, 132);
            this.btnDetailInfoInflation.Name = "btnDetailInfoInflation";
            this.btnDetailInfoInflation.Size = new System.Drawing.Size(22, 22);
            this.btnDetailInfoInflation.TabIndex = 385;
            this.btnDetailInfoInflation.TabStop = false;
            this.btnDetailInfoInflation.Tag = "infoButton";
            this.btnDetailInfoInflation.Click += new System.EventHandler(this.btnDetailInfoInflation_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(13, 27);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(227, 22);
            this.label1.TabIndex = 384;
            this.label1.Text = "Ihr gewünschter Rentenbeginn";
            // 
            // btnLebenserwartung
            // 
            appearance38.BackColor = System.Drawing.Color.Blue;
            appearance38.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Appearance = appearance38;
            this.btnLebenserwartung.BackColorInternal = System.Drawing.Color.Blue;
            this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Location = new System.Drawing.Point(396, 27);
            this.btnLebenserwartung.Name = "btnLebenserwartung";
            this.btnLebenserwartung.Size = new System.Drawing.Size(22, 22);
            this.btnLebenserwartung.TabIndex = 383;
            this.btnLebenserwartung.TabStop = false;
            this.btnLebenserwartung.Tag = "calcButton";
            this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbRentenbeginn.Location = new System.Drawing.Point(423, 27);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(60, 21);
            this.cbRentenbeginn.TabIndex = 1;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // neInflationProJahr
            // 
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.Character;
            this.neInflationProJahr.Appearance = appearance4;
            this.neInflationProJahr.AutoSize = false;
            this.neInflationProJahr.DataFilter = percentageDataFilter1;
            this.neInflationProJahr.Location = new System.Drawing.Point(423, 133);
            this.neInflationProJahr.MaskInput = "nnn.nn\\%";
            this.neInflationProJahr.Name = "neInflationProJahr";
            this.neInflationProJahr.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neInflationProJahr.PromptChar = ' ';
            this.neInflationProJahr.Size = new System.Drawing.Size(100, 22);
            this.neInflationProJahr.TabIndex = 7;
            this.neInflationProJahr.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neInflationProJahr.Validated += new System.EventHandler(this.neInflationProJahr_Validated);
            // 
            // Rentenbedarf
            // 
            this.Controls.Add(this.grpRentenbedarfErmittlung);
            this.Controls.Add(this.grpChart);
            this.Name = "Rentenbedarf";
            this.Size = new System.Drawing.Size(597, 578);
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfHeutigeKaufkraft)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNettoeinkommenMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfzuRuhestandsbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.grpChart)).EndInit();
            this.grpChart.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpRentenbedarfErmittlung)).EndInit();
            this.grpRentenbedarfErmittlung.ResumeLayout(false);
            this.grpRentenbedarfErmittlung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.chkRentenbedarfDetailliert)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neRentenbedarfInProzent)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbRentenbeginn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neInflationProJahr)).EndInit();
            this.ResumeLayout(false);

        }



        #endregion ComponentDesigner generierter Code
    }
}
