/*
 * Shows a read-only breakdown of a property financing scenario in a dialog. The constructor builds
 * the controls, applies the base class's style and key handling, and then copies precomputed
 * values from the scenario data into currency fields. The upper group shows how the loan amount is
 * derived. The lower group shows the buyer's own financing cost. When the savings duration is
 * zero, the loan group is hidden and the cost group takes its place.
 */
namespace Tool_UI.WRR.ApplicationFrames
{
    using Common_UI.ApplicationImplementation.Base;
    using Infragistics.Win;
    using Infragistics.Win.Misc;
    using Infragistics.Win.UltraWinEditors;
    using Infragistics.Win.UltraWinMaskedEdit;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    public class InfoFinanzierungsaufwand : UIDetailmasken
    {
        private IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox grpAufwand;
        protected Common_UI.Components.Input.CurrencyInput neFinanzierungsaufwand;
        protected Common_UI.Components.Input.CurrencyInput neRiesterfoerderungDarlehensphase;
        protected Common_UI.Components.Input.CurrencyInput neDarlehenszinsen;
        protected Common_UI.Components.Input.CurrencyInput neDarlehenssumme;
        protected Common_UI.Components.Input.CurrencyInput neEigenkapital;
        private UltraLabel label7;
        private UltraLabel label6;
        private UltraLabel label5;
        private UltraLabel label4;
        private UltraLabel label2;
        private UltraPanel panel2;
        private UltraGroupBox grpDarlehen;
        private UltraPanel panel4;
        protected Common_UI.Components.Input.CurrencyInput neDarlehenssumme2;
        protected Common_UI.Components.Input.CurrencyInput neRiesterfoerderungAnsparphase;
        protected Common_UI.Components.Input.CurrencyInput neEigenkapital2;
        private UltraLabel label11;
        private UltraLabel label12;
        private UltraLabel label13;
        private UltraLabel label14;
        protected Common_UI.Components.Input.CurrencyInput neImmobilienpreis;

        public InfoFinanzierungsaufwand(Tool_Core.WRR.Model.SzenarioDaten.InfoFinanzierungsAufwand daten, int anspardauer)
        {
            this.InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
            // With no savings phase, the loan derivation is hidden and the cost group moves up so
            // no gap remains, for example from (12, 0xc5) to (12, 0x26).
            if (anspardauer == 0)
            {
                this.grpDarlehen.Visible = false;
                this.grpAufwand.Location = this.grpDarlehen.Location;
            }
            // This runs last because the controls must already exist before values are written to
            // them.
            this.fillGUI(daten);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Closing with OK is the dialog's only exit path, since the cancel button is hidden.
            base.DialogResult = DialogResult.OK;
            base.Close();
        }

        /// <summary>
        /// Nothing is calculated here; every value comes from the data object's getters. Equity and
        /// loan amount are each written to two controls because both groups list them.
        /// </summary>
        private void fillGUI(Tool_Core.WRR.Model.SzenarioDaten.InfoFinanzierungsAufwand daten)
        {
            this.neImmobilienpreis.Value = daten.getImmobilienpreis();
            this.neEigenkapital.Value = daten.getEigenkapital();
            this.neEigenkapital2.Value = daten.getEigenkapital();
            this.neRiesterfoerderungAnsparphase.Value = daten.getRiesterfoerderungAnsparphase();
            this.neDarlehenssumme.Value = daten.getDarlehenssumme();
            this.neDarlehenssumme2.Value = daten.getDarlehenssumme();
            this.neDarlehenszinsen.Value = daten.getDarlehenszinsen();
            this.neRiesterfoerderungDarlehensphase.Value = daten.getRiesterfoerderungDarlehensphase();
            this.neFinanzierungsaufwand.Value = daten.getFinanzierungsaufwand();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Every currency field is set ReadOnly with TabStop off, so the form only displays values.
        /// The base OK button is relabeled as the close button and wired to btnOk_Click.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.grpAufwand = new UltraGroupBox();
            this.panel2 = new UltraPanel();
            this.neFinanzierungsaufwand = new Common_UI.Components.Input.CurrencyInput();
            this.neRiesterfoerderungDarlehensphase = new Common_UI.Components.Input.CurrencyInput();
            this.neDarlehenszinsen = new Common_UI.Components.Input.CurrencyInput();
            this.neDarlehenssumme = new Common_UI.Components.Input.CurrencyInput();
            this.neEigenkapital = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new UltraLabel();
            this.label6 = new UltraLabel();
            this.label5 = new UltraLabel();
            this.label4 = new UltraLabel();
            this.label2 = new UltraLabel();
            this.grpDarlehen = new UltraGroupBox();
            this.panel4 = new UltraPanel();
            this.neDarlehenssumme2 = new Common_UI.Components.Input.CurrencyInput();
            this.neRiesterfoerderungAnsparphase = new Common_UI.Components.Input.CurrencyInput();
            this.neEigenkapital2 = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new UltraLabel();
            this.label12 = new UltraLabel();
            this.label13 = new UltraLabel();
            this.label14 = new UltraLabel();
            this.neImmobilienpreis = new Common_UI.Components.Input.CurrencyInput();
            base.pnlHeader.SuspendLayout();
            this.grpAufwand.SuspendLayout();
            ((ISupportInitialize) this.neFinanzierungsaufwand).BeginInit();
            ((ISupportInitialize) this.neRiesterfoerderungDarlehensphase).BeginInit();
            ((ISupportInitialize) this.neDarlehenszinsen).BeginInit();
            ((ISupportInitialize) this.neDarlehenssumme).BeginInit();
            ((ISupportInitialize) this.neEigenkapital).BeginInit();
            this.grpDarlehen.SuspendLayout();
            ((ISupportInitialize) this.neDarlehenssumme2).BeginInit();
            ((ISupportInitialize) this.neRiesterfoerderungAnsparphase).BeginInit();
            ((ISupportInitialize) this.neEigenkapital2).BeginInit();
            ((ISupportInitialize) this.neImmobilienpreis).BeginInit();
            base.SuspendLayout();
            this.lblTitel.Size = new Size(0xb2, 15);
            this.lblTitel.Text = "Eigener Finanzierungsaufwand";
            this.btnAbbrechen.Appearance.BorderColor = Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnAbbrechen.Location = new Point(0x1a6, 0x183);
            this.btnAbbrechen.Visible = false;
            this.btnOk.Appearance.BorderColor = Color.FromArgb(0x7f, 0x9d, 0xb9);
            this.btnOk.HotTrackAppearance.BackColor = Color.FromArgb(200, 0xd6, 0xe1);
            this.btnOk.Location = new Point(0xd0, 0x183);
            this.btnOk.Size = new Size(0x72, 0x19);
            this.btnOk.Text = "Schlie\x00dfen";
            this.btnOk.Click += new EventHandler(this.btnOk_Click);
            this.grpAufwand.Controls.Add(this.panel2);
            this.grpAufwand.Controls.Add(this.neFinanzierungsaufwand);
            this.grpAufwand.Controls.Add(this.neRiesterfoerderungDarlehensphase);
            this.grpAufwand.Controls.Add(this.neDarlehenszinsen);
            this.grpAufwand.Controls.Add(this.neDarlehenssumme);
            this.grpAufwand.Controls.Add(this.neEigenkapital);
            this.grpAufwand.Controls.Add(this.label7);
            this.grpAufwand.Controls.Add(this.label6);
            this.grpAufwand.Controls.Add(this.label5);
            this.grpAufwand.Controls.Add(this.label4);
            this.grpAufwand.Controls.Add(this.label2);
            this.grpAufwand.Location = new Point(12, 0xc5);
            this.grpAufwand.Name = "grpAufwand";
            this.grpAufwand.Size = new Size(0x1f0, 180);
            this.grpAufwand.TabIndex = 0x20;
            this.grpAufwand.TabStop = false;
            this.grpAufwand.Text = "Ermittlung eigener Finanzierungsaufwand";
            this.panel2.BorderStyle = UIElementBorderStyle.Solid;
            this.panel2.Location = new Point(20, 0x89);
            this.panel2.Name = "panel2";
            this.panel2.Size = new Size(0x1c8, 1);
            this.panel2.TabIndex = 0x22;
            appearance.TextTrimming = TextTrimming.None;
            this.neFinanzierungsaufwand.Appearance = appearance;
            this.neFinanzierungsaufwand.AutoSize = false;
            this.neFinanzierungsaufwand.Location = new Point(0x164, 0x90);
            this.neFinanzierungsaufwand.Name = "neFinanzierungsaufwand";
            this.neFinanzierungsaufwand.PromptChar = ' ';
            this.neFinanzierungsaufwand.ReadOnly = true;
            this.neFinanzierungsaufwand.Size = new Size(120, 0x16);
            this.neFinanzierungsaufwand.TabIndex = 0x20;
            this.neFinanzierungsaufwand.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neFinanzierungsaufwand.TabStop = false;
            appearance2.TextTrimming = TextTrimming.None;
            this.neRiesterfoerderungDarlehensphase.Appearance = appearance2;
            this.neRiesterfoerderungDarlehensphase.AutoSize = false;
            this.neRiesterfoerderungDarlehensphase.Location = new Point(0x164, 0x6d);
            this.neRiesterfoerderungDarlehensphase.Name = "neRiesterfoerderungDarlehensphase";
            this.neRiesterfoerderungDarlehensphase.PromptChar = ' ';
            this.neRiesterfoerderungDarlehensphase.ReadOnly = true;
            this.neRiesterfoerderungDarlehensphase.Size = new Size(120, 0x16);
            this.neRiesterfoerderungDarlehensphase.TabIndex = 0x1f;
            this.neRiesterfoerderungDarlehensphase.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neRiesterfoerderungDarlehensphase.TabStop = false;
            appearance3.TextTrimming = TextTrimming.None;
            this.neDarlehenszinsen.Appearance = appearance3;
            this.neDarlehenszinsen.AutoSize = false;
            this.neDarlehenszinsen.Location = new Point(0x164, 0x53);
            this.neDarlehenszinsen.Name = "neDarlehenszinsen";
            this.neDarlehenszinsen.PromptChar = ' ';
            this.neDarlehenszinsen.ReadOnly = true;
            this.neDarlehenszinsen.Size = new Size(120, 0x16);
            this.neDarlehenszinsen.TabIndex = 30;
            this.neDarlehenszinsen.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neDarlehenszinsen.TabStop = false;
            appearance4.TextTrimming = TextTrimming.None;
            this.neDarlehenssumme.Appearance = appearance4;
            this.neDarlehenssumme.AutoSize = false;
            this.neDarlehenssumme.Location = new Point(0x164, 0x39);
            this.neDarlehenssumme.Name = "neDarlehenssumme";
            this.neDarlehenssumme.PromptChar = ' ';
            this.neDarlehenssumme.ReadOnly = true;
            this.neDarlehenssumme.Size = new Size(120, 0x16);
            this.neDarlehenssumme.TabIndex = 0x1d;
            this.neDarlehenssumme.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neDarlehenssumme.TabStop = false;
            appearance5.TextTrimming = TextTrimming.None;
            this.neEigenkapital.Appearance = appearance5;
            this.neEigenkapital.AutoSize = false;
            this.neEigenkapital.Location = new Point(0x164, 30);
            this.neEigenkapital.Name = "neEigenkapital";
            this.neEigenkapital.PromptChar = ' ';
            this.neEigenkapital.ReadOnly = true;
            this.neEigenkapital.Size = new Size(120, 0x16);
            this.neEigenkapital.TabIndex = 0x1b;
            this.neEigenkapital.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neEigenkapital.TabStop = false;
            this.label7.Location = new Point(0x11, 0x90);
            this.label7.Name = "label7";
            this.label7.Size = new Size(0x125, 0x16);
            this.label7.TabIndex = 0x1a;
            this.label7.Text = "= eigener Finanzierungsaufwand ";
            this.label6.Location = new Point(0x11, 0x6d);
            this.label6.Name = "label6";
            this.label6.Size = new Size(0x125, 0x16);
            this.label6.TabIndex = 0x19;
            this.label6.Text = "abzgl. Riester-F\x00f6rderung (Darlehensphase)";
            this.label5.Location = new Point(0x11, 0x53);
            this.label5.Name = "label5";
            this.label5.Size = new Size(0x125, 0x16);
            this.label5.TabIndex = 0x18;
            this.label5.Text = "zzgl. Darlehenszinsen";
            this.label4.Location = new Point(0x11, 0x39);
            this.label4.Name = "label4";
            this.label4.Size = new Size(0x125, 0x16);
            this.label4.TabIndex = 0x17;
            this.label4.Text = "aufzunehmendes Darlehen";
            this.label2.Location = new Point(0x11, 30);
            this.label2.Name = "label2";
            this.label2.Size = new Size(0x125, 0x16);
            this.label2.TabIndex = 0x15;
            this.label2.Text = "Eigenkapital (aus eigener Leistung)";
            this.grpDarlehen.Controls.Add(this.panel4);
            this.grpDarlehen.Controls.Add(this.neDarlehenssumme2);
            this.grpDarlehen.Controls.Add(this.neRiesterfoerderungAnsparphase);
            this.grpDarlehen.Controls.Add(this.neEigenkapital2);
            this.grpDarlehen.Controls.Add(this.label11);
            this.grpDarlehen.Controls.Add(this.label12);
            this.grpDarlehen.Controls.Add(this.label13);
            this.grpDarlehen.Controls.Add(this.label14);
            this.grpDarlehen.Controls.Add(this.neImmobilienpreis);
            this.grpDarlehen.Location = new Point(12, 0x26);
            this.grpDarlehen.Name = "grpDarlehen";
            this.grpDarlehen.Size = new Size(0x1f0, 0x99);
            this.grpDarlehen.TabIndex = 0x21;
            this.grpDarlehen.TabStop = false;
            this.grpDarlehen.Text = "Ermittlung aufzunehmendes Darlehen";
            this.panel4.BorderStyle = UIElementBorderStyle.Solid;
            this.panel4.Location = new Point(20, 110);
            this.panel4.Name = "panel4";
            this.panel4.Size = new Size(0x1c8, 1);
            this.panel4.TabIndex = 0x21;
            appearance6.TextTrimming = TextTrimming.None;
            this.neDarlehenssumme2.Appearance = appearance6;
            this.neDarlehenssumme2.AutoSize = false;
            this.neDarlehenssumme2.Location = new Point(0x164, 0x75);
            this.neDarlehenssumme2.Name = "neDarlehenssumme2";
            this.neDarlehenssumme2.PromptChar = ' ';
            this.neDarlehenssumme2.ReadOnly = true;
            this.neDarlehenssumme2.Size = new Size(120, 0x16);
            this.neDarlehenssumme2.TabIndex = 0x1d;
            this.neDarlehenssumme2.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neDarlehenssumme2.TabStop = false;
            appearance7.TextTrimming = TextTrimming.None;
            this.neRiesterfoerderungAnsparphase.Appearance = appearance7;
            this.neRiesterfoerderungAnsparphase.AutoSize = false;
            this.neRiesterfoerderungAnsparphase.Location = new Point(0x164, 0x53);
            this.neRiesterfoerderungAnsparphase.Name = "neRiesterfoerderungAnsparphase";
            this.neRiesterfoerderungAnsparphase.PromptChar = ' ';
            this.neRiesterfoerderungAnsparphase.ReadOnly = true;
            this.neRiesterfoerderungAnsparphase.Size = new Size(120, 0x16);
            this.neRiesterfoerderungAnsparphase.TabIndex = 0x1c;
            this.neRiesterfoerderungAnsparphase.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neRiesterfoerderungAnsparphase.TabStop = false;
            appearance8.TextTrimming = TextTrimming.None;
            this.neEigenkapital2.Appearance = appearance8;
            this.neEigenkapital2.AutoSize = false;
            this.neEigenkapital2.Location = new Point(0x164, 0x39);
            this.neEigenkapital2.Name = "neEigenkapital2";
            this.neEigenkapital2.PromptChar = ' ';
            this.neEigenkapital2.ReadOnly = true;
            this.neEigenkapital2.Size = new Size(120, 0x16);
            this.neEigenkapital2.TabIndex = 0x1b;
            this.neEigenkapital2.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neEigenkapital2.TabStop = false;
            this.label11.Location = new Point(0x11, 0x75);
            this.label11.Name = "label11";
            this.label11.Size = new Size(0x125, 0x16);
            this.label11.TabIndex = 0x17;
            this.label11.Text = "= aufzunehmendes Darlehen";
            this.label12.Location = new Point(0x11, 0x53);
            this.label12.Name = "label12";
            this.label12.Size = new Size(0x14d, 0x16);
            this.label12.TabIndex = 0x16;
            this.label12.Text = "abzgl. Riester-F\x00f6rderung (Ansparphase, inkl. Zinsen) ";
            this.label13.Location = new Point(0x11, 0x39);
            this.label13.Name = "label13";
            this.label13.Size = new Size(0x125, 0x16);
            this.label13.TabIndex = 0x15;
            this.label13.Text = "abzgl. Eigenkapital (aus eigener Leistung)";
            this.label14.Location = new Point(0x11, 0x1f);
            this.label14.Name = "label14";
            this.label14.Size = new Size(0x125, 0x16);
            this.label14.TabIndex = 0;
            this.label14.Text = "Immobilienpreis";
            appearance9.TextTrimming = TextTrimming.None;
            this.neImmobilienpreis.Appearance = appearance9;
            this.neImmobilienpreis.AutoSize = false;
            this.neImmobilienpreis.Location = new Point(0x164, 0x1f);
            this.neImmobilienpreis.Name = "neImmobilienpreis";
            this.neImmobilienpreis.PromptChar = ' ';
            this.neImmobilienpreis.ReadOnly = true;
            this.neImmobilienpreis.Size = new Size(120, 0x16);
            this.neImmobilienpreis.TabIndex = 20;
            this.neImmobilienpreis.TabNavigation = MaskedEditTabNavigation.NextControl;
            this.neImmobilienpreis.TabStop = false;
            base.ClientSize = new Size(0x208, 0x1a0);
            base.Controls.Add(this.grpDarlehen);
            base.Controls.Add(this.grpAufwand);
            this.Font = new Font("Microsoft Sans Serif", 8.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            base.Name = "InfoFinanzierungsaufwand";
            this.Titel = "Eigener Finanzierungsaufwand";
            base.Controls.SetChildIndex(this.grpAufwand, 0);
            base.Controls.SetChildIndex(base.pnlHeader, 0);
            base.Controls.SetChildIndex(base.btnAbbrechen, 0);
            base.Controls.SetChildIndex(base.btnOk, 0);
            base.Controls.SetChildIndex(this.grpDarlehen, 0);
            base.pnlHeader.ResumeLayout(false);
            base.pnlHeader.PerformLayout();
            this.grpAufwand.ResumeLayout(false);
            ((ISupportInitialize) this.neFinanzierungsaufwand).EndInit();
            ((ISupportInitialize) this.neRiesterfoerderungDarlehensphase).EndInit();
            ((ISupportInitialize) this.neDarlehenszinsen).EndInit();
            ((ISupportInitialize) this.neDarlehenssumme).EndInit();
            ((ISupportInitialize) this.neEigenkapital).EndInit();
            this.grpDarlehen.ResumeLayout(false);
            ((ISupportInitialize) this.neDarlehenssumme2).EndInit();
            ((ISupportInitialize) this.neRiesterfoerderungAnsparphase).EndInit();
            ((ISupportInitialize) this.neEigenkapital2).EndInit();
            ((ISupportInitialize) this.neImmobilienpreis).EndInit();
            base.ResumeLayout(false);
        }
    }
}
