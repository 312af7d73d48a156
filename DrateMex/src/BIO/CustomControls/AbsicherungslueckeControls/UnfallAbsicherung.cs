/*
 * Shows the accident-cover gap of a BIO scenario: the recommended sum, a desired sum set with a
 * scroll bar or a currency field, the existing cover and the open gap with a colour rating.
 * setData fetches the scenario from Kunde and must run first, then fillGUI copies the scenario's
 * Unfall values into the controls. Edits flow the other way: the scroll bar's ValueChanged handler
 * and the two editable fields' Validated handlers write into the scenario and call fillGUI to
 * redraw. The shared updating flag stops fillGUI from reentering and keeps its own control writes
 * from being taken as user input.
 */
using DrateMex.BIO.ApplicationFrames.BiometrischeRisiken;

using Common_UI.ApplicationImplementation.Base;
using Common_UI.ApplicationFrames;

using Common_UI.Components.Input;

using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Infragistics.Win.Misc;

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using EvnoTo.BIO.Model.SzenarioDaten;



namespace DrateMex.BIO.CustomControls.AbsicherungslueckeControls
{
    public class UnfallAbsicherung : UIBasisControl
    {
        /// <summary>
        /// Assigned in setData; fillGUI and every handler dereference it, so none of them may run
        /// before setData.
        /// </summary>
        private BIOSzenario szenario;
        /// <summary>
        /// True only while fillGUI is writing controls; fillGUI and the scroll bar handler read it.
        /// </summary>
        private bool updating;
    
        private System.ComponentModel.IContainer components;
        private Common_UI.Components.Input.CurrencyInput neVersSumme;
        private Infragistics.Win.Misc.UltraLabel label4;
        private Infragistics.Win.Misc.UltraLabel label5;
        private Common_UI.ButtonControls.InfoButton infoButton1;
        private Infragistics.Win.Misc.UltraLabel label2;
        private Common_UI.Components.Input.CurrencyInput neOffeneAbsicherung;
        private Infragistics.Win.Misc.UltraLabel label1;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Common_UI.Components.Input.CurrencyInput neabzglAbsicherung;
        /// <summary>
        /// This scroll bar and neAktuellerWert both edit the desired sum; fillGUI keeps the two in
        /// step after either changes.
        /// </summary>
        private System.Windows.Forms.HScrollBar sbAktuellerWert;
        private Infragistics.Win.Misc.UltraLabel lblMaxWunschVersSumme;
        private Infragistics.Win.Misc.UltraLabel lblMinWunschVersSumme;
        private Common_UI.Components.Input.CurrencyInput neAktuellerWert;
        /// <summary>
        /// Coloured in fillGUI through setLegendenFarbe.
        /// </summary>
        private VorsorgeFarbe vfUnfall;
        private LegendePfeile legende1;

        #region Konstruktoren

        public UnfallAbsicherung()
        {
            InitializeComponent();

            setVisualStyle();

            //
            // KeyEventHandler
            // 
            registerKeyEventHandler(this);
        }

        #endregion Konstruktoren

        #region Implementierung IControl

        public void setData()
        {
            // The scenario must be set here before fillGUI, which dereferences it unconditionally.
            this.szenario = (BIOSzenario)this.Kunde.getSzenario();

            // The limit labels are formatted as currency without decimals in the current culture
            // and capped at 2,000,000,000, so they match the scroll bar's ends.
            lblMinWunschVersSumme.Text = ueberpruefeInt(szenario.getUnfall().getMinVersicherungssummeCL()).ToString("C0");
            lblMaxWunschVersSumme.Text = ueberpruefeInt(szenario.getUnfall().getMaxVersicherungssummeCL()).ToString("C0");

			fillGUI();
        }

