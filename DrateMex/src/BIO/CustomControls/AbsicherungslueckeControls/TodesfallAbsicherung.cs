/*
 * Shows the death-benefit coverage figures for one scenario and lets the user choose a desired
 * insurance sum with a scroll bar or an input field. setData must run first: it fetches the
 * scenario, stores three pension amounts and then calls fillGUI. fillGUI reads limits, premiums
 * and the open coverage from the scenario's RLS object and writes them into the controls. The
 * event handlers clamp user input to the minimum and maximum, write it back to the RLS object and
 * call fillGUI again. The shared updating flag stops the scroll bar's ValueChanged, which fillGUI
 * itself triggers, from writing back while the view is being filled.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using EvnoTo.BIO.Model.SzenarioDaten;

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    /// <summary>
    /// Diese Klasse beschreibt den Absicherungsbedarf im Todesfall.
    /// </summary>
    public class TodesfallAbsicherung : UIBasisControl
    {
        /// <summary>
        /// Together with the two pension fields below, this is passed to every RLS calculation of
        /// existing and open coverage.
        /// </summary>
        private decimal rentenhoeheteilweiseBU;

        /// <summary>
        /// Null until setData runs, so fillGUI and every event handler depend on setData having
        /// been called first.
        /// </summary>
        private BIOSzenario szenario;

        private decimal teilweiseErwerbsminderungsrente;

        /// <summary>
        /// Cleared on the first fillGUI so the dirty flag is set only once per control instance.
        /// </summary>
        private bool firsStart = true;
        /// <summary>
        /// True while fillGUI writes into the controls. It makes sbAktuellerWert_ValueChanged
        /// ignore programmatic changes and makes ueberpruefeInt skip its message box.
        /// </summary>
        private bool updating;

        private decimal volleErwerbsminderungsrente;

        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public TodesfallAbsicherung()
        {
            // The controls are created before the base-class styling and the key handler
            // registration run on this control.
            InitializeComponent();
            setVisualStyle();

            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Gibt die Hoehe der volle Erwerbsminderungsrente, der teilweise Erwerbsminderungsrente und der Invaliditaetsrente ein.
        /// </summary>
        /// <param name="volleErwerbsminderungsrente1">Hoehe der volle Erwerbsminderungsrente</param>
        /// <param name="teilweiseErwerbsminderungsrente1">Hoehe der teilweise Erwerbsminderungsrente</param>
        /// <param name="rentenhoeheteilweiseBU1">Hoehe der Invaliditaetsrente</param>
        public void setData(decimal volleErwerbsminderungsrente1, decimal teilweiseErwerbsminderungsrente1,
            decimal rentenhoeheteilweiseBU1)
        {
            // The scenario is fetched again on each call, so a later setData uses whatever
            // scenario Kunde returns at that time.
            szenario = (BIOSzenario)Kunde.getSzenario();

            volleErwerbsminderungsrente = volleErwerbsminderungsrente1;
            teilweiseErwerbsminderungsrente = teilweiseErwerbsminderungsrente1;
            rentenhoeheteilweiseBU = rentenhoeheteilweiseBU1;

            // The minimum is rounded up and both limits are capped at 2,000,000,000. "C0" formats
            // them as currency with no decimals.
            lblMinWunschVersSumme.Text =
                ueberpruefeInt(Math.Ceiling(szenario.getRLS().getMinLeistung()), false).ToString("C0");
            lblMaxWunschVersSumme.Text =
                ueberpruefeInt(szenario.getRLS().getMaxLeistung(), false).ToString("C0");

            fillGUI();
        }

        /// <summary>
        /// Diese Methode bildet die View neu ab.
        /// </summary>
        public override void fillGUI()
        {
            // This runs before the re-entrancy check, so the dirty flag is set even if the first
            // call happens during an update.
            if (firsStart)
            {
                firsStart = false;
                // Einmaliges "Auslösen" eines data_changed um den Eignungstext unten anzuzeigen.
                szenario.getRLS().setDirty(true);
            }

            // A nested call, for example through a ValueChanged event raised while the controls
            // are being set, returns here without doing anything.
            if (updating)
            {
                return;
            }
            updating = true;


            // Preisdaten

            decimal minwert = szenario.getRLS().getMinLeistung();

            // The open coverage is computed by the RLS object from the three stored pension
            // amounts.
            decimal noch_offene_abs =
                szenario.getRLS().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente,
                    rentenhoeheteilweiseBU);
           
            // Versicherungssumme

            sbAktuellerWert.Minimum = ueberpruefeInt(Math.Ceiling(minwert), false);
            // The default LargeChange of a WinForms scroll bar is 10, so users can only reach
            // Maximum − 9. Example: a maximum of 300,000 gives Maximum 300,009, and the thumb can
            // be dragged to 300,000.
            sbAktuellerWert.Maximum = ueberpruefeInt(szenario.getRLS().getMaxLeistung() + 9, false);

            sbAktuellerWert.Value = sbValue(ueberpruefeInt(
                szenario.getRLS().getMaxLeistung() + 9, false), ueberpruefeInt(Math.Ceiling(minwert), false),
                Math.Round(szenario.getRLS().getGewuenschteVersicherungssumme(), MidpointRounding.AwayFromZero));

            neHoechstVersSumme.Value = szenario.getRLS().getMaxLeistung();
            neHoechstVersMonatlich.Value = szenario.getRLS().getMaxBeitrag();
            neMinVersSumme.Value = minwert;
            neMinVersMonatlich.Value = szenario.getRLS().getMinBeitrag();

            // The stored desired sum is clamped to the limits without a message box. This also
            // marks the default as changed on every refresh.
            SetGewuenschteAbsicherungssumme(szenario.getRLS().getGewuenschteVersicherungssumme(), false);
            neAktuellerWert.Value = szenario.getRLS().getGewuenschteVersicherungssumme();
            neNochOffeneAbsicherung.Value = noch_offene_abs;
            neBestehendeAbsicherung.Value = szenario.getRLS().getBestehendeAbsicherungGesamt(
                volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);

            neAktuellerWertMonatlich.Value = szenario.getRLS().getBeitragOffeneAbsicherungCL();

            // The legend colour comes from entry 6 of the suitability list for the gap after
            // existing coverage.
            vfRLS.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(6));


            // Example: an open coverage of 8,000 against a minimum of 10,000 hides the monthly
            // premium and shows the note with both amounts.
            if (minwert > noch_offene_abs)
            {
                neAktuellerWertMonatlich.Visible = false;
                lblHinweis.Visible = true;
                lblHinweis.Text =
                    String.Format(
                        @"Beachte: Die noch offene Absicherung von {0:C} liegt unter der Mindestversicherungssumme von {1:C}.",
                        noch_offene_abs, minwert);
            }
            else
            {
                neAktuellerWertMonatlich.Visible = true;
                lblHinweis.Visible = false;
            }
            updating = false;
        }


        /// <summary>
        /// Returns the desired value if it lies within the bounds, otherwise the upper bound. Both
        /// results pass through ueberpruefeInt's cap.
        /// </summary>
        private int sbValue(decimal maxwert, decimal minwert, decimal gewuenschterwert)
        {
            if (gewuenschterwert <= maxwert
                && gewuenschterwert >= minwert)
                return ueberpruefeInt(gewuenschterwert, false);
            else
                return ueberpruefeInt(maxwert, false);
        }

        /// <summary>
        /// Caps values at 2,000,000,000, which is below int.MaxValue (2,147,483,647), so the cast
        /// cannot overflow on the high side. The cast drops any fractional part. Every call in this
        /// control passes false for showMessage, so no message box appears from here.
        /// </summary>
        private int ueberpruefeInt(decimal zahl, bool showMessage)
        {
            if (zahl > 2000000000)
            {
                zahl = 2000000000;
                if (!updating)
                {
                    if (showMessage)
                    {
                        var box = new CustomMessageBox(string.Format("Der eingegebene Betrag darf nicht mehr als {0:C} betragen.",
                            zahl), "Hinweis");
                        box.ShowDialog();
                    }
                }
            }

            return (int)zahl;
        }

        private void ibRichtwert_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBioRLSMindestversicherungssumme",
                        @"Mindestversicherungssumme",
                        @"Mindestversicherungssumme");
        }


        /// <summary>
        /// Only user-driven changes that differ from the stored sum are written back. During
        /// fillGUI the updating flag suppresses this handler.
        /// </summary>
        private void sbAktuellerWert_ValueChanged(object sender, EventArgs e)
        {
            decimal newwert = sbAktuellerWert.Value;

            if (!updating)
                if (newwert != szenario.getRLS().getGewuenschteVersicherungssumme())
                {
                    SetGewuenschteAbsicherungssumme(newwert);
                    
                    fillGUI();
                    
                }
        }

        /// <summary>
        /// Unlike the scroll bar, this always writes and refreshes. Out-of-range input shows a
        /// message box and is replaced by the nearest limit.
        /// </summary>
        private void neAktuellerWert_Validated(object sender, EventArgs e)
        {
            SetGewuenschteAbsicherungssumme(neAktuellerWert.Value);

            fillGUI();
        }

        /// <summary>
        /// The minimum is rounded up so that it matches the lower bound shown on the scroll bar and
        /// its label.
        /// </summary>
        private void SetGewuenschteAbsicherungssumme(decimal absicherungssumme, bool showMessage = true)
        {
            szenario.getRLS().setDefaultGeandert(true);
            szenario.getRLS().setGewuenschteVersicherungssumme(
                setMinMAX(absicherungssumme, Math.Ceiling(szenario.getRLS().getMinLeistung()),
                    szenario.getRLS().getMaxLeistung(), showMessage));
        }

        /// <summary>
        /// Example: with min 10,000 and max 300,000, the value 350,000 shows the "not more than"
        /// note and returns 300,000. The lower bound is checked first, so it wins if min exceeds
        /// max.
        /// </summary>
        private decimal setMinMAX(decimal aktuellerWert, decimal minWert, decimal maxWert, bool showMessage = true)
        {
            if (aktuellerWert < minWert)
            {
                if (showMessage)
                {
                    var box =
                        new CustomMessageBox(
                            string.Format("Der eingegebene Betrag muss mindestens {0:C} betragen.",
                                minWert), "Hinweis");
                    box.ShowDialog();
                }
                aktuellerWert = minWert;
            }
            else if (aktuellerWert > maxWert)
            {
                if (showMessage)
                {
                    var box =
                        new CustomMessageBox(
                            string.Format("Der eingegebene Betrag darf nicht mehr als {0:C} betragen.",
                                maxWert), "Hinweis");
                    box.ShowDialog();
                }
                aktuellerWert = maxWert;
            }
            return aktuellerWert;
        }

        private void infoButton1_Click(object sender, EventArgs e)
        {
            HTMLInfoBox box = new HTMLInfoBox("InfoRiLVHoechstmoeglicheSumme", @"Höchstmögliche Versicherungssumme",
                "Höchstmögliche Versicherungssumme", 780);
            box.Height = 575;
            box.ShowDialog();
        }


        /// <summary>
        /// The desired sum from the input field is applied before the new existing coverage is
        /// stored. fillGUI then recomputes the open coverage from both.
        /// </summary>
        private void neBestehendeAbsicherung_Validated(object sender, EventArgs e)
        {
            decimal newwert = neBestehendeAbsicherung.Value;

            // Nur wenn sich der Wert verändert hat, muss der Bedarf nach RLS neu berechnet werden.
            if (newwert != szenario.getRLS().getBestehendeAbsicherungGesamt(
                        volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU))
            {
                // This also shows a message box if the entered desired sum lies outside the
                // limits.
                SetGewuenschteAbsicherungssumme(neAktuellerWert.Value);
                szenario.getRLS().setBestehendeAbsicherung(newwert);
                
                fillGUI();
            }
        }

        #region Component Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance161 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance173 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance162 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance163 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance164 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance165 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance166 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance167 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance168 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance169 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance170 = new Infragistics.Win.Appearance();
            this.sbAktuellerWert = new System.Windows.Forms.HScrollBar();
            this.lblMaxWunschVersSumme = new Infragistics.Win.Misc.UltraLabel();
            this.lblMinWunschVersSumme = new Infragistics.Win.Misc.UltraLabel();
            this.ibRichtwert = new Common_UI.ButtonControls.InfoButton();
            this.neMinVersSumme = new Common_UI.Components.Input.CurrencyInput();
            this.ibIndividuelle = new Infragistics.Win.Misc.UltraLabel();
            this.neAktuellerWert = new Common_UI.Components.Input.CurrencyInput();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.neHoechstVersSumme = new Common_UI.Components.Input.CurrencyInput();
            this.neMinVersMonatlich = new Common_UI.Components.Input.CurrencyInput();
            this.neHoechstVersMonatlich = new Common_UI.Components.Input.CurrencyInput();
            this.neAktuellerWertMonatlich = new Common_UI.Components.Input.CurrencyInput();
            this.neBestehendeAbsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.neNochOffeneAbsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.lblHinweis = new Infragistics.Win.Misc.UltraLabel();
            this.vfRLS = new VorsorgeFarbe();
            this.legende1 = new LegendePfeile();
            ((System.ComponentModel.ISupportInitialize)(this.neMinVersSumme)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerWert)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstVersSumme)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinVersMonatlich)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstVersMonatlich)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerWertMonatlich)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNochOffeneAbsicherung)).BeginInit();
            this.SuspendLayout();
            // 
            // sbAktuellerWert
            // 
            this.sbAktuellerWert.Location = new System.Drawing.Point(246, 117);
            this.sbAktuellerWert.Maximum = 309;
            this.sbAktuellerWert.Minimum = 10;
            this.sbAktuellerWert.Name = "sbAktuellerWert";
            this.sbAktuellerWert.Size = new System.Drawing.Size(268, 20);
            this.sbAktuellerWert.SmallChange = 10;
            this.sbAktuellerWert.TabIndex = 101;
            this.sbAktuellerWert.Value = 240;
            this.sbAktuellerWert.ValueChanged += new System.EventHandler(this.sbAktuellerWert_ValueChanged);
            // 
            // lblMaxWunschVersSumme
            // 
            appearance161.TextHAlignAsString = "Right";
            appearance161.TextVAlignAsString = "Bottom";
            this.lblMaxWunschVersSumme.Appearance = appearance161;
            this.lblMaxWunschVersSumme.Location = new System.Drawing.Point(402, 137);
            this.lblMaxWunschVersSumme.Name = "lblMaxWunschVersSumme";
            this.lblMaxWunschVersSumme.Size = new System.Drawing.Size(112, 22);
            this.lblMaxWunschVersSumme.TabIndex = 100;
            this.lblMaxWunschVersSumme.Text = "300.000 €";
            // 
            // lblMinWunschVersSumme
            // 
            this.lblMinWunschVersSumme.Location = new System.Drawing.Point(246, 137);
            this.lblMinWunschVersSumme.Name = "lblMinWunschVersSumme";
            this.lblMinWunschVersSumme.Size = new System.Drawing.Size(62, 22);
            this.lblMinWunschVersSumme.TabIndex = 99;
            this.lblMinWunschVersSumme.Text = "10.000 €";
            // 
            // ibRichtwert
            // 
            appearance173.BackColor = System.Drawing.Color.Red;
            appearance173.ForeColor = System.Drawing.Color.Red;
            this.ibRichtwert.Appearance = appearance173;
            this.ibRichtwert.BackColorInternal = System.Drawing.Color.Red;
            this.ibRichtwert.ForeColor = System.Drawing.Color.Red;
            this.ibRichtwert.Location = new System.Drawing.Point(295, 30);
            this.ibRichtwert.Name = "ibRichtwert";
            this.ibRichtwert.Size = new System.Drawing.Size(22, 22);
            this.ibRichtwert.TabIndex = 108;
            this.ibRichtwert.TabStop = false;
            this.ibRichtwert.Tag = "infoButton";
            this.ibRichtwert.Click += new System.EventHandler(this.ibRichtwert_Click);
            // 
            // neMinVersSumme
            // 
            appearance162.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance162.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance162.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neMinVersSumme.Appearance = appearance162;
            this.neMinVersSumme.AutoSize = false;
            this.neMinVersSumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neMinVersSumme.Location = new System.Drawing.Point(323, 30);
            this.neMinVersSumme.Name = "neMinVersSumme";
            this.neMinVersSumme.PromptChar = ' ';
            this.neMinVersSumme.ReadOnly = true;
            this.neMinVersSumme.Size = new System.Drawing.Size(120, 22);
            this.neMinVersSumme.TabIndex = 78;
            this.neMinVersSumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMinVersSumme.TabStop = false;
            // 
            // ibIndividuelle
            // 
            this.ibIndividuelle.Location = new System.Drawing.Point(3, 84);
            this.ibIndividuelle.Name = "ibIndividuelle";
            this.ibIndividuelle.Size = new System.Drawing.Size(293, 22);
            this.ibIndividuelle.TabIndex = 82;
            this.ibIndividuelle.Text = "Ihre individuelle Versicherungssumme";
            // 
            // neAktuellerWert
            // 
            appearance163.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAktuellerWert.Appearance = appearance163;
            this.neAktuellerWert.AutoSize = false;
            this.neAktuellerWert.Location = new System.Drawing.Point(323, 84);
            this.neAktuellerWert.Name = "neAktuellerWert";
            this.neAktuellerWert.PromptChar = ' ';
            this.neAktuellerWert.Size = new System.Drawing.Size(120, 22);
            this.neAktuellerWert.TabIndex = 0;
            this.neAktuellerWert.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAktuellerWert.Validated += new System.EventHandler(this.neAktuellerWert_Validated);
            // 
            // infoButton1
            // 
            appearance164.BackColor = System.Drawing.Color.Red;
            appearance164.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance164;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(295, 58);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 112;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 30);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(293, 22);
            this.label1.TabIndex = 113;
            this.label1.Text = "Mindestversicherungssumme";
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 58);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(293, 22);
            this.label2.TabIndex = 114;
            this.label2.Text = "höchstmögliche Versicherungssumme";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(246, 5);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(268, 22);
            this.label3.TabIndex = 115;
            this.label3.Tag = "labelMiddle";
            this.label3.Text = "Versicherungssumme";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(562, 5);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(123, 22);
            this.label4.TabIndex = 116;
            this.label4.Text = "Monatlicher Beitrag";
            // 
            // neHoechstVersSumme
            // 
            appearance165.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance165.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance165.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHoechstVersSumme.Appearance = appearance165;
            this.neHoechstVersSumme.AutoSize = false;
            this.neHoechstVersSumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neHoechstVersSumme.Location = new System.Drawing.Point(323, 58);
            this.neHoechstVersSumme.Name = "neHoechstVersSumme";
            this.neHoechstVersSumme.PromptChar = ' ';
            this.neHoechstVersSumme.ReadOnly = true;
            this.neHoechstVersSumme.Size = new System.Drawing.Size(120, 22);
            this.neHoechstVersSumme.TabIndex = 117;
            this.neHoechstVersSumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHoechstVersSumme.TabStop = false;
            // 
            // neMinVersMonatlich
            // 
            appearance166.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance166.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance166.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neMinVersMonatlich.Appearance = appearance166;
            this.neMinVersMonatlich.AutoSize = false;
            this.neMinVersMonatlich.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neMinVersMonatlich.Location = new System.Drawing.Point(565, 30);
            this.neMinVersMonatlich.Name = "neMinVersMonatlich";
            this.neMinVersMonatlich.PromptChar = ' ';
            this.neMinVersMonatlich.ReadOnly = true;
            this.neMinVersMonatlich.Size = new System.Drawing.Size(120, 22);
            this.neMinVersMonatlich.TabIndex = 118;
            this.neMinVersMonatlich.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neMinVersMonatlich.TabStop = false;
            // 
            // neHoechstVersMonatlich
            // 
            appearance167.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance167.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance167.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neHoechstVersMonatlich.Appearance = appearance167;
            this.neHoechstVersMonatlich.AutoSize = false;
            this.neHoechstVersMonatlich.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neHoechstVersMonatlich.Location = new System.Drawing.Point(565, 58);
            this.neHoechstVersMonatlich.Name = "neHoechstVersMonatlich";
            this.neHoechstVersMonatlich.PromptChar = ' ';
            this.neHoechstVersMonatlich.ReadOnly = true;
            this.neHoechstVersMonatlich.Size = new System.Drawing.Size(120, 22);
            this.neHoechstVersMonatlich.TabIndex = 119;
            this.neHoechstVersMonatlich.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neHoechstVersMonatlich.TabStop = false;
            // 
            // neAktuellerWertMonatlich
            // 
            appearance168.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance168.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance168.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAktuellerWertMonatlich.Appearance = appearance168;
            this.neAktuellerWertMonatlich.AutoSize = false;
            this.neAktuellerWertMonatlich.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAktuellerWertMonatlich.Location = new System.Drawing.Point(565, 199);
            this.neAktuellerWertMonatlich.Name = "neAktuellerWertMonatlich";
            this.neAktuellerWertMonatlich.PromptChar = ' ';
            this.neAktuellerWertMonatlich.ReadOnly = true;
            this.neAktuellerWertMonatlich.Size = new System.Drawing.Size(120, 22);
            this.neAktuellerWertMonatlich.TabIndex = 120;
            this.neAktuellerWertMonatlich.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAktuellerWertMonatlich.TabStop = false;
            // 
            // neBestehendeAbsicherung
            // 
            appearance169.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neBestehendeAbsicherung.Appearance = appearance169;
            this.neBestehendeAbsicherung.AutoSize = false;
            this.neBestehendeAbsicherung.Location = new System.Drawing.Point(323, 173);
            this.neBestehendeAbsicherung.Name = "neBestehendeAbsicherung";
            this.neBestehendeAbsicherung.PromptChar = ' ';
            this.neBestehendeAbsicherung.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherung.TabIndex = 121;
            this.neBestehendeAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neBestehendeAbsicherung.Validated += new System.EventHandler(this.neBestehendeAbsicherung_Validated);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(3, 173);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(293, 22);
            this.label5.TabIndex = 122;
            this.label5.Text = "abzüglich bestehende Absicherung";
            // 
            // neNochOffeneAbsicherung
            // 
            appearance170.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance170.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance170.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neNochOffeneAbsicherung.Appearance = appearance170;
            this.neNochOffeneAbsicherung.AutoSize = false;
            this.neNochOffeneAbsicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNochOffeneAbsicherung.Location = new System.Drawing.Point(323, 199);
            this.neNochOffeneAbsicherung.Name = "neNochOffeneAbsicherung";
            this.neNochOffeneAbsicherung.PromptChar = ' ';
            this.neNochOffeneAbsicherung.ReadOnly = true;
            this.neNochOffeneAbsicherung.Size = new System.Drawing.Size(120, 22);
            this.neNochOffeneAbsicherung.TabIndex = 124;
            this.neNochOffeneAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neNochOffeneAbsicherung.TabStop = false;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(3, 199);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(293, 22);
            this.label6.TabIndex = 123;
            this.label6.Text = "noch offene Absicherung";
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new System.Drawing.Point(3, 237);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new System.Drawing.Size(682, 44);
            this.lblHinweis.TabIndex = 126;
            this.lblHinweis.Text = "Beachte: Die noch offene Absicherung von <varOffeneAbsicherungCLSKV bzw. RLS> lie" +
    "gt unter der Mindestversicherungssumme von {0}.";
            // 
            // vfRLS
            // 
            this.vfRLS.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfRLS.Location = new System.Drawing.Point(302, 202);
            this.vfRLS.Name = "vfRLS";
            this.vfRLS.Size = new System.Drawing.Size(16, 16);
            this.vfRLS.TabIndex = 458;
            // 
            // legende1
            // 
            this.legende1.BackColor = System.Drawing.Color.Transparent;
            this.legende1.Location = new System.Drawing.Point(6, 284);
            this.legende1.Name = "legende1";
            this.legende1.Size = new System.Drawing.Size(555, 86);
            this.legende1.Style = null;
            this.legende1.TabIndex = 459;
            this.legende1.TextCaption = "Absicherungsbedarf nach Risikofragen und bestehender Absicherung";
            // 
            // TodesfallAbsicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.legende1);
            this.Controls.Add(this.vfRLS);
            this.Controls.Add(this.lblHinweis);
            this.Controls.Add(this.neNochOffeneAbsicherung);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.neBestehendeAbsicherung);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.neAktuellerWertMonatlich);
            this.Controls.Add(this.neHoechstVersMonatlich);
            this.Controls.Add(this.neMinVersMonatlich);
            this.Controls.Add(this.neHoechstVersSumme);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.neAktuellerWert);
            this.Controls.Add(this.sbAktuellerWert);
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.lblMaxWunschVersSumme);
            this.Controls.Add(this.lblMinWunschVersSumme);
            this.Controls.Add(this.neMinVersSumme);
            this.Controls.Add(this.ibIndividuelle);
            this.Controls.Add(this.ibRichtwert);
            this.Name = "TodesfallAbsicherung";
            this.Size = new System.Drawing.Size(741, 494);
            ((System.ComponentModel.ISupportInitialize)(this.neMinVersSumme)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerWert)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstVersSumme)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neMinVersMonatlich)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neHoechstVersMonatlich)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerWertMonatlich)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neBestehendeAbsicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neNochOffeneAbsicherung)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        /// <summary>
        /// The designer range of 10–309 and value 240 are replaced by the real limits in fillGUI.
        /// </summary>
        private HScrollBar sbAktuellerWert;
        private Infragistics.Win.Misc.UltraLabel lblMaxWunschVersSumme;
        private Infragistics.Win.Misc.UltraLabel lblMinWunschVersSumme;
        private InfoButton ibRichtwert;
        private Common_UI.Components.Input.CurrencyInput neMinVersSumme;
        private Infragistics.Win.Misc.UltraLabel ibIndividuelle;
        private Common_UI.Components.Input.CurrencyInput neAktuellerWert;
        private InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Infragistics.Win.Misc.UltraLabel label3;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Common_UI.Components.Input.CurrencyInput neHoechstVersSumme;
        private Common_UI.Components.Input.CurrencyInput neMinVersMonatlich;
        private Common_UI.Components.Input.CurrencyInput neHoechstVersMonatlich;
        private Common_UI.Components.Input.CurrencyInput neAktuellerWertMonatlich;
        private Common_UI.Components.Input.CurrencyInput neBestehendeAbsicherung;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Common_UI.Components.Input.CurrencyInput neNochOffeneAbsicherung;
        private Infragistics.Win.Misc.UltraLabel label6;
        /// <summary>
        /// The designer text is replaced by the formatted note in fillGUI whenever the minimum
        /// exceeds the open coverage.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblHinweis;
        /// <summary>
        /// Its legend colour is set on each fillGUI from the scenario's suitability list.
        /// </summary>
        private VorsorgeFarbe vfRLS;
        private LegendePfeile legende1;

    }
}
