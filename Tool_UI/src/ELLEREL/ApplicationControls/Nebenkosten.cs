/*
 * Provides an input panel for ancillary costs: monthly cost, capture mode, expected yearly
 * increase, birth date, pension start age and whether a subsidy is claimed. DataUpdated pulls
 * values from the customer and the ELLEREL scenario into the controls. The event handlers push
 * edits back into the scenario or customer data and mostly call DataUpdated again to refresh the
 * dependent displays. The updating flag is true while the control writes to its own inputs, so
 * handlers that check it ignore those programmatic changes. The szenario field is assigned only in
 * DataUpdated, so it must run before any handler or validateControl touches it.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using EvraRia.Util;
using Common_UI.ApplicationFrames;
using Common_UI.Components.Input;
using Common_UI.ApplicationImplementation.Base;
using Tool_Core.ELLEREL.Model.SzenarioDaten;
using Tool_Core.ELLEREL.Types;
using Tool_UI.ELLEREL.ApplicationFrames.Nebenkosten;
using Tool_Print.ELLEREL.Print;

namespace Tool_UI.ELLEREL.ApplicationControls
{
    public class Nebenkosten : UIBasis
    {
        #region Felder & Properties Nebenkosten

        /// <summary>
        /// Local reference to the customer's scenario, cast to ELLERELSzenario; it stays null until
        /// the first DataUpdated call.
        /// </summary>
        ELLERELSzenario szenario;
        /// <summary>
        /// True while the constructor or DataUpdated sets control values; guarded handlers return
        /// early, so a programmatic change is neither written back nor triggers another refresh.
        /// </summary>
        bool updating;

        #endregion

        #region Konstruktor

        public Nebenkosten()
        {
            InitializeComponent();
            // Visuelle Ausstattung
            setVisualStyle();
            // EventHandling für die Breite der ENTER-Taste.
            registerKeyEventHandler(this);

            updating = true; // indicates that a initialization or data update process is running
            customInitialization();
            updating = false;
        }

        #endregion

        #region UserControl overrides

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        #endregion UserControl overrides

        #region Sonstige Methoden

        #region Initialisierung

        /// <summary>
        /// Manuelle Initialisierung.
        /// </summary>
        protected virtual void customInitialization()
        {
            // Anpassung der Dateneingabefelder (mandatory)
            neDurchschnittlicheNebenkostensteigerung.BackColor = (System.Drawing.Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
            neNebenkostenMonat.BackColor = (System.Drawing.Color)Common_Base.Config.ConfigManager.getInstance().getVisualStyle().getBackColorInputFieldMandatory();
        }


        #endregion

        #region Datenpooling

        /// <summary>
        /// Daten in alle Controls Pullen
        /// </summary>
        public override void DataUpdated()
        {
            bool? zuschussNebenkosten;
            // Re-entry guard: setting the radio buttons and combo below raises their change
            // events, and several handlers call DataUpdated themselves.
            if (updating) return;

            this.updating = true;
            base.DataUpdated();

            #region Fachliche Überprüfung

            // Lokale Referenz
            szenario = (ELLERELSzenario)Kunde.getSzenario();

            // GUI
            rdbPauschal.Checked = szenario.getELLERELDaten().getErfassungNebenkosten() == ErfassungNebenkosten.PAUSCHAL;
            // Each radio button mirrors the stored capture mode, so exactly one is checked when
            // the mode matches one of the three values.
            rdbDetailliert.Checked = szenario.getELLERELDaten().getErfassungNebenkosten() == ErfassungNebenkosten.DETAILLIERT;
            rdbWohnflaeche.Checked = szenario.getELLERELDaten().getErfassungNebenkosten() == ErfassungNebenkosten.WOHNFLAECHE;

            // Only PAUSCHAL lets the user type the monthly amount; in the other modes the field is
            // read-only and reachable only through the calc button's dialog.
            this.btnInfoNebenkostenBerechnen.Visible = szenario.getELLERELDaten().getErfassungNebenkosten() != ErfassungNebenkosten.PAUSCHAL;
            this.neNebenkostenMonat.ReadOnly = szenario.getELLERELDaten().getErfassungNebenkosten() != ErfassungNebenkosten.PAUSCHAL;
            this.neNebenkostenMonat.TabStop = !this.neNebenkostenMonat.ReadOnly;

            // The scenario stores an annual amount; dividing by 12 shows the monthly figure, e.g.
            // 2400 becomes 200.
            this.neNebenkostenMonat.Value = szenario.getELLERELDaten().getAktuelleNebenkosten() / 12;
            deGebDat.Value = Kunde.getInteressent().getGeburtsdatum().getDateTime();
            // The age list is rebuilt on every pull. It starts at next year's age (calculation
            // year minus birth year plus one), raised to at least the programme minimum and capped
            // at the maximum, and runs to the maximum. Example: next year's age 41, minimum 62,
            // maximum 67 gives 62 to 67. Next year's age 70 gives only 67.
            cbRentenbeginn.Items.Clear();

            // Beginn bei aktuellem Jahr+1
            for (int i = Math.Min(Math.Max(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1, Kunde.getAktuellesProgramm().getMindestRentenbeginnalter()), Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter()); i <= Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter(); i++) cbRentenbeginn.Items.Add(i);

            cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.VI1);
            // When the outputs give no start age, the programme maximum is written into the
            // customer's base data and read back, so the combo shows a value.
            if (cbRentenbeginn.Value == null)
            {
                Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                cbRentenbeginn.Value = Kunde.getGrunddatenOutputs().getRentenbeginnAlter(Common_Base_Calc.Types.Enums.VIPA.VI1);
            }

            neDurchschnittlicheNebenkostensteigerung.Value = szenario.getELLERELDaten().getNebenkostenSteigerung();
            // The pension-start group appears only once current costs are positive, and the chart
            // panel only once the yearly increase is positive.
            gbNebenkostenRentenbeginn.Visible = szenario.getELLERELDaten().getAktuelleNebenkosten() > 0;
            pnlVisibilityNebenkostensteigerung.Visible = szenario.getELLERELDaten().getNebenkostenSteigerung() > 0;

            // The chart is replaced on every pull with one built from the yearly cost values up to
            // pension start.
            tChartNebenkostensteigerung.Chart = ChartFactoryELLEREL.createBarChartNebenkostensteigerung(szenario.getELLERELDaten().getNebenkostenAlleJahre(), "Nebenkostenentwicklung bis Rentenbeginn");
            tChartNebenkostensteigerung.Refresh();
            
            // The annual cost in the pension-start year is likewise shown per month (divided by
            // 12).
            neNebenkostenRentenbeginnGesamt.Value = szenario.getELLERELDaten().getNebenkostenRentenbeginnJahr() / 12;
            
            #region Zuschuss
            zuschussNebenkosten = szenario.getELLERELDaten().isZuschussNebenkosten();
            // The subsidy flag is tri-state: true or false checks the matching button, and null
            // leaves both unchecked.
            if (zuschussNebenkosten.HasValue)
            {
                rdbZuschussBeantragtJa.Checked = zuschussNebenkosten.Value;
                rdbZuschussBeantragtNein.Checked = !rdbZuschussBeantragtJa.Checked;
            }
            else
            {
                rdbZuschussBeantragtJa.Checked = false;
                rdbZuschussBeantragtNein.Checked = false;
            }

            #region lblBestehenderBeitragBasisversorgung
            // The hint text follows the same three states, with an empty label when no answer is
            // stored.
            if (szenario.getELLERELDaten().isZuschussNebenkosten() == true)
                lblBestehenderBeitragBasisversorgung.Text = "Bitte erfassen Sie unter Einkommen (Steuern) die bereits bestehenden Basisrentenbeiträge.";
            else if (szenario.getELLERELDaten().isZuschussNebenkosten() == false)
                lblBestehenderBeitragBasisversorgung.Text = ("Bitte geben Sie die nachfolgenden Daten zur Berechnung Ihrer individuellen Förderung ein.");
            else lblBestehenderBeitragBasisversorgung.Text = string.Empty;
            #endregion

            #endregion

            #endregion

            // Validation runs while updating is still true, so control changes made there do not
            // reach the guarded handlers.
            this.checkValidation();
            this.updating = false;
        }
        #endregion

        #region Validierungsmethoden

        /// <summary>
        /// Validierungsmethode für nicht statische Felder wie z.B. die Anzeige von Pflichtfeldern
        /// Bei Fehlern werden diese Fehler über ein Validation Result zurückgeliefert.
        /// </summary>
        public override ValidationErgebnis validateControl()
        {
            // Fails when the yearly increase or the current costs are zero or negative, and checks
            // the increase first. It sets only the valid flag and no messages. It relies on
            // szenario having been set by DataUpdated.
            ValidationErgebnis vResult = new ValidationErgebnis();
            if (szenario.getELLERELDaten().getNebenkostenSteigerung() <= 0)
            {
                vResult.setIsValid(false);
            }
            else if (szenario.getELLERELDaten().getAktuelleNebenkosten() <= 0)
            {
                vResult.setIsValid(false);
            }
            else
            {
                vResult.setIsValid(true);
            }
            return vResult;
        }

        #endregion

        #endregion
        #region GUI Event-Behandlung

        #region Verbindung von Dateneingabe-Feldern und Datenlogik
        private void neNebenkostenMonat_Validated(object sender, EventArgs e)
        {
             // Stores the typed monthly amount as an annual value, e.g. 150 becomes 1800.
             szenario.getELLERELDaten().setAktuelleNebenkosten(neNebenkostenMonat.Value * 12);
        }

        private void deGebDat_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (this.deGebDat != null)
            {
                // The parsed date is already limited to the range from the calculation date minus
                // 79 years up to the calculation date. Any year before 1931 is then replaced by 1
                // January 1931, and DataUpdated refreshes the age list and the other displays.
                DateTimeJN geburtsdatum = this.validateGeburtsdatum(deGebDat.Text);
                if (geburtsdatum.getYear() >= 1931)
                {
                    this.Kunde.getInteressent().setGeburtsdatum(geburtsdatum);
                }
                else
                {
                    this.Kunde.getInteressent().setGeburtsdatum(new DateTimeJN(1931, 1, 1));
                }
            }
            DataUpdated();
        }

        /// <summary>
        /// Parses the typed text. If parsing throws, the error is logged and the calculation date
        /// is used. The result is then limited to the range from the calculation date minus 79
        /// years up to the calculation date, and a notice dialog appears when it is outside that
        /// range.
        /// </summary>
        private DateTimeJN validateGeburtsdatum(string strGeburtsdatum)
        {
            DateTimeJN geburtsdatum;

            try
            {
                geburtsdatum = DateTimeJN.tryParse(strGeburtsdatum);
            }

            catch (Exception ex)
            {
                AppContextProvider.getApplicationContext().getLogger().debug("Personendaten validateGeburtsdatum: " + ex.Message);
                geburtsdatum = AppContextProvider.getApplicationContext().getBerechnungsdatum();
            }

            // Bei Eingabe von 29.02. in einem Schaltjahr und einem vergleichendem Jahr das kein Schaltjahr ist, muss auf 28.02. gesetzt werden. (sonst wird ein null geliefert)
            int vergleichstag = geburtsdatum.getDay();
            if (geburtsdatum.getMonth() == 2 && geburtsdatum.getDay() == 29) vergleichstag = 28;
            // Builds the birthday in the calculation year, then moves it back 79 years to get the
            // earliest accepted birth date. Example: a birthday of 10 March gives 10 March of the
            // calculation year minus 79.
            DateTimeJN geburtsdatumMinimalesAlter = DateTimeJN.newValidatedDateTime(AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), geburtsdatum.getMonth(), vergleichstag);
            geburtsdatumMinimalesAlter = geburtsdatumMinimalesAlter.addYears(-79);

            // Validierung untere Grenze des Datums ( Berechnungsdatum -79 Jahre )
            if (geburtsdatum.compareDate(geburtsdatumMinimalesAlter) == -1)
            {
                // The input is earlier than the limit: show a notice, then return the limit
                // instead of the input.
                this.geburtstagValidationAction(true, geburtsdatumMinimalesAlter.getYear() - 1);
                // For a 29 February input, the limit was built on the 28th. If the limit year is a
                // leap year, it is rebuilt on the 29th so the entered day is kept.
                if (DateTimeJN.isLeapYear(geburtsdatumMinimalesAlter.getYear()) && geburtsdatum.getMonth() == 2 && geburtsdatum.getDay() == 29)
                {
                    geburtsdatumMinimalesAlter = DateTimeJN.newValidatedDateTime(geburtsdatumMinimalesAlter.getYear(), geburtsdatum.getMonth(), geburtsdatum.getDay());
                }
                return geburtsdatumMinimalesAlter;
            }

            DateTimeJN geburtsdatumMaximales_Alter = AppContextProvider.getApplicationContext().getBerechnungsdatum();

            // Validierung obere Grenze des Datums ( Berechnungsdatum )
            if (geburtsdatum.compareDate(geburtsdatumMaximales_Alter) == 1)
            {
                this.geburtstagValidationAction(true, geburtsdatumMaximales_Alter.getYear() - 1);
                return geburtsdatumMaximales_Alter;
            }

            return geburtsdatum;
        }

        /// <summary>
        /// Shows a modal notice. With ueberMaximum true, the text names vergleichsjahr minus one as
        /// the exclusive lower year. With false, it names vergleichsjahr as the inclusive upper
        /// year. Both callers in this class pass true.
        /// </summary>
        private void geburtstagValidationAction(bool ueberMaximum, int vergleichsjahr)
        {
            if (ueberMaximum)
            {
                new CustomMessageBox("Die weiteren Berechnungen können erst ab einem Geburtsjahr größer "
                    + (vergleichsjahr - 1).ToString() + " durchgeführt werden.", "Hinweis").ShowDialog();
            }
            else
            {
                new CustomMessageBox("Die weiteren Berechnungen können nur bis zu einem Geburtsjahr kleiner oder gleich "
                    + vergleichsjahr.ToString() + " durchgeführt werden.", "Hinweis").ShowDialog();
            }
        }

        #region Sonder-Radiobutton-Lösung

        /// <summary>
        /// Both the ja and nein buttons use this handler. With either checked, the flag becomes the
        /// ja state. With neither checked, it becomes null. DataUpdated then refreshes the hint
        /// label.
        /// </summary>
        private void rdbZuschussBeantragt_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return; // no recursion in case of Datapulling

            #region Zuschuss
            if (rdbZuschussBeantragtJa.Checked || rdbZuschussBeantragtNein.Checked)
                szenario.getELLERELDaten().setZuschussNebenkosten(rdbZuschussBeantragtJa.Checked);
            else szenario.getELLERELDaten().setZuschussNebenkosten(null);
            #endregion

            DataUpdated();
        }
        #endregion
        #endregion

        #region Button-Logik

        private void btnNebenkostenBerechnen_Click(object sender, EventArgs e)
        {
            ShowDetailDialog();
        }

        /// <summary>
        /// Zeigt die Dialoge zur Erfassung und bestätigung der Nebenkosten
        /// </summary>
        private void ShowDetailDialog()
        {
            // Only the DETAILLIERT and WOHNFLAECHE modes open a modal dialog, which is given the
            // shared scenario. In PAUSCHAL mode no dialog opens.
            if (szenario.getELLERELDaten().getErfassungNebenkosten() == ErfassungNebenkosten.DETAILLIERT)
            {
                NebenkostenDetailliert dialog = new NebenkostenDetailliert(this.szenario);
                dialog.ShowDialog();
            }
            else if (szenario.getELLERELDaten().getErfassungNebenkosten() == ErfassungNebenkosten.WOHNFLAECHE)
            {
                NebenkostenWohnflaeche dialog = new NebenkostenWohnflaeche(this.szenario);
                dialog.ShowDialog();
            }

            // Refresh after the dialog closes, or right away in PAUSCHAL mode, so scenario values
            // changed meanwhile show up.
            this.DataUpdated();
        }

        /// <summary>
        /// Opens the info dialog on the scenario and does not refresh the panel afterwards.
        /// </summary>
        private void btnInfoNebenkostensteigerung_Click(object sender, EventArgs e)
        {
            InfoNebenkostensteigerung dialog = new InfoNebenkostensteigerung(this.szenario);
            dialog.ShowDialog();
        }

        #endregion

        #region Validierung

        /// <summary>
        /// This handler is wired to both ValueChanged and Validated, and it has no updating guard.
        /// Every change, including the value set in DataUpdated, is written straight into the
        /// scenario.
        /// </summary>
        private void neDurchschnittlicheNebenkostensteigerung_Validated(object sender, EventArgs e)
        {
            this.szenario.getELLERELDaten().setNebenkostenSteigerung((decimal)this.neDurchschnittlicheNebenkostensteigerung.Value);
        }

        /// <summary>
        /// Wired to the combo's ValueChanged event; the chosen age goes into the customer's base
        /// data without a refresh.
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (updating) return; // no recursion in case of Datapulling

            this.Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)cbRentenbeginn.Value);
        }

        #endregion

        #region Kunde Manueller Input und Pauschal

        /// <summary>
        /// Checking one mode button also raises CheckedChanged on the button being unchecked. Only
        /// the newly checked one acts: it stores the mode, opens the matching dialog and refreshes.
        /// </summary>
        private void rdbDetailliert_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return; // no recursion in case of Datapulling

            if (this.rdbDetailliert.Checked)
            {
                #region Felder füllen

                szenario.getELLERELDaten().setErfassungNebenkosten(ErfassungNebenkosten.DETAILLIERT);

                #endregion

                this.ShowDetailDialog();
                this.DataUpdated();
            }
        }

        private void rdbWohnflaeche_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return; // no recursion in case of Datapulling

            if (this.rdbWohnflaeche.Checked)
            {
                #region Felder füllen

                szenario.getELLERELDaten().setErfassungNebenkosten(ErfassungNebenkosten.WOHNFLAECHE);

                #endregion

                this.ShowDetailDialog();
                this.DataUpdated();
            }
        }

        private void rdbPauschal_CheckedChanged(object sender, EventArgs e)
        {
            if (updating) return; // no recursion in case of Datapulling

            if (this.rdbPauschal.Checked)
            {
                #region Felder füllen

                szenario.getELLERELDaten().setErfassungNebenkosten(ErfassungNebenkosten.PAUSCHAL);

                #endregion

                // These settings make the monthly field editable at once. ShowDetailDialog opens
                // no dialog in this mode and only refreshes the panel.
                this.btnInfoNebenkostenBerechnen.Visible = false;
                this.neNebenkostenMonat.ReadOnly = false;
                this.neNebenkostenMonat.TabStop = true;

                this.ShowDetailDialog();
                this.DataUpdated();
            }
        }

        #endregion

        #endregion GUI Event-Behandlung

        System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox gbAktuelleNebenkosten;
        protected Infragistics.Win.Misc.UltraLabel lblJahresBruttoVI;
        protected Infragistics.Win.Misc.UltraLabel label1;
        protected Common_UI.Components.Input.CurrencyInput neNebenkostenMonat;
        private Infragistics.Win.Misc.UltraGroupBox gbNebenkostenRentenbeginn;
        protected Infragistics.Win.Misc.UltraLabel label2;
        protected Infragistics.Win.Misc.UltraLabel label3;
        protected Infragistics.Win.UltraWinEditors.UltraDateTimeEditor deGebDat;
        protected Common_UI.Components.Input.PercentageInput neDurchschnittlicheNebenkostensteigerung;
        protected Infragistics.Win.Misc.UltraLabel label4;
        protected Infragistics.Win.Misc.UltraLabel lblStaatlicheFoerderung;
        protected Common_UI.Components.Input.CurrencyInput neNebenkostenRentenbeginnGesamt;
        protected Infragistics.Win.Misc.UltraLabel lblNebenkostenRentenbeginn;
        protected Common_UI.ButtonControls.InfoButton btnInfoNebenkostensteigerung;
        protected System.Windows.Forms.RadioButton rdbZuschussBeantragtNein;
        protected System.Windows.Forms.RadioButton rdbZuschussBeantragtJa;
        protected Infragistics.Win.Misc.UltraLabel lblBestehenderBeitragBasisversorgung;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        protected System.Windows.Forms.RadioButton rdbDetailliert;
        protected System.Windows.Forms.RadioButton rdbWohnflaeche;
        protected System.Windows.Forms.RadioButton rdbPauschal;
        private Infragistics.Win.Misc.UltraPanel pnlVisibilityNebenkostensteigerung;
        private Common_Base.Charting.SplineAreaChart3D.SplineAreaChart3DNebenkostensteigerung _splineAreaChart3DNebenkostensteigerung1;
        private Steema.TeeChart.TChart tChartNebenkostensteigerung;
        protected Common_UI.ButtonControls.CalcButton btnInfoNebenkostenBerechnen;

        /// <summary>
        /// Designer layout and event wiring. The calc button, the pension-start group and the chart
        /// panel start hidden until DataUpdated shows them. The increase field is capped at 10 with
        /// a percentage mask. The start-age handler is attached to the combo's ValueChanged event.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.UltraChart.Resources.Appearance.PaintElement paintElement1 = new Infragistics.UltraChart.Resources.Appearance.PaintElement();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.gbAktuelleNebenkosten = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbDetailliert = new System.Windows.Forms.RadioButton();
            this.rdbWohnflaeche = new System.Windows.Forms.RadioButton();
            this.rdbPauschal = new System.Windows.Forms.RadioButton();
            this.btnInfoNebenkostenBerechnen = new Common_UI.ButtonControls.CalcButton();
            this.neNebenkostenMonat = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.lblJahresBruttoVI = new Infragistics.Win.Misc.UltraLabel();
            this.gbNebenkostenRentenbeginn = new Infragistics.Win.Misc.UltraGroupBox();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.btnInfoNebenkostensteigerung = new Common_UI.ButtonControls.InfoButton();
            this.neDurchschnittlicheNebenkostensteigerung = new Common_UI.Components.Input.PercentageInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.deGebDat = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlVisibilityNebenkostensteigerung = new Infragistics.Win.Misc.UltraPanel();
            this.tChartNebenkostensteigerung = new Steema.TeeChart.TChart();
            this._splineAreaChart3DNebenkostensteigerung1 = new Common_Base.Charting.SplineAreaChart3D.SplineAreaChart3DNebenkostensteigerung();
            this.lblBestehenderBeitragBasisversorgung = new Infragistics.Win.Misc.UltraLabel();
            this.rdbZuschussBeantragtJa = new System.Windows.Forms.RadioButton();
            this.rdbZuschussBeantragtNein = new System.Windows.Forms.RadioButton();
            this.lblNebenkostenRentenbeginn = new Infragistics.Win.Misc.UltraLabel();
            this.neNebenkostenRentenbeginnGesamt = new Common_UI.Components.Input.CurrencyInput();
            this.lblStaatlicheFoerderung = new Infragistics.Win.Misc.UltraLabel();
            this.gbAktuelleNebenkosten.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenMonat)).BeginInit();
            this.gbNebenkostenRentenbeginn.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neDurchschnittlicheNebenkostensteigerung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.deGebDat)).BeginInit();
            this.pnlVisibilityNebenkostensteigerung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._splineAreaChart3DNebenkostensteigerung1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenRentenbeginnGesamt)).BeginInit();
            this.SuspendLayout();
            // 
            // gbAktuelleNebenkosten
            // 
            this.gbAktuelleNebenkosten.Controls.Add(this.rdbDetailliert);
            this.gbAktuelleNebenkosten.Controls.Add(this.rdbWohnflaeche);
            this.gbAktuelleNebenkosten.Controls.Add(this.rdbPauschal);
            this.gbAktuelleNebenkosten.Controls.Add(this.btnInfoNebenkostenBerechnen);
            this.gbAktuelleNebenkosten.Controls.Add(this.neNebenkostenMonat);
            this.gbAktuelleNebenkosten.Controls.Add(this.label1);
            this.gbAktuelleNebenkosten.Controls.Add(this.lblJahresBruttoVI);
            this.gbAktuelleNebenkosten.Location = new System.Drawing.Point(19, 14);
            this.gbAktuelleNebenkosten.Name = "gbAktuelleNebenkosten";
            this.gbAktuelleNebenkosten.Size = new System.Drawing.Size(760, 100);
            this.gbAktuelleNebenkosten.TabIndex = 0;
            this.gbAktuelleNebenkosten.TabStop = false;
            this.gbAktuelleNebenkosten.Text = "Aktuelle Nebenkosten";
            // 
            // rdbDetailliert
            // 
            this.rdbDetailliert.Location = new System.Drawing.Point(670, 27);
            this.rdbDetailliert.Name = "rdbDetailliert";
            this.rdbDetailliert.Size = new System.Drawing.Size(81, 22);
            this.rdbDetailliert.TabIndex = 9;
            this.rdbDetailliert.TabStop = true;
            this.rdbDetailliert.Text = "detailliert";
            this.rdbDetailliert.CheckedChanged += new System.EventHandler(this.rdbDetailliert_CheckedChanged);
            // 
            // rdbWohnflaeche
            // 
            this.rdbWohnflaeche.Location = new System.Drawing.Point(558, 27);
            this.rdbWohnflaeche.Name = "rdbWohnflaeche";
            this.rdbWohnflaeche.Size = new System.Drawing.Size(107, 22);
            this.rdbWohnflaeche.TabIndex = 8;
            this.rdbWohnflaeche.TabStop = true;
            this.rdbWohnflaeche.Text = "Wohnfläche";
            this.rdbWohnflaeche.CheckedChanged += new System.EventHandler(this.rdbWohnflaeche_CheckedChanged);
            // 
            // rdbPauschal
            // 
            this.rdbPauschal.Location = new System.Drawing.Point(456, 27);
            this.rdbPauschal.Name = "rdbPauschal";
            this.rdbPauschal.Size = new System.Drawing.Size(88, 22);
            this.rdbPauschal.TabIndex = 7;
            this.rdbPauschal.TabStop = true;
            this.rdbPauschal.Text = "pauschal";
            this.rdbPauschal.CheckedChanged += new System.EventHandler(this.rdbPauschal_CheckedChanged);
            // 
            // btnInfoNebenkostenBerechnen
            // 
            this.btnInfoNebenkostenBerechnen.BackColor = System.Drawing.Color.Blue;
            this.btnInfoNebenkostenBerechnen.ForeColor = System.Drawing.Color.Blue;
            this.btnInfoNebenkostenBerechnen.Location = new System.Drawing.Point(605, 54);
            this.btnInfoNebenkostenBerechnen.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoNebenkostenBerechnen.Name = "btnInfoNebenkostenBerechnen";
            this.btnInfoNebenkostenBerechnen.Size = new System.Drawing.Size(22, 22);
            this.btnInfoNebenkostenBerechnen.TabIndex = 5;
            this.btnInfoNebenkostenBerechnen.TabStop = false;
            this.btnInfoNebenkostenBerechnen.Tag = "calcButton";
            this.btnInfoNebenkostenBerechnen.Visible = false;
            this.btnInfoNebenkostenBerechnen.Click += new System.EventHandler(this.btnNebenkostenBerechnen_Click);
            // 
            // neNebenkostenMonat
            // 
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNebenkostenMonat.Appearance = appearance1;
            this.neNebenkostenMonat.AutoSize = false;
            this.neNebenkostenMonat.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.neNebenkostenMonat.Location = new System.Drawing.Point(630, 54);
            this.neNebenkostenMonat.Name = "neNebenkostenMonat";
            this.neNebenkostenMonat.PromptChar = ' ';
            this.neNebenkostenMonat.Size = new System.Drawing.Size(121, 22);
            this.neNebenkostenMonat.TabIndex = 2;
            this.neNebenkostenMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNebenkostenMonat.Tag = "inputMandatory";
            this.neNebenkostenMonat.Validated += new System.EventHandler(this.neNebenkostenMonat_Validated);
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(3, 54);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(237, 22);
            this.label1.TabIndex = 3;
            this.label1.Text = "Ihre aktuellen Nebenkosten pro Monat";
            // 
            // lblJahresBruttoVI
            // 
            this.lblJahresBruttoVI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblJahresBruttoVI.Location = new System.Drawing.Point(3, 27);
            this.lblJahresBruttoVI.Name = "lblJahresBruttoVI";
            this.lblJahresBruttoVI.Size = new System.Drawing.Size(237, 22);
            this.lblJahresBruttoVI.TabIndex = 2;
            this.lblJahresBruttoVI.Text = "Erfassung Ihrer Nebenkosten";
            // 
            // gbNebenkostenRentenbeginn
            // 
            this.gbNebenkostenRentenbeginn.Controls.Add(this.cbRentenbeginn);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.btnInfoNebenkostensteigerung);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.neDurchschnittlicheNebenkostensteigerung);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.label4);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.deGebDat);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.label2);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.label3);
            this.gbNebenkostenRentenbeginn.Controls.Add(this.pnlVisibilityNebenkostensteigerung);
            this.gbNebenkostenRentenbeginn.Location = new System.Drawing.Point(19, 120);
            this.gbNebenkostenRentenbeginn.Name = "gbNebenkostenRentenbeginn";
            this.gbNebenkostenRentenbeginn.Size = new System.Drawing.Size(760, 447);
            this.gbNebenkostenRentenbeginn.TabIndex = 5;
            this.gbNebenkostenRentenbeginn.TabStop = false;
            this.gbNebenkostenRentenbeginn.Text = "Nebenkosten zu Rentenbeginn";
            this.gbNebenkostenRentenbeginn.Visible = false;
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbRentenbeginn.Location = new System.Drawing.Point(630, 54);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(121, 21);
            this.cbRentenbeginn.TabIndex = 4;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            // 
            // btnInfoNebenkostensteigerung
            // 
            this.btnInfoNebenkostensteigerung.BackColor = System.Drawing.Color.Red;
            this.btnInfoNebenkostensteigerung.ForeColor = System.Drawing.Color.Red;
            this.btnInfoNebenkostensteigerung.Location = new System.Drawing.Point(605, 80);
            this.btnInfoNebenkostensteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.btnInfoNebenkostensteigerung.Name = "btnInfoNebenkostensteigerung";
            this.btnInfoNebenkostensteigerung.Size = new System.Drawing.Size(22, 22);
            this.btnInfoNebenkostensteigerung.TabIndex = 6;
            this.btnInfoNebenkostensteigerung.TabStop = false;
            this.btnInfoNebenkostensteigerung.Tag = "infoButton";
            this.btnInfoNebenkostensteigerung.Click += new System.EventHandler(this.btnInfoNebenkostensteigerung_Click);
            // 
            // neDurchschnittlicheNebenkostensteigerung
            // 
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neDurchschnittlicheNebenkostensteigerung.Appearance = appearance2;
            this.neDurchschnittlicheNebenkostensteigerung.AutoSize = false;
            this.neDurchschnittlicheNebenkostensteigerung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(177)))), ((int)(((byte)(204)))), ((int)(((byte)(248)))));
            this.neDurchschnittlicheNebenkostensteigerung.DataFilter = percentageDataFilter1;
            this.neDurchschnittlicheNebenkostensteigerung.Location = new System.Drawing.Point(630, 80);
            this.neDurchschnittlicheNebenkostensteigerung.Margin = new System.Windows.Forms.Padding(0);
            this.neDurchschnittlicheNebenkostensteigerung.MaskInput = "nnn.nn\\%";
            this.neDurchschnittlicheNebenkostensteigerung.MaxValue = ((object)(10));
            this.neDurchschnittlicheNebenkostensteigerung.Name = "neDurchschnittlicheNebenkostensteigerung";
            this.neDurchschnittlicheNebenkostensteigerung.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neDurchschnittlicheNebenkostensteigerung.PromptChar = ' ';
            this.neDurchschnittlicheNebenkostensteigerung.Size = new System.Drawing.Size(121, 22);
            this.neDurchschnittlicheNebenkostensteigerung.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter;
            this.neDurchschnittlicheNebenkostensteigerung.SpinIncrement = ((object)(new decimal(new int[] {
            1,
            0,
            0,
            65536})));
            this.neDurchschnittlicheNebenkostensteigerung.TabIndex = 5;
            this.neDurchschnittlicheNebenkostensteigerung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neDurchschnittlicheNebenkostensteigerung.Tag = "inputMandatory";
            this.neDurchschnittlicheNebenkostensteigerung.ValueChanged += new System.EventHandler(this.neDurchschnittlicheNebenkostensteigerung_Validated);
            this.neDurchschnittlicheNebenkostensteigerung.Validated += new System.EventHandler(this.neDurchschnittlicheNebenkostensteigerung_Validated);
            // 
            // label4
            // 
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(3, 83);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(269, 13);
            this.label4.TabIndex = 9;
            this.label4.Text = "Welche Nebenkostensteigerung pro Jahr erwarten Sie?";
            // 
            // deGebDat
            // 
            this.deGebDat.Location = new System.Drawing.Point(630, 29);
            this.deGebDat.Name = "deGebDat";
            this.deGebDat.Size = new System.Drawing.Size(121, 21);
            this.deGebDat.TabIndex = 3;
            this.deGebDat.Validating += new System.ComponentModel.CancelEventHandler(this.deGebDat_Validating);
            // 
            // label2
            // 
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(3, 52);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(289, 22);
            this.label2.TabIndex = 3;
            this.label2.Text = "Ihr voraussichtliches Rentenbeginnalter ";
            // 
            // label3
            // 
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(3, 27);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(289, 22);
            this.label3.TabIndex = 2;
            this.label3.Text = "Ihr Geburtsdatum";
            // 
            // pnlVisibilityNebenkostensteigerung
            // 
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.tChartNebenkostensteigerung);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this._splineAreaChart3DNebenkostensteigerung1);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.lblBestehenderBeitragBasisversorgung);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.rdbZuschussBeantragtJa);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.rdbZuschussBeantragtNein);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.lblNebenkostenRentenbeginn);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.neNebenkostenRentenbeginnGesamt);
            this.pnlVisibilityNebenkostensteigerung.ClientArea.Controls.Add(this.lblStaatlicheFoerderung);
            this.pnlVisibilityNebenkostensteigerung.Location = new System.Drawing.Point(6, 103);
            this.pnlVisibilityNebenkostensteigerung.Name = "pnlVisibilityNebenkostensteigerung";
            this.pnlVisibilityNebenkostensteigerung.Size = new System.Drawing.Size(754, 344);
            this.pnlVisibilityNebenkostensteigerung.TabIndex = 6;
            this.pnlVisibilityNebenkostensteigerung.Visible = false;
            // 
            // tChartNebenkostensteigerung
            // 
            this.tChartNebenkostensteigerung.Aspect.ElevationFloat = 345D;
            this.tChartNebenkostensteigerung.Aspect.RotationFloat = 345D;
            this.tChartNebenkostensteigerung.Axes.Bottom.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Bottom.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Depth.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Depth.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.DepthTop.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.DepthTop.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Left.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Left.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Right.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Right.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.Axes.Top.Automatic = true;
            this.tChartNebenkostensteigerung.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dash;
            this.tChartNebenkostensteigerung.Axes.Top.Grid.ZPosition = 0D;
            this.tChartNebenkostensteigerung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(249)))), ((int)(((byte)(249)))), ((int)(((byte)(249)))));
            this.tChartNebenkostensteigerung.Header.Lines = new string[] {
        "TeeChart"};
            this.tChartNebenkostensteigerung.Legend.Shadow.Visible = true;
            this.tChartNebenkostensteigerung.Legend.Title.Font.Bold = true;
            this.tChartNebenkostensteigerung.Legend.Title.Pen.Visible = false;
            this.tChartNebenkostensteigerung.Location = new System.Drawing.Point(13, 3);
            this.tChartNebenkostensteigerung.Name = "tChartNebenkostensteigerung";
            this.tChartNebenkostensteigerung.Panel.Brush.Color = System.Drawing.Color.FromArgb(((int)(((byte)(249)))), ((int)(((byte)(249)))), ((int)(((byte)(249)))));
            this.tChartNebenkostensteigerung.Size = new System.Drawing.Size(732, 213);
            this.tChartNebenkostensteigerung.TabIndex = 334;
            this.tChartNebenkostensteigerung.Walls.Back.AutoHide = false;
            this.tChartNebenkostensteigerung.Walls.Bottom.AutoHide = false;
            this.tChartNebenkostensteigerung.Walls.Left.AutoHide = false;
            this.tChartNebenkostensteigerung.Walls.Right.AutoHide = false;
            // 
            // _splineAreaChart3DNebenkostensteigerung1
            // 
            this._splineAreaChart3DNebenkostensteigerung1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            paintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None;
            paintElement1.Fill = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.PE = paintElement1;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MajorGridLines.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.MinorGridLines.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>";
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Labels.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MajorGridLines.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.MinorGridLines.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.X2.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MajorGridLines.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.MinorGridLines.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Labels.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MajorGridLines.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.MinorGridLines.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Y2.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.ItemFormatString = "";
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MajorGridLines.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.MinorGridLines.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.ItemFormatString = "";
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalRightFacing;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Labels.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MajorGridLines.Visible = true;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.MinorGridLines.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.Axis.Z2.Visible = false;
            this._splineAreaChart3DNebenkostensteigerung1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this._splineAreaChart3DNebenkostensteigerung1.ColorModel.AlphaLevel = ((byte)(150));
            this._splineAreaChart3DNebenkostensteigerung1.Location = new System.Drawing.Point(13, 3);
            this._splineAreaChart3DNebenkostensteigerung1.Name = "_splineAreaChart3DNebenkostensteigerung1";
            this._splineAreaChart3DNebenkostensteigerung1.Size = new System.Drawing.Size(732, 213);
            this._splineAreaChart3DNebenkostensteigerung1.TabIndex = 329;
            this._splineAreaChart3DNebenkostensteigerung1.Visible = false;
            // 
            // lblBestehenderBeitragBasisversorgung
            // 
            this.lblBestehenderBeitragBasisversorgung.AutoSize = true;
            this.lblBestehenderBeitragBasisversorgung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblBestehenderBeitragBasisversorgung.Location = new System.Drawing.Point(-3, 310);
            this.lblBestehenderBeitragBasisversorgung.Name = "lblBestehenderBeitragBasisversorgung";
            this.lblBestehenderBeitragBasisversorgung.Size = new System.Drawing.Size(435, 13);
            this.lblBestehenderBeitragBasisversorgung.TabIndex = 14;
            this.lblBestehenderBeitragBasisversorgung.Text = "Bitte erfassen Sie unter Einkommen (Steuern) die bereits bestehenden Basisrentenb" +
                "eiträge.";
            // 
            // rdbZuschussBeantragtJa
            // 
            this.rdbZuschussBeantragtJa.Location = new System.Drawing.Point(624, 265);
            this.rdbZuschussBeantragtJa.Name = "rdbZuschussBeantragtJa";
            this.rdbZuschussBeantragtJa.Size = new System.Drawing.Size(45, 22);
            this.rdbZuschussBeantragtJa.TabIndex = 6;
            this.rdbZuschussBeantragtJa.Text = "ja";
            this.rdbZuschussBeantragtJa.CheckedChanged += new System.EventHandler(this.rdbZuschussBeantragt_CheckedChanged);
            // 
            // rdbZuschussBeantragtNein
            // 
            this.rdbZuschussBeantragtNein.Location = new System.Drawing.Point(687, 265);
            this.rdbZuschussBeantragtNein.Name = "rdbZuschussBeantragtNein";
            this.rdbZuschussBeantragtNein.Size = new System.Drawing.Size(58, 22);
            this.rdbZuschussBeantragtNein.TabIndex = 7;
            this.rdbZuschussBeantragtNein.Text = "nein";
            this.rdbZuschussBeantragtNein.CheckedChanged += new System.EventHandler(this.rdbZuschussBeantragt_CheckedChanged);
            // 
            // lblNebenkostenRentenbeginn
            // 
            this.lblNebenkostenRentenbeginn.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNebenkostenRentenbeginn.Location = new System.Drawing.Point(-3, 220);
            this.lblNebenkostenRentenbeginn.Name = "lblNebenkostenRentenbeginn";
            this.lblNebenkostenRentenbeginn.Size = new System.Drawing.Size(386, 22);
            this.lblNebenkostenRentenbeginn.TabIndex = 11;
            this.lblNebenkostenRentenbeginn.Text = "Nebenkosten pro Monat zu Rentenbeginn ";
            // 
            // neNebenkostenRentenbeginnGesamt
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNebenkostenRentenbeginnGesamt.Appearance = appearance3;
            this.neNebenkostenRentenbeginnGesamt.AutoSize = false;
            this.neNebenkostenRentenbeginnGesamt.Location = new System.Drawing.Point(624, 222);
            this.neNebenkostenRentenbeginnGesamt.Name = "neNebenkostenRentenbeginnGesamt";
            this.neNebenkostenRentenbeginnGesamt.PromptChar = ' ';
            this.neNebenkostenRentenbeginnGesamt.ReadOnly = true;
            this.neNebenkostenRentenbeginnGesamt.Size = new System.Drawing.Size(121, 20);
            this.neNebenkostenRentenbeginnGesamt.TabIndex = 12;
            this.neNebenkostenRentenbeginnGesamt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNebenkostenRentenbeginnGesamt.TabStop = false;
            // 
            // lblStaatlicheFoerderung
            // 
            this.lblStaatlicheFoerderung.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStaatlicheFoerderung.Location = new System.Drawing.Point(-3, 254);
            this.lblStaatlicheFoerderung.Name = "lblStaatlicheFoerderung";
            this.lblStaatlicheFoerderung.Size = new System.Drawing.Size(386, 45);
            this.lblStaatlicheFoerderung.TabIndex = 13;
            this.lblStaatlicheFoerderung.Text = "Nehmen Sie die staatliche Förderung nach § 10 Abs. 1 Nr. 2 b EStG\r\n(Basisrente) f" +
                "ür wiederkehrende Kosten im Alter bereits in Anspruch?";
            // 
            // Nebenkosten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.gbNebenkostenRentenbeginn);
            this.Controls.Add(this.gbAktuelleNebenkosten);
            this.Name = "Nebenkosten";
            this.Size = new System.Drawing.Size(783, 574);
            this.gbAktuelleNebenkosten.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenMonat)).EndInit();
            this.gbNebenkostenRentenbeginn.ResumeLayout(false);
            this.gbNebenkostenRentenbeginn.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neDurchschnittlicheNebenkostensteigerung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.deGebDat)).EndInit();
            this.pnlVisibilityNebenkostensteigerung.ResumeLayout(false);
            this.pnlVisibilityNebenkostensteigerung.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this._splineAreaChart3DNebenkostensteigerung1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNebenkostenRentenbeginnGesamt)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