        public override void fillGUI()
        {
            // Reentrancy guard: assigning control values below raises ValueChanged, whose handler
            // would call fillGUI again and write the scroll bar's position back into the scenario.
            if (this.updating)
            {
                return;
            }

            this.updating = true;
            
            sbAktuellerWert.Minimum = (int)szenario.getUnfall().getMinVersicherungssummeCL();
            // The +9 keeps the maximum reachable by dragging: a WinForms scroll bar's highest user
            // value is Maximum - LargeChange + 1, so with LargeChange 10 the thumb stops at the CL
            // maximum itself. Capped like all values so the int cast cannot overflow.
            sbAktuellerWert.Maximum = ueberpruefeInt(szenario.getUnfall().getMaxVersicherungssummeCL() + 9);


            // The text field shows the stored desired sum unchanged, even outside min..max; only
            // the scroll bar falls back to the maximum.
            neAktuellerWert.Value = ueberpruefeInt(szenario.getUnfall().getGewuenschteVersicherungssummeCl());

            // Setting Value outside Minimum..Maximum throws, so a desired sum out of range is
            // shown with the thumb at the maximum instead.
            sbAktuellerWert.Value = sbValue(ueberpruefeInt(szenario.getUnfall().getMaxVersicherungssummeCL()),
                                            szenario.getUnfall().getMinVersicherungssummeCL(),
                                            szenario.getUnfall().getGewuenschteVersicherungssummeCl());

            // Recommended sum and open gap land in read-only fields; of these three, only
            // neabzglAbsicherung is editable and feeds a value back through its Validated handler.
            neVersSumme.Value = szenario.getUnfall().getEmpfohleneVersicherungssummeCL();
                                    
            neabzglAbsicherung.Value = szenario.getUnfall().getBestehendeAbsicherungCl();
            neOffeneAbsicherung.Value = szenario.getUnfall().getOffeneAbsicherungCL();
            // Index 1 of the suitability list supplies the colour for this accident rating.
            vfUnfall.setLegendenFarbe(szenario.getAbwuenscheLuecke().getEignungLueckeNachBestehenderVersorgung().get(1));
			
            // Reset only at the end; if a call above throws, updating stays true and every later
            // fillGUI call returns at once.
            this.updating = false;
        }
        
        #endregion Implementierung IControl

        #region Eventhandling

        #region Controls

        /// <summary>
        /// Returns the desired sum only when it lies in min..max inclusive; any value outside, too
        /// low or too high, falls back to the maximum.
        /// </summary>
        private int sbValue(decimal maxwert, decimal minwert, decimal gewuenschterwert)
        {
            if(gewuenschterwert <= maxwert && gewuenschterwert >= minwert)
            {
                return ueberpruefeInt(gewuenschterwert);
            }
            else
            {
                return ueberpruefeInt(maxwert);
            }

        }

        /// <summary>
        /// Clamps to 2,000,000,000 so the cast to int never overflows (e.g. 3,500,000,000 becomes
        /// 2,000,000,000). Values below int.MinValue are not clamped.
        /// </summary>
        private int ueberpruefeInt(decimal zahl)
        {
            if (zahl > 2000000000)
            {
                zahl = 2000000000;
            }

            return (int)zahl;

        }


        #endregion

        #region Button

        /// <summary>
        /// Wired to infoButton1's Click; opens the Unfall frame as a modal dialog, so this control
        /// waits until the dialog closes.
        /// </summary>
        private void calcUnfall_Click(object sender, System.EventArgs e)
        {
            DrateMex.BIO.ApplicationFrames.BiometrischeRisiken.Unfall unfall = new DrateMex.BIO.ApplicationFrames.BiometrischeRisiken.Unfall();
            unfall.ShowDialog();
        }
    
        #endregion Button

		/// <summary>
		/// Runs after the editable existing-cover field validates on losing focus; the value is
		/// stored with no range check.
		/// </summary>
		private void neabzglAbsicherung_Validated(object sender, System.EventArgs e)
		{
			// Stores the existing cover and redraws so the open gap and colour rating read the
			// updated scenario.
			szenario.getUnfall().setBestehendeAbsicherungCl(neabzglAbsicherung.Value);

			fillGUI();
		}

        private void sbAktuellerWert_ValueChanged(object sender, System.EventArgs e)
        {
            // The scroll bar's int Value is widened to decimal for the comparison with the stored
            // sum.
            decimal newValue = sbAktuellerWert.Value;

            // Changes made by fillGUI itself are ignored, so only a user move marks the sum as
            // changed and stores it.
            if (!this.updating && newValue != szenario.getUnfall().getGewuenschteVersicherungssummeCl())
            {
                this.szenario.getUnfall().setGeaendertVersicherungssummeCl(true);
                this.szenario.getUnfall().setGewuenschteVersicherungssummeCl(sbAktuellerWert.Value);
                // updating is false here, so fillGUI runs in full; the ValueChanged it raises by
                // setting the scroll bar again is ignored because updating is then true.
                this.fillGUI();
            }
        }

