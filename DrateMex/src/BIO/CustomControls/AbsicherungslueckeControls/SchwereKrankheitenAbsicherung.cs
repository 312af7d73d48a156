/*
 * Lets the user pick a desired insured sum for the scenario's SKV data, within its minimum and
 * maximum benefit. It also shows the monthly contributions for both bounds, the existing cover,
 * the still-open gap and that gap's monthly contribution. setData must run first: it fetches the
 * scenario and stores three pension amounts, and fillGUI then copies the model values into the
 * scroll bar and currency fields. The scroll bar, the sum field and the existing-cover field each
 * write back to the model, clamping the sum through SetGewuenschteAbsicherungssumme, and then call
 * fillGUI to recompute everything. The updating flag, shared by fillGUI and the handlers, keeps
 * programmatic control changes from being written back.
 */
using System;
using System.Windows.Forms;
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Model.Szenariodaten.VALBEREL;
using Common_UI;
using Common_UI.ApplicationFrames;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;

namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    public class SchwereKrankheitenAbsicherung : UIBasisControl
    {
        /// <summary>
        /// The three pension amounts are set only in setData and are passed unchanged to the
        /// model's open-gap and existing-cover calculations on every fill and every existing-cover
        /// edit.
        /// </summary>
        private decimal rentenhoeheteilweiseBU;
        private decimal teilweiseErwerbsminderungsrente;
        private decimal volleErwerbsminderungsrente;
        /// <summary>
        /// Stays null until setData runs, so fillGUI or any handler that fires before then throws
        /// NullReferenceException.
        /// </summary>
        private BIOSzenario szenario;
        /// <summary>
        /// True only between the start and end of fillGUI's body. If a model call throws in
        /// between, the flag stays true, and every later fillGUI and scroll-bar change returns
        /// early.
        /// </summary>
        private bool updating;
        private System.ComponentModel.IContainer components = null;

        private HScrollBar sbAktuellerWert;

        private UltraLabel lblMaxWunschVersSumme;
        private UltraLabel lblMinWunschVersSumme;

        private InfoButton ibRichtwert;
        private CurrencyInput neMinVersSumme;
        private UltraLabel ibIndividuelle;
        private CurrencyInput neAktuellerWert;
        private InfoButton infoButton1;
        private UltraLabel label1;
        private UltraLabel label2;
        private UltraLabel label3;
        private UltraLabel label4;
        private CurrencyInput neHoechstVersSumme;
        private CurrencyInput neMinVersMonatlich;
        private CurrencyInput neHoechstVersMonatlich;
        private CurrencyInput neAktuellerWertMonatlich;
        private CurrencyInput neBestehendeAbsicherung;
        private UltraLabel label5;
        private CurrencyInput neNochOffeneAbsicherung;
        private UltraLabel label6;
        private UltraLabel lblHinweis;
        private VorsorgeFarbe vfSKV;

        /// <summary>
        /// Per-instance flag, so each new control marks the SKV data dirty once.
        /// </summary>
        private bool firsStart = true;
        private LegendePfeile legende1;

        /// <summary>
        /// Builds the designer controls, then applies styling and key handling. No data is loaded
        /// here, so the designer's placeholder range and label texts show until setData is called.
        /// </summary>
        public SchwereKrankheitenAbsicherung()
        {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
        }

        /// <summary>
        /// Must be called before fillGUI: it loads the scenario and the three pension figures that
        /// the gap calculations use.
        /// </summary>
        public void setData(decimal volleErwerbsminderungsrente1, decimal teilweiseErwerbsminderungsrente1, decimal rentenhoeheteilweiseBU1)
        {
            // The cast throws InvalidCastException if the customer's scenario is not a
            // BIOSzenario.
            szenario = (BIOSzenario) Kunde.getSzenario();
            volleErwerbsminderungsrente = volleErwerbsminderungsrente1;
            teilweiseErwerbsminderungsrente = teilweiseErwerbsminderungsrente1;
            rentenhoeheteilweiseBU = rentenhoeheteilweiseBU1;
            
            // Labels under the scroll bar use the same rounded-up minimum and capped maximum as
            // the bar's range.
            lblMinWunschVersSumme.Text = ueberpruefeInt(Math.Ceiling(szenario.getSKV().getMinLeistung()), false).ToString("C0");
            lblMaxWunschVersSumme.Text = ueberpruefeInt(szenario.getSKV().getMaxLeistung(), false).ToString("C0");

            fillGUI();
        }

        public override void fillGUI()
        {
            // Runs once per control instance, before the re-entry guard, so the SKV data is marked
            // dirty on the first fill even if a later call is swallowed by the guard.
            if (firsStart)
            {
                firsStart = false;
                szenario.getSKV().setDirty(true);
            }
            // Guard against re-entry: setting sbAktuellerWert.Value below raises ValueChanged,
            // whose handler calls fillGUI again; the flag makes that handler return early.
            if (updating) return;
            updating = true;
            // Read once so that the bar's Minimum, the minimum field and the notice comparison all
            // use the same unrounded value, except where it is explicitly rounded up.
            var min = szenario.getSKV().getMinLeistung();
            
            // Computed before any control is touched so the notice check below compares against
            // this same figure.
            decimal offeneAbsicherungCL = szenario.getSKV().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            sbAktuellerWert.Minimum = ueberpruefeInt(Math.Ceiling(min), false);
            // The extra 9 lets the thumb reach the real maximum: a ScrollBar's reachable Value
            // stops at Maximum - LargeChange + 1, which with the designer's LargeChange of 10
            // gives exactly getMaxLeistung(). The designer pair 309/10 follows the same rule.
            sbAktuellerWert.Maximum = ueberpruefeInt(szenario.getSKV().getMaxLeistung() + 9, false);
            // A stored sum outside [Minimum, Maximum] is replaced by the upper bound here, not the
            // nearest bound; assigning an out-of-range Value to a ScrollBar would throw
            // ArgumentOutOfRangeException.
            sbAktuellerWert.Value = sbValue(ueberpruefeInt(szenario.getSKV().getMaxLeistung() + 9, false), ueberpruefeInt(Math.Ceiling(min), false), Math.Round(szenario.getSKV().getGewuenschteVersicherungssumme(), MidpointRounding.AwayFromZero));

            neHoechstVersSumme.Value = szenario.getSKV().getMaxLeistung();
            neHoechstVersMonatlich.Value = szenario.getSKV().getMaxBeitrag();
            neMinVersSumme.Value = min;
            neMinVersMonatlich.Value = szenario.getSKV().getMinBeitrag();
            // showMessage is false so refreshing the screen never pops a dialog, even if the
            // stored sum lies outside the current bounds.
            SetGewuenschteAbsicherungssumme(szenario.getSKV().getGewuenschteVersicherungssumme(), false);
            // Reads the sum back after the clamp above, so the field shows the clamped value. A
            // stored 5,000 with a minimum of 10,000 is rewritten to and displayed as 10,000.
            neAktuellerWert.Value = szenario.getSKV().getGewuenschteVersicherungssumme();
            neNochOffeneAbsicherung.Value = offeneAbsicherungCL;
            neBestehendeAbsicherung.Value = szenario.getSKV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU); ;
            neAktuellerWertMonatlich.Value = szenario.getSKV().getBeitragOffeneAbsicherungCL();

            // Only the first entry of the suitability list sets the colour marker next to the
            // open-gap field.
            vfSKV.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(0));

            // When the open gap is smaller than the minimum sum, no policy can cover it, so the
            // monthly premium for it is hidden and the notice is shown instead.
            if (min > offeneAbsicherungCL)
            {
                neAktuellerWertMonatlich.Visible = false;
                lblHinweis.Visible = true;
                lblHinweis.Text = string.Format("Beachte: Die noch offene Absicherung von {0:C} liegt unter der Mindestversicherungssumme von {1:C}.", offeneAbsicherungCL, min);
            }
            else
            {
                neAktuellerWertMonatlich.Visible = true;
                lblHinweis.Visible = false;
            }
            updating = false;
        }

        /// <summary>
        /// Both bounds are inclusive. With max 300,009 and min 10,000, a desired 300,009 is kept,
        /// while 350,000 or 9,999 returns 300,009.
        /// </summary>
        private int sbValue(decimal maxwert, decimal minwert, decimal gewuenschterwert)
        {
            if (gewuenschterwert <= maxwert && gewuenschterwert >= minwert)
                return ueberpruefeInt(gewuenschterwert, false);
            return ueberpruefeInt(maxwert, false);
        }

        /// <summary>
        /// Only the upper side is capped, so negative inputs pass through to the cast unchanged.
        /// </summary>
        private int ueberpruefeInt(decimal zahl, bool showMessage)
        {
            // Values above 2,000,000,000 are capped so the (int) cast stays within Int32 (max
            // 2,147,483,647). Fractions are truncated, e.g. 10,000.9 becomes 10,000.
            if (zahl > (decimal) 2000000000.0)
            {
                zahl = (decimal) 2000000000.0;
                // No message is shown while fillGUI runs; every call in this class passes
                // showMessage false anyway.
                if (!updating)
                {
                    if (showMessage)
                        new CustomMessageBox(string.Format("Der eingegebene Betrag darf nicht mehr als {0:C} betragen.", zahl), "Hinweis").ShowDialog();
                }
                
            }
            return (int) zahl;
        }
        
        /// <summary>
        /// Opens the modal info box on the minimum insured sum.
        /// </summary>
        private void ibRichtwert_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBioSKVMindestversicherungssumme", "Mindestversicherungssumme", "Mindestversicherungssumme");
        }
        
        private void sbAktuellerWert_ValueChanged(object sender, EventArgs e)
        {
            // The value is read before the guard, but nothing is written while updating is true,
            // so programmatic changes from fillGUI never reach the model.
            decimal wert = sbAktuellerWert.Value;
            if (updating) return;
            // Skips the clamp and refill when the thumb lands on the stored sum, avoiding a
            // redundant fillGUI.
            if (wert == szenario.getSKV().getGewuenschteVersicherungssumme()) return;
            SetGewuenschteAbsicherungssumme(wert);
            fillGUI();
        }

        /// <summary>
        /// Runs each time focus leaves the field after validation, even without a change.
        /// showMessage keeps its default of true, so an out-of-range entry shows a dialog before it
        /// is clamped and the screen is refilled.
        /// </summary>
        private void neAktuellerWert_Validated(object sender, EventArgs e)
        {
            SetGewuenschteAbsicherungssumme(neAktuellerWert.Value);
            fillGUI();
        }

        /// <summary>
        /// Every call marks the SKV default as changed, including the one made by each fillGUI, so
        /// simply showing the screen also sets the flag.
        /// </summary>
        private void SetGewuenschteAbsicherungssumme(decimal absicherungssumme, bool showMessage = true)
        {
            // The flag is set before the clamp and store, so it is set even when the clamped value
            // equals the stored one.
            szenario.getSKV().setDefaultGeandert(true);
            // The minimum is rounded up so the stored sum is a whole amount; e.g. a minimum of
            // 9,999.40 clamps inputs to 10,000.
            szenario.getSKV().setGewuenschteVersicherungssumme(setMinMAX(absicherungssumme, Math.Ceiling(szenario.getSKV().getMinLeistung()), szenario.getSKV().getMaxLeistung(), showMessage));
        }

        /// <summary>
        /// Clamps to [minWert, maxWert]. If minWert exceeds maxWert, a value below minWert still
        /// returns minWert, so the result can exceed the maximum.
        /// </summary>
        private decimal setMinMAX(decimal aktuellerWert, decimal minWert, decimal maxWert, bool showMessage = true)
        {
            // Values exactly equal to a bound pass unchanged and show no dialog. For example, with
            // bounds 10,000 to 300,000, an input of 400,000 shows the maximum dialog and returns
            // 300,000.
            if (aktuellerWert < minWert)
            {
                if (showMessage)
                {
                    new CustomMessageBox(string.Format("Der eingegebene Betrag muss mindestens {0:C} betragen.", minWert), "Hinweis").ShowDialog();
                }
                aktuellerWert = minWert;
            }
            else if (aktuellerWert > maxWert)
            {
                if (showMessage)
                {
                    new CustomMessageBox(string.Format("Der eingegebene Betrag darf nicht mehr als {0:C} betragen.", maxWert), "Hinweis").ShowDialog();
                }
                aktuellerWert = maxWert;
            }
            return aktuellerWert;
        }

        /// <summary>
        /// Shows the maximum-sum HTML info modally at a fixed width of 800 and height of 715.
        /// </summary>
        private void infoButton1_Click(object sender, EventArgs e)
        {
            new HTMLInfoBox("SKVHoechstmoeglicheSumme", "Höchstmögliche Versicherungssumme", "Höchstmögliche Versicherungssumme", 800) {Height = 715}.ShowDialog();
        }

        private void neBestehendeAbsicherung_Validated(object sender, EventArgs e)
        {
            // The edited value is compared with the model total computed from the same three
            // pension amounts that fillGUI uses for display.
            var neuerWert = neBestehendeAbsicherung.Value;
            var alterWert = szenario.getSKV().getBestehendeAbsicherungGesamt(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente, rentenhoeheteilweiseBU);
            // Returning here avoids rewriting an unchanged value and another full refill whenever
            // focus merely leaves the field.
            if (neuerWert == alterWert) return;
            // The desired sum is re-clamped before the new existing cover is stored, then fillGUI
            // recalculates the open gap from both.
            SetGewuenschteAbsicherungssumme(neAktuellerWert.Value);
            // Stores the user's figure as entered, with no clamping. The next fillGUI derives both
            // the displayed existing cover and the open gap from it.
            szenario.getSKV().setBestehendeAbsicherung(neuerWert);
            fillGUI();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is only non-null if the designer created a container; the child controls
            // are disposed by the base class through the Controls collection.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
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
            this.vfSKV = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.legende1 = new DrateMex.BIO.CustomControls.LegendePfeile();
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
            appearance1.TextHAlignAsString = "Right";
            appearance1.TextVAlignAsString = "Bottom";
            this.lblMaxWunschVersSumme.Appearance = appearance1;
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
            appearance2.BackColor = System.Drawing.Color.Red;
            appearance2.ForeColor = System.Drawing.Color.Red;
            this.ibRichtwert.Appearance = appearance2;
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
            appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neMinVersSumme.Appearance = appearance3;
            this.neMinVersSumme.AutoSize = false;
            this.neMinVersSumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neMinVersSumme.Location = new System.Drawing.Point(323, 30);
            this.neMinVersSumme.Name = "neMinVersSumme";
            this.neMinVersSumme.PromptChar = ' ';
            this.neMinVersSumme.ReadOnly = true;
            this.neMinVersSumme.Size = new System.Drawing.Size(120, 22);
            this.neMinVersSumme.TabIndex = 78;
            this.neMinVersSumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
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
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAktuellerWert.Appearance = appearance4;
            this.neAktuellerWert.AutoSize = false;
            this.neAktuellerWert.Location = new System.Drawing.Point(323, 84);
            this.neAktuellerWert.Name = "neAktuellerWert";
            this.neAktuellerWert.PromptChar = ' ';
            this.neAktuellerWert.Size = new System.Drawing.Size(120, 22);
            this.neAktuellerWert.TabIndex = 0;
            this.neAktuellerWert.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neAktuellerWert.Validated += new System.EventHandler(this.neAktuellerWert_Validated);
            // 
            // infoButton1
            // 
            appearance5.BackColor = System.Drawing.Color.Red;
            appearance5.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance5;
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
            appearance6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neHoechstVersSumme.Appearance = appearance6;
            this.neHoechstVersSumme.AutoSize = false;
            this.neHoechstVersSumme.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neHoechstVersSumme.Location = new System.Drawing.Point(323, 58);
            this.neHoechstVersSumme.Name = "neHoechstVersSumme";
            this.neHoechstVersSumme.PromptChar = ' ';
            this.neHoechstVersSumme.ReadOnly = true;
            this.neHoechstVersSumme.Size = new System.Drawing.Size(120, 22);
            this.neHoechstVersSumme.TabIndex = 117;
            this.neHoechstVersSumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neHoechstVersSumme.TabStop = false;
            // 
            // neMinVersMonatlich
            // 
            appearance7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neMinVersMonatlich.Appearance = appearance7;
            this.neMinVersMonatlich.AutoSize = false;
            this.neMinVersMonatlich.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neMinVersMonatlich.Location = new System.Drawing.Point(565, 30);
            this.neMinVersMonatlich.Name = "neMinVersMonatlich";
            this.neMinVersMonatlich.PromptChar = ' ';
            this.neMinVersMonatlich.ReadOnly = true;
            this.neMinVersMonatlich.Size = new System.Drawing.Size(120, 22);
            this.neMinVersMonatlich.TabIndex = 118;
            this.neMinVersMonatlich.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neMinVersMonatlich.TabStop = false;
            // 
            // neHoechstVersMonatlich
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neHoechstVersMonatlich.Appearance = appearance8;
            this.neHoechstVersMonatlich.AutoSize = false;
            this.neHoechstVersMonatlich.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neHoechstVersMonatlich.Location = new System.Drawing.Point(565, 58);
            this.neHoechstVersMonatlich.Name = "neHoechstVersMonatlich";
            this.neHoechstVersMonatlich.PromptChar = ' ';
            this.neHoechstVersMonatlich.ReadOnly = true;
            this.neHoechstVersMonatlich.Size = new System.Drawing.Size(120, 22);
            this.neHoechstVersMonatlich.TabIndex = 119;
            this.neHoechstVersMonatlich.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neHoechstVersMonatlich.TabStop = false;
            // 
            // neAktuellerWertMonatlich
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neAktuellerWertMonatlich.Appearance = appearance9;
            this.neAktuellerWertMonatlich.AutoSize = false;
            this.neAktuellerWertMonatlich.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neAktuellerWertMonatlich.Location = new System.Drawing.Point(565, 199);
            this.neAktuellerWertMonatlich.Name = "neAktuellerWertMonatlich";
            this.neAktuellerWertMonatlich.PromptChar = ' ';
            this.neAktuellerWertMonatlich.ReadOnly = true;
            this.neAktuellerWertMonatlich.Size = new System.Drawing.Size(120, 22);
            this.neAktuellerWertMonatlich.TabIndex = 120;
            this.neAktuellerWertMonatlich.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
            this.neAktuellerWertMonatlich.TabStop = false;
            // 
            // neBestehendeAbsicherung
            // 
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neBestehendeAbsicherung.Appearance = appearance10;
            this.neBestehendeAbsicherung.AutoSize = false;
            this.neBestehendeAbsicherung.Location = new System.Drawing.Point(323, 173);
            this.neBestehendeAbsicherung.Name = "neBestehendeAbsicherung";
            this.neBestehendeAbsicherung.PromptChar = ' ';
            this.neBestehendeAbsicherung.Size = new System.Drawing.Size(120, 22);
            this.neBestehendeAbsicherung.TabIndex = 121;
            this.neBestehendeAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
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
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.neNochOffeneAbsicherung.Appearance = appearance11;
            this.neNochOffeneAbsicherung.AutoSize = false;
            this.neNochOffeneAbsicherung.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neNochOffeneAbsicherung.Location = new System.Drawing.Point(323, 199);
            this.neNochOffeneAbsicherung.Name = "neNochOffeneAbsicherung";
            this.neNochOffeneAbsicherung.PromptChar = ' ';
            this.neNochOffeneAbsicherung.ReadOnly = true;
            this.neNochOffeneAbsicherung.Size = new System.Drawing.Size(120, 22);
            this.neNochOffeneAbsicherung.TabIndex = 124;
            this.neNochOffeneAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.None;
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
            this.lblHinweis.TabIndex = 125;
            this.lblHinweis.Text = "Beachte: Die noch offene Absicherung von <varOffeneAbsicherungCLSKV bzw. RLS> lie" +
                "gt unter der Mindestversicherungssumme von {0}.";
            // 
            // vfSKV
            // 
            this.vfSKV.BorderShadowColor = System.Drawing.Color.Empty;
            this.vfSKV.Location = new System.Drawing.Point(302, 202);
            this.vfSKV.Name = "vfSKV";
            this.vfSKV.Size = new System.Drawing.Size(16, 16);
            this.vfSKV.TabIndex = 457;
            // 
            // legende1
            // 
            this.legende1.BackColor = System.Drawing.Color.Transparent;
            this.legende1.Location = new System.Drawing.Point(6, 284);
            this.legende1.Name = "legende1";
            this.legende1.Size = new System.Drawing.Size(555, 90);
            this.legende1.Style = null;
            this.legende1.TabIndex = 458;
            this.legende1.TextCaption = "Absicherungsbedarf nach Risikofragen und bestehender Absicherung";
            // 
            // SchwereKrankheitenAbsicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.legende1);
            this.Controls.Add(this.vfSKV);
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
            this.Name = "SchwereKrankheitenAbsicherung";
            this.Size = new System.Drawing.Size(741, 460);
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
    }
}
