/*
 * Shows a tax-saving calculation as one column of read-only amounts in a group box: the deductible
 * expenses under the law from 2010 and under the old law, their difference, the marginal tax rate,
 * and the yearly and monthly saving. The constructor builds every control in InitializeComponent,
 * and a caller then passes one result to setData. Only the monthly figure is computed here. The
 * two red info buttons each open a fixed info box through the inherited openInfoBox, and a
 * one-pixel panel separates the two totals from the rows below them.
 */
using Common_Core.Model.Adapter.Vorsorgeaufwendungen;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_UI.Components;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;
using System.Drawing;

namespace Common_UI.Vorsorgeaufwendungen.CustomControls
{
    /// <summary>
    /// Read-only summary panel. Every input is ReadOnly and TabStop false, so values come only from
    /// setData, never from the user.
    /// </summary>
    public class Steuerersparnis_VER : UIBasisControl
    {
        /// <summary>
        /// InitializeComponent never assigns this, so it stays null and Dispose skips it.
        /// </summary>
        private IContainer components = null;
        private UltraGroupBox grpSteuerersparnisKER;
        private InfoButton infoVorsorgeaufwendungenAEG;
        private InfoButton infoVorsorgeaufwendungenAltesRecht;
        private CurrencyInput naSteuerersparnisBEGProMonat;
        private CurrencyInput naSteuerersparnisBEG;
        private PercentageInput naGrenzsteuersatz;
        /// <summary>
        /// Shown at y=78 next to label5, "zusätzl. Vorsorgeaufwendungen ab 2010".
        /// </summary>
        private CurrencyInput naVorsorgeaufwendungenPlusBuergerEntlGJahrI;
        private CurrencyInput naVorsorgeaufwendungenVorBuergerEntlG;
        /// <summary>
        /// Holds the 2009 total, on the "alte Rechtslage" row at y=45.
        /// </summary>
        private CurrencyInput naVorsorgeaufwendungen;
        private UltraLabel label8;
        /// <summary>
        /// A solid border on a 445 by 1 panel at y=71 draws the line between the two totals and the
        /// derived rows.
        /// </summary>
        private UltraPanel panel1;
        private UltraLabel label7;
        private UltraLabel label6;
        private UltraLabel label5;
        private UltraLabel label4;
        private UltraLabel label3;

        public Steuerersparnis_VER()
            : base()
        {
            // Every field is null until this runs, so setData must not be called before
            // construction finishes.
            InitializeComponent();
        }

        /// <summary>
        /// Fills all fields from one calculation result. The marginal rate is passed in separately
        /// because the output object does not supply it.
        /// </summary>
        public void setData(OutputVorsorgeaufwendungen output, decimal grenzsteuersatz)
        {
            // The 2010 total goes into the top row at y=19, next to label4 "ab 2010", despite the
            // field's name. The rows are matched by Location, not by name.
            naVorsorgeaufwendungenVorBuergerEntlG.Value = output.getOutputVorsorgeaufwendungen2010().getIngesamtAbzugsfaehig2010();
            naVorsorgeaufwendungen.Value = output.getIngesamtAbzugsfaehig2009();
            // The difference is taken ready-made from the output and is not subtracted from the
            // two rows above.
            naVorsorgeaufwendungenPlusBuergerEntlGJahrI.Value = output.getDifferenzVorsorgeaufwendungen20102009();
            naGrenzsteuersatz.Value = grenzsteuersatz;
            // This goes to the "pro Jahr" row at y=130.
            naSteuerersparnisBEG.Value = output.getSteuerersparnisKVPVBeitraege();
            // Must run after the annual saving is set, because the monthly value is derived from
            // it. For example, 1200 / 12 = 100.
            naSteuerersparnisBEGProMonat.Value = naSteuerersparnisBEG.Value / 12;
        }

        /// <summary>
        /// Shows an infobox for Vorsorgeaufwendungen
        /// </summary>
        /// <param name="sender">Event Sender</param>
        /// <param name="e">EventArgs</param>
        private void infoVorsorgeaufwendungenAltesRecht_Click(object sender, EventArgs e)
        {
            // This button sits at y=19, on the "ab 2010" row, so it opens the info for the new
            // law, despite its name.
            this.openInfoBox("InfoVorsorgeaufwendungenNachBuergerEntlG", "Vorsorgeaufwendungen nach Rechtslage ab 2010", "Info Vorsorgeaufwendungen");
        }