        private void neAktuellerWert_Validated(object sender, System.EventArgs e)
        {
            // The cap is applied before any comparison, so for example 3,000,000,000 typed in is
            // treated as 2,000,000,000.
            int newValue = ueberpruefeInt(neAktuellerWert.Value);
            
            // Range checks run only when the entered value differs from the stored one, so an
            // unchanged value is never clamped; fillGUI still runs to restore the display.
            if(newValue != szenario.getUnfall().getGewuenschteVersicherungssummeCl())
            {
                // The changed flag is set before clamping, so it is true even when the entry is
                // replaced by a limit.
                this.szenario.getUnfall().setGeaendertVersicherungssummeCl(true);

                int minValue = (int)szenario.getUnfall().getMinVersicherungssummeCL();
                int maxValue = ueberpruefeInt(szenario.getUnfall().getMaxVersicherungssummeCL());

                // Out-of-range input is reported and replaced by the nearest limit, e.g. 5,000
                // with a minimum of 10,000 is stored as 10,000.
                if (newValue < minValue)
                {
                    // {0:C} formats the limit as currency in the current culture; the modal box
                    // must be dismissed before the limit is stored.
                    new CustomMessageBox(string.Format("Der eingegebene Betrag muss mindestens {0:C} betragen.", minValue), "Hinweis").ShowDialog();
                    newValue = minValue;
                }
                else if (newValue > maxValue)
                {
                    new CustomMessageBox(string.Format("Der eingegebene Betrag darf nicht mehr als {0:C} betragen.", maxValue), "Hinweis").ShowDialog();
                    newValue = maxValue;
                }

                this.szenario.getUnfall().setGewuenschteVersicherungssummeCl(newValue);                                
            }
            
            // Runs in every case, so the field is rewritten with the stored, possibly clamped,
            // value and the scroll bar follows it.
            this.fillGUI();
        }
        #endregion Eventhandling

        #region Vom Component Designer generierter Code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // components is disposed only on an explicit Dispose (disposing true), not during
            // finalization; base.Dispose runs either way.
            if( disposing && components != null )
            {
                components.Dispose();
            }

