/*
 * Adds a "Berechnungsvorgaben" group box to the shared income control. It holds two read-only
 * percentage fields: the marginal tax rate for the saving/loan phase and the one for the taxation
 * phase. DataUpdated first lets the base class refresh, then fills both fields from SteuerUtil for
 * the current client. The two info buttons open fixed help texts, and the calculator button opens
 * a modal entry dialog for the old-age rate.
 */
using Common_Base_Calc.Types.Finance;
using Common_Core.Util;
using EvraRia.Collection.Interfaces;
using Common_UI.ApplicationFrames;
using Common_UI.ButtonControls;
using Common_UI.Components.Input;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Tool_UI.WRR.ApplicationControls
{
    /// <summary>
    /// Income screen that adds the saving-phase and payout-phase marginal tax rates, with info and
    /// calculator buttons, to the shared income controls.
    /// </summary>
    public class Einkommen : Common_UI.ApplicationControls.Einkommen
    {
        /// <summary>
        /// Only Dispose reads this container, and it skips a null value; InitializeComponent here
        /// never assigns it.
        /// </summary>
        private IContainer components;
        private UltraGroupBox grpBerechnungsvorgaben;
        protected InfoButton btnInfoGrenzsteuersatzLeistungsphase;
        protected CalcButton btnRechnerSteuersatzLeistungsphase;
        private PercentageInput neGrenzsteuersatzLeistungsphase;
        private PercentageInput neGrenzsteuersatzAnsparphase;
        private UltraLabel label6;
        private UltraLabel label4;
        protected InfoButton btnInfoGrenzsteuerssatzAnsparphase;

        public Einkommen()
        {
            // InitializeComponent must run first so that the style and key-handler calls after it
            // work on the finished control tree, including the new group box.
            this.InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        public override void DataUpdated()
        {
            base.DataUpdated();
            // Both rate fields are read-only and are refilled from the client on every data
            // update, so any value typed into them would be overwritten here.
            this.neGrenzsteuersatzAnsparphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(this.Kunde);
            // Passing null means no list of amounts by date is given to the old-age rate
            // calculation.
            this.neGrenzsteuersatzLeistungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(this.Kunde, null);
        }

        private void btnRechnerSteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            // No dialog is opened while a data update is running or before a client is set.
            if (this.mUpdating || this.Kunde == null)
                return;
            // The dialog is shown modally and no result is read back, so the field shows a changed
            // rate only after the next DataUpdated.
            ErfassungGrenzsteuersatzImAlter dialog = new ErfassungGrenzsteuersatzImAlter();
            // The dialog title is set to the same text as the taxation-phase label and its info
            // box title.
            dialog.lblTitel.Text = "Steuersatz in der Besteuerungsphase";
            dialog.ShowDialog();
        }

        private void btnInfoGrenzsteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            // The first argument selects the help text; the title repeats the label of the
            // taxation-phase field.
            this.openInfoBox("InfoGrenzsteuersatzRentenphaseAlter", "Steuersatz in der Besteuerungsphase", "Info");
        }

        private void btnInfoGrenzsteuerssatzAnsparphase_Click(object sender, EventArgs e)
        {
            // Same as the other info button, but with the saving-phase key, and the title matches
            // label6.
            this.openInfoBox("InfoGrenzsteuersatzAnsparphase", "Steuersatz in der Anspar-/ Darlehensphase", "Info");
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
                this.components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Places the new group box at y = 428 below the inherited groups. Both base and new
        /// controls are wrapped in SuspendLayout/ResumeLayout and BeginInit/EndInit, so layout runs
        /// once at the end. The SetChildIndex(…, 0) calls bring each group to the front in turn, so
        /// the last one, grpBerechnungsvorgaben, ends up on top.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            PercentageDataFilter percentageDataFilter1 = new PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            PercentageDataFilter percentageDataFilter2 = new PercentageDataFilter();
            this.grpBerechnungsvorgaben = new UltraGroupBox();
            this.btnInfoGrenzsteuerssatzAnsparphase = new InfoButton();
            this.btnInfoGrenzsteuersatzLeistungsphase = new InfoButton();
            this.btnRechnerSteuersatzLeistungsphase = new CalcButton();
            this.neGrenzsteuersatzLeistungsphase = new PercentageInput();
            this.neGrenzsteuersatzAnsparphase = new PercentageInput();
            this.label6 = new UltraLabel();
            this.label4 = new UltraLabel();
            this.grpEinkommenVI.SuspendLayout();
            this.jahresbruttoeinkommenVI.BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            this.jahresbruttoeinkommenPA.BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            this.grpBerechnungsvorgaben.SuspendLayout();
            this.neGrenzsteuersatzLeistungsphase.BeginInit();
            this.neGrenzsteuersatzAnsparphase.BeginInit();
            this.SuspendLayout();
            this.detailmaskeSozialversicherung1.Location = new Point(2, 18);
            this.detailmaskeSozialversicherung1.Size = new Size(384, 89);
            this.detailmaskeNettoEinkommen1.Location = new Point(3, 19);
            this.detailmaskeNettoEinkommen1.Size = new Size(383, 155);
            this.btnEinkommenDetailVI.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.btnEinkommenDetailPA.Appearance.BorderColor = Color.FromArgb(127, 157, 185);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.btnInfoGrenzsteuerssatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.btnInfoGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.btnRechnerSteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.neGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.neGrenzsteuersatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.label6);
            this.grpBerechnungsvorgaben.Controls.Add((Control)this.label4);
            this.grpBerechnungsvorgaben.Location = new Point(9, 428);
            this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
            this.grpBerechnungsvorgaben.Size = new Size(397, 77);
            this.grpBerechnungsvorgaben.TabIndex = 7;
            this.grpBerechnungsvorgaben.TabStop = false;
            this.grpBerechnungsvorgaben.Text = "Berechnungsvorgaben";
            this.btnInfoGrenzsteuerssatzAnsparphase.BackColor = Color.Red;
            this.btnInfoGrenzsteuerssatzAnsparphase.ForeColor = Color.Red;
            this.btnInfoGrenzsteuerssatzAnsparphase.Location = new Point(265, 19);
            this.btnInfoGrenzsteuerssatzAnsparphase.Name = "btnInfoGrenzsteuerssatzAnsparphase";
            this.btnInfoGrenzsteuerssatzAnsparphase.Size = new Size(22, 22);
            this.btnInfoGrenzsteuerssatzAnsparphase.TabIndex = 301;
            this.btnInfoGrenzsteuerssatzAnsparphase.TabStop = false;
            this.btnInfoGrenzsteuerssatzAnsparphase.Tag = "infoButton";
            this.btnInfoGrenzsteuerssatzAnsparphase.Click += new EventHandler(this.btnInfoGrenzsteuerssatzAnsparphase_Click);
            this.btnInfoGrenzsteuersatzLeistungsphase.BackColor = Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.ForeColor = Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.Location = new Point(265, 45);
            this.btnInfoGrenzsteuersatzLeistungsphase.Name = "btnInfoGrenzsteuersatzLeistungsphase";
            this.btnInfoGrenzsteuersatzLeistungsphase.Size = new Size(22, 22);
            this.btnInfoGrenzsteuersatzLeistungsphase.TabIndex = 295;
            this.btnInfoGrenzsteuersatzLeistungsphase.TabStop = false;
            this.btnInfoGrenzsteuersatzLeistungsphase.Tag = "infoButton";
            this.btnInfoGrenzsteuersatzLeistungsphase.Click += new EventHandler(this.btnInfoGrenzsteuersatzLeistungsphase_Click);
            this.btnRechnerSteuersatzLeistungsphase.BackColor = Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.ForeColor = Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.Location = new Point(240, 45);
            this.btnRechnerSteuersatzLeistungsphase.Name = "btnRechnerSteuersatzLeistungsphase";
            this.btnRechnerSteuersatzLeistungsphase.Size = new Size(22, 22);
            this.btnRechnerSteuersatzLeistungsphase.TabIndex = 294;
            this.btnRechnerSteuersatzLeistungsphase.TabStop = false;
            this.btnRechnerSteuersatzLeistungsphase.Tag = "calcButton";
            this.btnRechnerSteuersatzLeistungsphase.Click += new EventHandler(this.btnRechnerSteuersatzLeistungsphase_Click);
            appearance1.BackColor = Color.FromArgb(212, 208, 200);
            appearance1.ForeColor = SystemColors.ControlText;
            appearance1.TextTrimming = TextTrimming.None;
            this.neGrenzsteuersatzLeistungsphase.Appearance = appearance1;
            this.neGrenzsteuersatzLeistungsphase.AutoSize = false;
            this.neGrenzsteuersatzLeistungsphase.BackColor = Color.FromArgb(212, 208, 200);
            this.neGrenzsteuersatzLeistungsphase.DataFilter = (IEditorDataFilter)percentageDataFilter1;
            this.neGrenzsteuersatzLeistungsphase.Location = new Point(290, 45);
            this.neGrenzsteuersatzLeistungsphase.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatzLeistungsphase.Name = "neGrenzsteuersatzLeistungsphase";
            this.neGrenzsteuersatzLeistungsphase.NumericType = NumericType.Decimal;
            this.neGrenzsteuersatzLeistungsphase.PromptChar = ' ';
            this.neGrenzsteuersatzLeistungsphase.ReadOnly = true;
            this.neGrenzsteuersatzLeistungsphase.Size = new Size(79, 22);
            this.neGrenzsteuersatzLeistungsphase.TabIndex = 293;
            this.neGrenzsteuersatzLeistungsphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGrenzsteuersatzLeistungsphase.TabStop = false;
            appearance2.BackColor = Color.FromArgb(212, 208, 200);
            appearance2.ForeColor = SystemColors.ControlText;
            appearance2.TextTrimming = TextTrimming.None;
            this.neGrenzsteuersatzAnsparphase.Appearance = appearance2;
            this.neGrenzsteuersatzAnsparphase.AutoSize = false;
            this.neGrenzsteuersatzAnsparphase.BackColor = Color.FromArgb(212, 208, 200);
            this.neGrenzsteuersatzAnsparphase.DataFilter = (IEditorDataFilter)percentageDataFilter2;
            this.neGrenzsteuersatzAnsparphase.Location = new Point(290, 19);
            this.neGrenzsteuersatzAnsparphase.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatzAnsparphase.Name = "neGrenzsteuersatzAnsparphase";
            this.neGrenzsteuersatzAnsparphase.NumericType = NumericType.Decimal;
            this.neGrenzsteuersatzAnsparphase.PromptChar = ' ';
            this.neGrenzsteuersatzAnsparphase.ReadOnly = true;
            this.neGrenzsteuersatzAnsparphase.Size = new Size(79, 22);
            this.neGrenzsteuersatzAnsparphase.TabIndex = 292;
            this.neGrenzsteuersatzAnsparphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGrenzsteuersatzAnsparphase.TabStop = false;
            this.label6.Font = new Font("Microsoft Sans Serif", 8.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.label6.Location = new Point(6, 19);
            this.label6.Name = "label6";
            this.label6.Size = new Size(253, 25);
            this.label6.TabIndex = 291;
            this.label6.Text = "Steuersatz in der Anspar-/ Darlehensphase";
            this.label4.Font = new Font("Microsoft Sans Serif", 8.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            this.label4.Location = new Point(6, 45);
            this.label4.Name = "label4";
            this.label4.Size = new Size(228, 22);
            this.label4.TabIndex = 290;
            this.label4.Text = "Steuersatz in der Besteuerungsphase";
            this.Controls.Add((Control)this.grpBerechnungsvorgaben);
            this.Name = "Einkommen";
            this.Controls.SetChildIndex((Control)this.pnlPartner, 0);
            this.Controls.SetChildIndex((Control)this.grpNettoeinkommen, 0);
            this.Controls.SetChildIndex((Control)this.grpSozialversicherungVI, 0);
            this.Controls.SetChildIndex((Control)this.grpEinkommenVI, 0);
            this.Controls.SetChildIndex((Control)this.grpBerechnungsvorgaben, 0);
            this.grpEinkommenVI.ResumeLayout(false);
            this.jahresbruttoeinkommenVI.EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            this.jahresbruttoeinkommenPA.EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            this.neGrenzsteuersatzLeistungsphase.EndInit();
            this.neGrenzsteuersatzAnsparphase.EndInit();
            this.ResumeLayout(false);
        }
    }
}
