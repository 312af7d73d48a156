/*
 * Extends the shared income page with a group of calculation settings: a retirement-age combo box,
 * two read-only marginal tax rate fields, and buttons that open dialogs or an info box.
 * DataUpdated refills the combo from the current program's age limits and the client's birth year,
 * selects the stored age and recomputes both rates. Choosing an age writes it to the client's base
 * data and, for a married client, also to the spouse unless the spouse's age was changed
 * separately. The designer code places this group alongside the inherited groups.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Types.Finance;
using Common_Core.Util;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Common_UI;
using Common_UI.ButtonControls;

namespace Tool_UI.TELRIDEX.ApplicationControls
{
    public class Einkommen : Common_UI.ApplicationControls.Einkommen
    {
        private System.ComponentModel.IContainer components;
        private global::Infragistics.Win.Misc.UltraGroupBox grpBerechnungsvorgaben;
        private global::Infragistics.Win.Misc.UltraLabel lblJahre;
        private global::Infragistics.Win.Misc.UltraLabel lblBeginn;
        private UltraComboEditor cbRentenbeginn;
        protected global::Common_UI.ButtonControls.InfoButton btnInfoGrenzsteuersatzLeistungsphase;
        protected global::Common_UI.ButtonControls.CalcButton btnRechnerSteuersatzLeistungsphase;
        private global::Common_UI.Components.Input.PercentageInput neGrenzsteuersatzLeistungsphase;
        private global::Common_UI.Components.Input.PercentageInput neGrenzsteuersatzAnsparphase;
        private global::Infragistics.Win.Misc.UltraLabel label6;
        private global::Infragistics.Win.Misc.UltraLabel label4;
        protected global::Common_UI.ButtonControls.CalcButton btnRentenbeginn;

        #region Construction, Initialization, Loading

        public Einkommen() : base()
        {
            // Controls are created first so that styling and key handler registration find them.
            this.InitializeComponent();
            this.setVisualStyle();
            this.registerKeyEventHandler(this);
        }

        #endregion

        #region Data Handling

        public override void DataUpdated()
        {
            base.DataUpdated();

            // The lowest age is the larger of the program minimum and the age reached in the year
            // after the calculation year, e.g. born 1970, calculation year 2024 gives 2024 - 1970
            // + 1 = 55, so a program minimum of 60 wins. If the maximum is below this, the list
            // stays empty.
            int minAlter = Math.Max(this.Kunde.getAktuellesProgramm().getMindestRentenbeginnalter(),
                AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - this.Kunde.getInteressent().getGeburtsdatum().getYear() + 1);
            int maxAlter = this.Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();

            // Cleared first because DataUpdated can run repeatedly and would otherwise add every
            // age again.
            this.cbRentenbeginn.Items.Clear();
            for (int i = minAlter; i <= maxAlter; i++)
                this.cbRentenbeginn.Items.Add(i);
            this.cbRentenbeginn.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI);

            // With no stored age, the client's age is set to the program maximum and read back, so
            // the combo shows a value.
            if (this.cbRentenbeginn.Value == null)
            {
                this.Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(this.Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                this.cbRentenbeginn.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI);
            }

            // Both rates are recomputed from the client on every update; the fields are read-only.
            this.neGrenzsteuersatzAnsparphase.Value = SteuerUtil.getGrenzsteuersatzGesamtHeute(this.Kunde);
            this.neGrenzsteuersatzLeistungsphase.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(this.Kunde, null);
        }

        /// <summary>
        /// Behandelt eine Änderung des Renteneintrittsalters
        /// </summary>
        private void cbRentenbeginn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The DropDown style allows typed text or an empty value; only whole numbers are
            // stored.
            if (!(this.cbRentenbeginn.Value is int))
                return;

            this.Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)this.cbRentenbeginn.Value);

            // The spouse's age is copied from the output value just read back, not from the combo.
            if (this.Kunde.isVerheiratet() && !this.Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert())
                this.Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));
        }

        #endregion

        #region Event Handlers

        private void btnRechnerSteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            // Nothing opens while the inherited update flag is set or no client is loaded.
            if (this.mUpdating || this.Kunde == null)
                return;

            Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzImAlter erfassung = new Common_UI.ApplicationFrames.ErfassungGrenzsteuersatzImAlter();
            erfassung.ShowDialog();
        }

        private void btnInfoGrenzsteuersatzLeistungsphase_Click(object sender, EventArgs e)
        {
            this.openInfoBox("InfoGrenzsteuersatzRentenphaseAlter", "Steuersatz Rentenphase", "Info");
        }

        private void btnRentenbeginn_Click(object sender, EventArgs e)
        {
            Common_UI.ApplicationFrames.ErfassungLebenserwartung erfassung = new Common_UI.ApplicationFrames.ErfassungLebenserwartung(true);
            erfassung.ShowDialog();
        }

        #endregion

        #region Windows Form Designer generated code

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Besides layout, this wires the three buttons' Click events and the combo's ValueChanged
        /// event to the handlers above, and suspends the inherited groups' layout until the new
        /// group has been added.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter1 = new Common_UI.Components.Input.PercentageDataFilter();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Common_UI.Components.Input.PercentageDataFilter percentageDataFilter2 = new Common_UI.Components.Input.PercentageDataFilter();
            this.grpBerechnungsvorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnRentenbeginn = new Common_UI.ButtonControls.CalcButton();
            this.btnInfoGrenzsteuersatzLeistungsphase = new Common_UI.ButtonControls.InfoButton();
            this.btnRechnerSteuersatzLeistungsphase = new Common_UI.ButtonControls.CalcButton();
            this.neGrenzsteuersatzLeistungsphase = new Common_UI.Components.Input.PercentageInput();
            this.neGrenzsteuersatzAnsparphase = new Common_UI.Components.Input.PercentageInput();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.cbRentenbeginn = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJahre = new Infragistics.Win.Misc.UltraLabel();
            this.lblBeginn = new Infragistics.Win.Misc.UltraLabel();
            this.grpEinkommenVI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).BeginInit();
            this.grpSozialversicherungVI.SuspendLayout();
            this.pnlPartner.SuspendLayout();
            this.grpSozialversicherungPartner.SuspendLayout();
            this.grpEinkommenPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).BeginInit();
            this.grpNettoeinkommen.SuspendLayout();
            this.grpBerechnungsvorgaben.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzLeistungsphase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzAnsparphase)).BeginInit();
            this.SuspendLayout();
            //
            // btnEinkommenDetailVI
            //
            this.btnEinkommenDetailVI.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            //
            // btnEinkommenDetailPA
            //
            this.btnEinkommenDetailPA.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(127)))), ((int)(((byte)(157)))), ((int)(((byte)(185)))));
            //
            // grpBerechnungsvorgaben
            //
            this.grpBerechnungsvorgaben.Controls.Add(this.btnRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnInfoGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.btnRechnerSteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzLeistungsphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.neGrenzsteuersatzAnsparphase);
            this.grpBerechnungsvorgaben.Controls.Add(this.label6);
            this.grpBerechnungsvorgaben.Controls.Add(this.label4);
            this.grpBerechnungsvorgaben.Controls.Add(this.cbRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblJahre);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblBeginn);
            this.grpBerechnungsvorgaben.Location = new System.Drawing.Point(9, 428);
            this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(397, 107);
            this.grpBerechnungsvorgaben.TabIndex = 7;
            this.grpBerechnungsvorgaben.TabStop = false;
            this.grpBerechnungsvorgaben.Text = "Berechnungsvorgaben";
            //
            // btnRentenbeginn
            //
            this.btnRentenbeginn.BackColor = System.Drawing.Color.Blue;
            this.btnRentenbeginn.ForeColor = System.Drawing.Color.Blue;
            this.btnRentenbeginn.Location = new System.Drawing.Point(262, 21);
            this.btnRentenbeginn.Name = "btnRentenbeginn";
            this.btnRentenbeginn.Size = new System.Drawing.Size(22, 22);
            this.btnRentenbeginn.TabIndex = 303;
            this.btnRentenbeginn.TabStop = false;
            this.btnRentenbeginn.Tag = "calcButton";
            this.btnRentenbeginn.Click += new System.EventHandler(this.btnRentenbeginn_Click);
            //
            // btnInfoGrenzsteuersatzLeistungsphase
            //
            this.btnInfoGrenzsteuersatzLeistungsphase.BackColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Red;
            this.btnInfoGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(262, 73);
            this.btnInfoGrenzsteuersatzLeistungsphase.Name = "btnInfoGrenzsteuersatzLeistungsphase";
            this.btnInfoGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
            this.btnInfoGrenzsteuersatzLeistungsphase.TabIndex = 295;
            this.btnInfoGrenzsteuersatzLeistungsphase.TabStop = false;
            this.btnInfoGrenzsteuersatzLeistungsphase.Tag = "infoButton";
            this.btnInfoGrenzsteuersatzLeistungsphase.Click += new System.EventHandler(this.btnInfoGrenzsteuersatzLeistungsphase_Click);
            //
            // btnRechnerSteuersatzLeistungsphase
            //
            this.btnRechnerSteuersatzLeistungsphase.BackColor = System.Drawing.Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.ForeColor = System.Drawing.Color.Blue;
            this.btnRechnerSteuersatzLeistungsphase.Location = new System.Drawing.Point(240, 73);
            this.btnRechnerSteuersatzLeistungsphase.Name = "btnRechnerSteuersatzLeistungsphase";
            this.btnRechnerSteuersatzLeistungsphase.Size = new System.Drawing.Size(22, 22);
            this.btnRechnerSteuersatzLeistungsphase.TabIndex = 294;
            this.btnRechnerSteuersatzLeistungsphase.TabStop = false;
            this.btnRechnerSteuersatzLeistungsphase.Tag = "calcButton";
            this.btnRechnerSteuersatzLeistungsphase.Click += new System.EventHandler(this.btnRechnerSteuersatzLeistungsphase_Click);
            //
            // neGrenzsteuersatzLeistungsphase
            //
            appearance1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGrenzsteuersatzLeistungsphase.Appearance = appearance1;
            this.neGrenzsteuersatzLeistungsphase.AutoSize = false;
            this.neGrenzsteuersatzLeistungsphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGrenzsteuersatzLeistungsphase.DataFilter = percentageDataFilter1;
            this.neGrenzsteuersatzLeistungsphase.Location = new System.Drawing.Point(290, 73);
            this.neGrenzsteuersatzLeistungsphase.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatzLeistungsphase.Name = "neGrenzsteuersatzLeistungsphase";
            this.neGrenzsteuersatzLeistungsphase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGrenzsteuersatzLeistungsphase.PromptChar = ' ';
            this.neGrenzsteuersatzLeistungsphase.ReadOnly = true;
            this.neGrenzsteuersatzLeistungsphase.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzLeistungsphase.TabIndex = 293;
            this.neGrenzsteuersatzLeistungsphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGrenzsteuersatzLeistungsphase.TabStop = false;
            //
            // neGrenzsteuersatzAnsparphase
            //
            appearance2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGrenzsteuersatzAnsparphase.Appearance = appearance2;
            this.neGrenzsteuersatzAnsparphase.AutoSize = false;
            this.neGrenzsteuersatzAnsparphase.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.neGrenzsteuersatzAnsparphase.DataFilter = percentageDataFilter2;
            this.neGrenzsteuersatzAnsparphase.Location = new System.Drawing.Point(290, 47);
            this.neGrenzsteuersatzAnsparphase.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatzAnsparphase.Name = "neGrenzsteuersatzAnsparphase";
            this.neGrenzsteuersatzAnsparphase.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGrenzsteuersatzAnsparphase.PromptChar = ' ';
            this.neGrenzsteuersatzAnsparphase.ReadOnly = true;
            this.neGrenzsteuersatzAnsparphase.Size = new System.Drawing.Size(79, 22);
            this.neGrenzsteuersatzAnsparphase.TabIndex = 292;
            this.neGrenzsteuersatzAnsparphase.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGrenzsteuersatzAnsparphase.TabStop = false;
            //
            // label6
            //
            this.label6.Location = new System.Drawing.Point(17, 47);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(176, 25);
            this.label6.TabIndex = 291;
            this.label6.Text = "Steuersatz in Ansparphase";
            //
            // label4
            //
            this.label4.Location = new System.Drawing.Point(17, 73);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(188, 22);
            this.label4.TabIndex = 290;
            this.label4.Text = "Steuersatz in Leistungsphase";
            //
            // cbRentenbeginn
            //
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbRentenbeginn.Location = new System.Drawing.Point(290, 21);
            this.cbRentenbeginn.Name = "cbRentenbeginn";
            this.cbRentenbeginn.Size = new System.Drawing.Size(51, 21);
            this.cbRentenbeginn.TabIndex = 8;
            this.cbRentenbeginn.ValueChanged += new System.EventHandler(this.cbRentenbeginn_SelectedIndexChanged);
            //
            // lblJahre
            //
            this.lblJahre.Location = new System.Drawing.Point(337, 21);
            this.lblJahre.Name = "lblJahre";
            this.lblJahre.Size = new System.Drawing.Size(49, 23);
            this.lblJahre.TabIndex = 2;
            this.lblJahre.Text = "Jahren";
            //
            // lblBeginn
            //
            this.lblBeginn.Location = new System.Drawing.Point(17, 21);
            this.lblBeginn.Name = "lblBeginn";
            this.lblBeginn.Size = new System.Drawing.Size(134, 23);
            this.lblBeginn.TabIndex = 1;
            this.lblBeginn.Text = "Rentenbeginn mit";
            //
            // Einkommen
            //
            this.Controls.Add(this.grpBerechnungsvorgaben);
            this.Name = "Einkommen";
            this.Controls.SetChildIndex(this.pnlPartner, 0);
            this.Controls.SetChildIndex(this.grpNettoeinkommen, 0);
            this.Controls.SetChildIndex(this.grpSozialversicherungVI, 0);
            this.Controls.SetChildIndex(this.grpEinkommenVI, 0);
            this.Controls.SetChildIndex(this.grpBerechnungsvorgaben, 0);
            this.grpEinkommenVI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenVI)).EndInit();
            this.grpSozialversicherungVI.ResumeLayout(false);
            this.pnlPartner.ResumeLayout(false);
            this.grpSozialversicherungPartner.ResumeLayout(false);
            this.grpEinkommenPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.jahresbruttoeinkommenPA)).EndInit();
            this.grpNettoeinkommen.ResumeLayout(false);
            this.grpBerechnungsvorgaben.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzLeistungsphase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatzAnsparphase)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