        /// <summary>
        /// Shows an infobox for Vorsorgeaufwendungen
        /// </summary>
        /// <param name="sender">Event Sender</param>
        /// <param name="e">EventArgs</param>
        private void infoVorsorgeaufwendungenAEG_Click(object sender, EventArgs e)
        {
            // This button sits on the "alte Rechtslage" row at y=45.
            this.openInfoBox("InfoVorsorgeaufwendungenVorBuergerEntlG", "Vorsorgeaufwendungen nach alter Rechtslage", "Info Vorsorgeaufwendungen");
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // Child controls in Controls are disposed by base.Dispose, not here.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // This runs on both paths, whether disposing is true or false.
            base.Dispose(disposing);
        }

        #region Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            this.grpSteuerersparnisKER = new Infragistics.Win.Misc.UltraGroupBox();
            this.infoVorsorgeaufwendungenAEG = new Common_UI.ButtonControls.InfoButton();
            this.infoVorsorgeaufwendungenAltesRecht = new Common_UI.ButtonControls.InfoButton();
            this.naSteuerersparnisBEGProMonat = new Common_UI.Components.Input.CurrencyInput();
            this.naSteuerersparnisBEG = new Common_UI.Components.Input.CurrencyInput();
            this.naGrenzsteuersatz = new Common_UI.Components.Input.PercentageInput();
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI = new Common_UI.Components.Input.CurrencyInput();
            this.naVorsorgeaufwendungenVorBuergerEntlG = new Common_UI.Components.Input.CurrencyInput();
            this.naVorsorgeaufwendungen = new Common_UI.Components.Input.CurrencyInput();
            this.label8 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.grpSteuerersparnisKER.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisBEGProMonat)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisBEG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenVorBuergerEntlG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungen)).BeginInit();
            this.SuspendLayout();
            // 
            // grpSteuerersparnisKER
            // 
            this.grpSteuerersparnisKER.Controls.Add(this.infoVorsorgeaufwendungenAEG);
            this.grpSteuerersparnisKER.Controls.Add(this.infoVorsorgeaufwendungenAltesRecht);
            this.grpSteuerersparnisKER.Controls.Add(this.naSteuerersparnisBEGProMonat);
            this.grpSteuerersparnisKER.Controls.Add(this.naSteuerersparnisBEG);
            this.grpSteuerersparnisKER.Controls.Add(this.naGrenzsteuersatz);
            this.grpSteuerersparnisKER.Controls.Add(this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI);
            this.grpSteuerersparnisKER.Controls.Add(this.naVorsorgeaufwendungenVorBuergerEntlG);
            this.grpSteuerersparnisKER.Controls.Add(this.naVorsorgeaufwendungen);
            this.grpSteuerersparnisKER.Controls.Add(this.label8);
            this.grpSteuerersparnisKER.Controls.Add(this.panel1);
            this.grpSteuerersparnisKER.Controls.Add(this.label7);
            this.grpSteuerersparnisKER.Controls.Add(this.label6);
            this.grpSteuerersparnisKER.Controls.Add(this.label5);
            this.grpSteuerersparnisKER.Controls.Add(this.label4);
            this.grpSteuerersparnisKER.Controls.Add(this.label3);
            this.grpSteuerersparnisKER.Location = new System.Drawing.Point(0, 0);
            this.grpSteuerersparnisKER.Name = "grpSteuerersparnisKER";
            this.grpSteuerersparnisKER.Size = new System.Drawing.Size(458, 188);
            this.grpSteuerersparnisKER.TabIndex = 13;
            this.grpSteuerersparnisKER.TabStop = false;
            this.grpSteuerersparnisKER.Text = "Berechnung der Steuerersparnis";
            // 
            // infoVorsorgeaufwendungenAEG
            // 
            this.infoVorsorgeaufwendungenAEG.BackColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAEG.ForeColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAEG.Location = new System.Drawing.Point(326, 45);
            this.infoVorsorgeaufwendungenAEG.Name = "infoVorsorgeaufwendungenAEG";
            this.infoVorsorgeaufwendungenAEG.Size = new System.Drawing.Size(22, 22);
            this.infoVorsorgeaufwendungenAEG.TabIndex = 55;
            this.infoVorsorgeaufwendungenAEG.TabStop = false;
            this.infoVorsorgeaufwendungenAEG.Tag = "infoButton";
            this.infoVorsorgeaufwendungenAEG.Text = "infoButton2";
            this.infoVorsorgeaufwendungenAEG.Click += new System.EventHandler(this.infoVorsorgeaufwendungenAEG_Click);
            // 
            // infoVorsorgeaufwendungenAltesRecht
            // 
            this.infoVorsorgeaufwendungenAltesRecht.BackColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAltesRecht.ForeColor = System.Drawing.Color.Red;
            this.infoVorsorgeaufwendungenAltesRecht.Location = new System.Drawing.Point(326, 19);
            this.infoVorsorgeaufwendungenAltesRecht.Name = "infoVorsorgeaufwendungenAltesRecht";
            this.infoVorsorgeaufwendungenAltesRecht.Size = new System.Drawing.Size(22, 22);
            this.infoVorsorgeaufwendungenAltesRecht.TabIndex = 54;
            this.infoVorsorgeaufwendungenAltesRecht.TabStop = false;
            this.infoVorsorgeaufwendungenAltesRecht.Tag = "infoButton";
            this.infoVorsorgeaufwendungenAltesRecht.Text = "infoButton1";
            this.infoVorsorgeaufwendungenAltesRecht.Click += new System.EventHandler(this.infoVorsorgeaufwendungenAltesRecht_Click);
            // 
            // naSteuerersparnisBEGProMonat
            // 
            appearance36.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerersparnisBEGProMonat.Appearance = appearance36;
            this.naSteuerersparnisBEGProMonat.AutoSize = false;
            this.naSteuerersparnisBEGProMonat.Location = new System.Drawing.Point(353, 156);
            this.naSteuerersparnisBEGProMonat.MaskInput = "{currency:9.0}";
            this.naSteuerersparnisBEGProMonat.Name = "naSteuerersparnisBEGProMonat";
            this.naSteuerersparnisBEGProMonat.PromptChar = ' ';
            this.naSteuerersparnisBEGProMonat.ReadOnly = true;
            this.naSteuerersparnisBEGProMonat.Size = new System.Drawing.Size(93, 22);
            this.naSteuerersparnisBEGProMonat.TabIndex = 51;
            this.naSteuerersparnisBEGProMonat.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerersparnisBEGProMonat.TabStop = false;
            // 
            // naSteuerersparnisBEG
            // 
            appearance37.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSteuerersparnisBEG.Appearance = appearance37;
            this.naSteuerersparnisBEG.AutoSize = false;
            this.naSteuerersparnisBEG.Location = new System.Drawing.Point(353, 130);
            this.naSteuerersparnisBEG.MaskInput = "{currency:9.0}";
            this.naSteuerersparnisBEG.Name = "naSteuerersparnisBEG";
            this.naSteuerersparnisBEG.PromptChar = ' ';
            this.naSteuerersparnisBEG.ReadOnly = true;
            this.naSteuerersparnisBEG.Size = new System.Drawing.Size(93, 22);
            this.naSteuerersparnisBEG.TabIndex = 50;
            this.naSteuerersparnisBEG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSteuerersparnisBEG.TabStop = false;
            // 
            // naGrenzsteuersatz
            // 
            this.naGrenzsteuersatz.Location = new System.Drawing.Point(353, 104);
            this.naGrenzsteuersatz.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.naGrenzsteuersatz.MaskInput = "nnn.nn\\%";
            this.naGrenzsteuersatz.MaxValue = 100;
            this.naGrenzsteuersatz.MinValue = -2147483648;
            this.naGrenzsteuersatz.Name = "naGrenzsteuersatz";
            this.naGrenzsteuersatz.ReadOnly = true;
            this.naGrenzsteuersatz.Size = new System.Drawing.Size(93, 22);
            this.naGrenzsteuersatz.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never;
            this.naGrenzsteuersatz.TabIndex = 49;
            this.naGrenzsteuersatz.TabStop = false;
            this.naGrenzsteuersatz.Value = 0m;
            // 
            // naVorsorgeaufwendungenPlusBuergerEntlGJahrI
            // 
            appearance38.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.Appearance = appearance38;
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.AutoSize = false;
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.Location = new System.Drawing.Point(353, 78);
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.Name = "naVorsorgeaufwendungenPlusBuergerEntlGJahrI";
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.PromptChar = ' ';
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.ReadOnly = true;
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.TabIndex = 48;
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI.TabStop = false;
            // 
            // naVorsorgeaufwendungenVorBuergerEntlG
            // 
            appearance33.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungenVorBuergerEntlG.Appearance = appearance33;
            this.naVorsorgeaufwendungenVorBuergerEntlG.AutoSize = false;
            this.naVorsorgeaufwendungenVorBuergerEntlG.Location = new System.Drawing.Point(353, 19);
            this.naVorsorgeaufwendungenVorBuergerEntlG.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungenVorBuergerEntlG.Name = "naVorsorgeaufwendungenVorBuergerEntlG";
            this.naVorsorgeaufwendungenVorBuergerEntlG.PromptChar = ' ';
            this.naVorsorgeaufwendungenVorBuergerEntlG.ReadOnly = true;
            this.naVorsorgeaufwendungenVorBuergerEntlG.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungenVorBuergerEntlG.TabIndex = 47;
            this.naVorsorgeaufwendungenVorBuergerEntlG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungenVorBuergerEntlG.TabStop = false;
            // 
            // naVorsorgeaufwendungen
            // 
            appearance34.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVorsorgeaufwendungen.Appearance = appearance34;
            this.naVorsorgeaufwendungen.AutoSize = false;
            this.naVorsorgeaufwendungen.Location = new System.Drawing.Point(353, 45);
            this.naVorsorgeaufwendungen.MaskInput = "{currency:9.0}";
            this.naVorsorgeaufwendungen.Name = "naVorsorgeaufwendungen";
            this.naVorsorgeaufwendungen.PromptChar = ' ';
            this.naVorsorgeaufwendungen.ReadOnly = true;
            this.naVorsorgeaufwendungen.Size = new System.Drawing.Size(93, 22);
            this.naVorsorgeaufwendungen.TabIndex = 46;
            this.naVorsorgeaufwendungen.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVorsorgeaufwendungen.TabStop = false;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(8, 156);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(310, 22);
            this.label8.TabIndex = 44;
            this.label8.Text = "Steuerersparnis durch BürgerEntlG pro Monat";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.panel1.Location = new System.Drawing.Point(5, 71);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(445, 1);
            this.panel1.TabIndex = 43;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(8, 130);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(310, 22);
            this.label7.TabIndex = 42;
            this.label7.Text = "Steuerersparnis durch BürgerEntlG pro Jahr";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(8, 104);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(310, 22);
            this.label6.TabIndex = 41;
            this.label6.Text = "persönlicher Grenzsteuersatz";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 78);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(310, 22);
            this.label5.TabIndex = 40;
            this.label5.Text = "zusätzl. Vorsorgeaufwendungen ab 2010";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 19);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(304, 22);
            this.label4.TabIndex = 39;
            this.label4.Text = "Vorsorgeaufwendungen nach Rechtslage ab 2010";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 45);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(304, 22);
            this.label3.TabIndex = 38;
            this.label3.Text = "Vorsorgeaufwendungen nach alter Rechtslage";
            // 
            // Steuerersparnis_VER
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.grpSteuerersparnisKER);
            this.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.Name = "Steuerersparnis_VER";
            this.Size = new System.Drawing.Size(463, 197);
            this.Tag = "transparent";
            this.grpSteuerersparnisKER.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisBEGProMonat)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naSteuerersparnisBEG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenPlusBuergerEntlGJahrI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungenVorBuergerEntlG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.naVorsorgeaufwendungen)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