            base.Dispose( disposing );
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            this.neVersSumme = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.neOffeneAbsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.neabzglAbsicherung = new Common_UI.Components.Input.CurrencyInput();
            this.neAktuellerWert = new Common_UI.Components.Input.CurrencyInput();
            this.sbAktuellerWert = new System.Windows.Forms.HScrollBar();
            this.lblMaxWunschVersSumme = new Infragistics.Win.Misc.UltraLabel();
            this.lblMinWunschVersSumme = new Infragistics.Win.Misc.UltraLabel();
            this.vfUnfall = new DrateMex.BIO.CustomControls.VorsorgeFarbe();
            this.legende1 = new DrateMex.BIO.CustomControls.LegendePfeile();
            ((System.ComponentModel.ISupportInitialize)(this.neVersSumme)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neabzglAbsicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerWert)).BeginInit();
            this.SuspendLayout();
            // 
            // neVersSumme
            // 
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neVersSumme.Appearance = appearance2;
            this.neVersSumme.AutoSize = false;
            this.neVersSumme.Location = new System.Drawing.Point(323, 33);
            this.neVersSumme.Name = "neVersSumme";
            this.neVersSumme.PromptChar = ' ';
            this.neVersSumme.ReadOnly = true;
            this.neVersSumme.Size = new System.Drawing.Size(120, 22);
            this.neVersSumme.TabIndex = 78;
            this.neVersSumme.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neVersSumme.TabStop = false;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(3, 66);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(293, 22);
            this.label4.TabIndex = 82;
            this.label4.Text = "Ihre individuelle Versicherungssumme";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(3, 9);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(524, 22);
            this.label5.TabIndex = 83;
            this.label5.Text = "Aufgrund Ihrer persönlichen Angaben empfehlen wir Ihnen eine Invaliditätsabsicher" +
                "ung";
            // 
            // infoButton1
            // 
            this.infoButton1.BackColor = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(295, 33);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 96;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Click += new System.EventHandler(this.calcUnfall_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(3, 154);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(230, 22);
            this.label2.TabIndex = 99;
            this.label2.Text = "abzüglich bestehende Absicherung";
            // 
            // neOffeneAbsicherung
            // 
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neOffeneAbsicherung.Appearance = appearance3;
            this.neOffeneAbsicherung.AutoSize = false;
            this.neOffeneAbsicherung.Location = new System.Drawing.Point(323, 180);
            this.neOffeneAbsicherung.Name = "neOffeneAbsicherung";
            this.neOffeneAbsicherung.PromptChar = ' ';
            this.neOffeneAbsicherung.ReadOnly = true;
            this.neOffeneAbsicherung.Size = new System.Drawing.Size(120, 22);
            this.neOffeneAbsicherung.TabIndex = 75;
            this.neOffeneAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neOffeneAbsicherung.TabStop = false;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 180);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(230, 22);
            this.label1.TabIndex = 100;
            this.label1.Text = "noch offene Absicherung";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(3, 33);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(284, 22);
            this.label7.TabIndex = 103;
            this.label7.Text = "in Höhe von";
            // 
            // neabzglAbsicherung
            // 
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neabzglAbsicherung.Appearance = appearance1;
            this.neabzglAbsicherung.AutoSize = false;
            this.neabzglAbsicherung.Location = new System.Drawing.Point(323, 154);
            this.neabzglAbsicherung.Name = "neabzglAbsicherung";
            this.neabzglAbsicherung.PromptChar = ' ';
            this.neabzglAbsicherung.Size = new System.Drawing.Size(120, 22);
            this.neabzglAbsicherung.TabIndex = 1;
            this.neabzglAbsicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neabzglAbsicherung.Validated += new System.EventHandler(this.neabzglAbsicherung_Validated);
            // 
            // neAktuellerWert
            // 
            appearance55.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neAktuellerWert.Appearance = appearance55;
            this.neAktuellerWert.AutoSize = false;
            this.neAktuellerWert.Location = new System.Drawing.Point(323, 66);
            this.neAktuellerWert.Name = "neAktuellerWert";
            this.neAktuellerWert.PromptChar = ' ';
            this.neAktuellerWert.Size = new System.Drawing.Size(120, 22);
            this.neAktuellerWert.TabIndex = 0;
            this.neAktuellerWert.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neAktuellerWert.Validated += new System.EventHandler(this.neAktuellerWert_Validated);
            // 
            // sbAktuellerWert
            // 
            this.sbAktuellerWert.Location = new System.Drawing.Point(255, 99);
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
            this.lblMaxWunschVersSumme.Location = new System.Drawing.Point(452, 119);
            this.lblMaxWunschVersSumme.Name = "lblMaxWunschVersSumme";
            this.lblMaxWunschVersSumme.Size = new System.Drawing.Size(71, 22);
            this.lblMaxWunschVersSumme.TabIndex = 100;
            this.lblMaxWunschVersSumme.Text = "300.000 €";
            this.lblMaxWunschVersSumme.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
            this.lblMaxWunschVersSumme.Appearance.TextVAlign = Infragistics.Win.VAlign.Bottom;
            // 
            // lblMinWunschVersSumme
            // 
            this.lblMinWunschVersSumme.Location = new System.Drawing.Point(255, 119);
            this.lblMinWunschVersSumme.Name = "lblMinWunschVersSumme";
            this.lblMinWunschVersSumme.Size = new System.Drawing.Size(62, 22);
            this.lblMinWunschVersSumme.TabIndex = 99;
            this.lblMinWunschVersSumme.Text = "10.000 €";
            // 
            // vfUnfall
            // 
            this.vfUnfall.Location = new System.Drawing.Point(302, 183);
            this.vfUnfall.Name = "vfUnfall";
            this.vfUnfall.Size = new System.Drawing.Size(16, 16);
            this.vfUnfall.TabIndex = 458;
            this.vfUnfall.TabStop = false;
            // 
            // legende1
            // 
            this.legende1.BackColor = System.Drawing.Color.Transparent;
            this.legende1.Location = new System.Drawing.Point(6, 284);
            this.legende1.Name = "legende1";
            this.legende1.Size = new System.Drawing.Size(555, 90);
            this.legende1.Style = null;
            this.legende1.TabIndex = 459;
            this.legende1.TextCaption = "Absicherungsbedarf nach Risikofragen und bestehender Absicherung";
            // 
            // UnfallAbsicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.legende1);
            this.Controls.Add(this.vfUnfall);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.neVersSumme);
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.lblMaxWunschVersSumme);
            this.Controls.Add(this.neAktuellerWert);
            this.Controls.Add(this.sbAktuellerWert);
            this.Controls.Add(this.lblMinWunschVersSumme);
            this.Controls.Add(this.neabzglAbsicherung);
            this.Controls.Add(this.neOffeneAbsicherung);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label1);
            this.Name = "UnfallAbsicherung";
            this.Size = new System.Drawing.Size(609, 431);
            ((System.ComponentModel.ISupportInitialize)(this.neVersSumme)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neOffeneAbsicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neabzglAbsicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neAktuellerWert)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion	
        #endregion Vom Component Designer generierter Code
    }
}
