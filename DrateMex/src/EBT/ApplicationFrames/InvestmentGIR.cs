/*
 * A dialog for choosing the GIR fund type, which is stored on the scenario's PRIDEREN provision
 * path. The constructor builds the controls, fetches the scenario through Kunde, keeps a snapshot
 * of the current type and then draws the view. A radio-button handler writes its own type into the
 * scenario and redraws through fillGUI. fillGUI reads the type back and sets the picture, the
 * text, all three buttons and the note from it. OK and Cancel set DialogResult before closing, and
 * OnFormClosing compares it with OK to decide whether to restore the snapshot.
 */
using System;
using System.Windows.Forms;
using Common_Core.Util;
using EvnoTo.EBT.Model.SzenarioDaten;
using EvnoTo.EBT.Model.Types;
using Common_Base.Enums;
using DrateMex.EBT.ApplicationFrames;

using Common_UI.ApplicationImplementation.Base;

namespace DrateMex.EBT.ApplicationFrames
{
    /// <summary>
    /// Lets the adviser pick the investor risk profile for the GIR path, editing the scenario live
    /// and reverting on any close other than OK.
    /// </summary>
    public class InvestmentGIR : UIDetailmasken
    {
        /// <summary>
        /// The cast throws InvalidCastException when the scenario is not an EBTSzenario. The
        /// reference is fixed, but the handlers change the object it points to.
        /// </summary>
        private readonly EBTSzenario szenario;

        /// <summary>
        /// Snapshot of the fund type when the dialog opens; OnFormClosing writes it back unless the
        /// dialog closes with OK.
        /// </summary>
        private readonly FondtypGIR oldFondtypGIR;

        /// <summary>
        /// Dispose releases this container only when it is not null.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox groupBox1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox pcbGIR;
        private Infragistics.Win.Misc.UltraLabel lblFondsportfolios;
        private Infragistics.Win.Misc.UltraGroupBox groupBox2;
        private Infragistics.Win.Misc.UltraGroupBox groupBox5;
        private System.Windows.Forms.RadioButton rdbDefensiv;
        private Infragistics.Win.Misc.UltraGroupBox groupBox4;
        private System.Windows.Forms.RadioButton rdbBalance;
        private Infragistics.Win.Misc.UltraGroupBox groupBox3;
        private System.Windows.Forms.RadioButton rdbChance;
        private Infragistics.Win.Misc.UltraLabel label1;

        public InvestmentGIR()
		{
			// Must run first: it creates the controls that fillGUI writes to and attaches the
			// CheckedChanged handlers.
			this.InitializeComponent();
            szenario = (EBTSzenario)this.Kunde.getSzenario();
            // Read before fillGUI, because setting the radio buttons there fires CheckedChanged,
            // which writes into the scenario.
            oldFondtypGIR = szenario.getVersorgungswegPRIDEREN().getFondtypGir();
            this.fillGUI();
		}

        /// <summary>
        /// Rebuilds the view from the scenario, so the model stays the single source of the
        /// selection. A fund type other than the three cases leaves the picture unchanged.
        /// </summary>
        private void fillGUI()
        {
            FondtypGIR typGir = szenario.getVersorgungswegPRIDEREN().getFondtypGir();

            switch (typGir)
            {
                case FondtypGIR.CHANCE:
                    {
                        this.pcbGIR.Image = ResourceHelper.getResourceImage("GIR-Portfolio-Chance.jpg");
                        break;
                    }
                case FondtypGIR.BALANCE:
                    {
                        this.pcbGIR.Image = ResourceHelper.getResourceImage("GIR-Portfolio-Ausgewogen.jpg");
                        break;
                    }
                case FondtypGIR.DEFENSIV:
                    {
                        this.pcbGIR.Image = ResourceHelper.getResourceImage("GIR-Portfolio-Defensiv.jpg");
                        break;
                    }
            }

            // Read again on every redraw, so the text follows whatever the scenario returns for
            // its current state.
            this.lblFondsportfolios.Text = this.szenario.getTextFondsportfolio();
            // Each assignment can raise CheckedChanged, which calls back into fillGUI; the
            // recursion settles because the handlers write the same type the scenario already
            // holds.
            rdbChance.Checked = typGir == FondtypGIR.CHANCE;
            // Each button sits alone in its own group box, so WinForms does not uncheck the others
            // automatically. These three assignments are what leave exactly one checked. For
            // example, with BALANCE the values are Chance false, Defensiv false and Balance true.
            rdbDefensiv.Checked = typGir == FondtypGIR.DEFENSIV;
            rdbBalance.Checked = typGir == FondtypGIR.BALANCE;
            // The extra note is shown only for the balanced and defensive portfolios.
            label1.Visible = typGir == FondtypGIR.BALANCE || typGir == FondtypGIR.DEFENSIV;
        }

        /// <summary>
        /// Also fires when this button is unchecked; the model is written only on the checked side.
        /// </summary>
        private void rdbBalance_CheckedChanged(object sender, EventArgs e)
        {
            if (rdbBalance.Checked)
            {
                szenario.getVersorgungswegPRIDEREN().setFondtypGir(FondtypGIR.BALANCE);
            }
            // Runs on the unchecking side too, so the view is rebuilt from the model either way.
            this.fillGUI();
        }

        /// <summary>
        /// Writes CHANCE only when this button becomes checked, then redraws from the scenario.
        /// </summary>
        private void rdbChance_CheckedChanged(object sender, EventArgs e)
        {
            if (rdbChance.Checked)
            {
                szenario.getVersorgungswegPRIDEREN().setFondtypGir(FondtypGIR.CHANCE);
            }
            this.fillGUI();
        }

        /// <summary>
        /// Writes DEFENSIV only when this button becomes checked, then redraws from the scenario.
        /// </summary>
        private void rdbDefensiv_CheckedChanged(object sender, EventArgs e)
        {
            if (rdbDefensiv.Checked)
            {
                szenario.getVersorgungswegPRIDEREN().setFondtypGir(FondtypGIR.DEFENSIV);
            }
            this.fillGUI();
        }

		private void btnOk_Click(object sender, EventArgs e)
        {
            // Set before Close so that OnFormClosing sees OK and keeps the edited type.
            this.DialogResult = DialogResult.OK;
            this.Close();

        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // A Cancel result makes OnFormClosing write the snapshot back.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Covers Cancel, the title-bar close and any other path, since only btnOk sets
        /// DialogResult.OK first.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult != DialogResult.OK)
            {
                this.szenario.getVersorgungswegPRIDEREN().setFondtypGir(this.oldFondtypGIR);
            }

            // The restore runs before the base call, so FormClosing subscribers already see the
            // reverted type.
            base.OnFormClosing(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. pnlHeader, lblTitel, btnOk and btnAbbrechen belong to the base form and
        /// are only resized, placed and wired here. The three radio buttons go into groupBox3,
        /// groupBox4 and groupBox5 inside groupBox2. The picture, the portfolio label and the note
        /// go into groupBox1.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InvestmentGIR));
            this.groupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.pcbGIR = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.lblFondsportfolios = new Infragistics.Win.Misc.UltraLabel();
            this.groupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.groupBox5 = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbDefensiv = new System.Windows.Forms.RadioButton();
            this.groupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbBalance = new System.Windows.Forms.RadioButton();
            this.groupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.rdbChance = new System.Windows.Forms.RadioButton();
            this.pnlHeader.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox5.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(810, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(270, 13);
            this.lblTitel.Text = "Investmentstrategie GARANTIE INVESTMENT RENTE";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnAbbrechen.Location = new System.Drawing.Point(421, 591);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(127, 157, 185);
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(200, 214, 225);
            this.btnOk.Location = new System.Drawing.Point(295, 591);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.pcbGIR);
            this.groupBox1.Controls.Add(this.lblFondsportfolios);
            this.groupBox1.Location = new System.Drawing.Point(8, 154);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(796, 427);
            this.groupBox1.TabIndex = 60;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Fondsportfolio";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 388);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(666, 26);
            this.label1.TabIndex = 3;
            this.label1.Text = resources.GetString("label1.Text");
            // 
            // pcbGIR
            // 
            this.pcbGIR.BackColor = System.Drawing.Color.Transparent;
            this.pcbGIR.Location = new System.Drawing.Point(6, 68);
            this.pcbGIR.Name = "pcbGIR";
            this.pcbGIR.Size = new System.Drawing.Size(785, 315);
            this.pcbGIR.TabIndex = 2;
            this.pcbGIR.TabStop = false;
            this.pcbGIR.Tag = "ignore";
            // 
            // lblFondsportfolios
            // 
            this.lblFondsportfolios.Location = new System.Drawing.Point(6, 17);
            this.lblFondsportfolios.Name = "lblFondsportfolios";
            this.lblFondsportfolios.Size = new System.Drawing.Size(784, 48);
            this.lblFondsportfolios.TabIndex = 0;
            this.lblFondsportfolios.Text = "Wählen Sie bitte zuerst aus, welcher Anlegertyp Ihnen entspricht.";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.groupBox5);
            this.groupBox2.Controls.Add(this.groupBox4);
            this.groupBox2.Controls.Add(this.groupBox3);
            this.groupBox2.Location = new System.Drawing.Point(8, 40);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(796, 108);
            this.groupBox2.TabIndex = 59;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Investmentlösung";
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.rdbDefensiv);
            this.groupBox5.Location = new System.Drawing.Point(531, 19);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(255, 83);
            this.groupBox5.TabIndex = 2;
            this.groupBox5.TabStop = false;
            // 
            // rdbDefensiv
            // 
            this.rdbDefensiv.CheckAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.rdbDefensiv.Location = new System.Drawing.Point(6, 16);
            this.rdbDefensiv.Name = "rdbDefensiv";
            this.rdbDefensiv.Size = new System.Drawing.Size(242, 53);
            this.rdbDefensiv.TabIndex = 0;
            this.rdbDefensiv.TabStop = true;
            this.rdbDefensiv.Text = "Sehr\r\nsicherheitsorientierter Anleger";
            this.rdbDefensiv.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.rdbDefensiv.CheckedChanged += new System.EventHandler(this.rdbDefensiv_CheckedChanged);
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.rdbBalance);
            this.groupBox4.Location = new System.Drawing.Point(270, 19);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(255, 83);
            this.groupBox4.TabIndex = 2;
            this.groupBox4.TabStop = false;
            // 
            // rdbBalance
            // 
            this.rdbBalance.CheckAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.rdbBalance.Location = new System.Drawing.Point(6, 16);
            this.rdbBalance.Name = "rdbBalance";
            this.rdbBalance.Size = new System.Drawing.Size(242, 53);
            this.rdbBalance.TabIndex = 0;
            this.rdbBalance.TabStop = true;
            this.rdbBalance.Text = "Vorwiegend\r\nsicherheitsorientierter Anleger";
            this.rdbBalance.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.rdbBalance.CheckedChanged += new System.EventHandler(this.rdbBalance_CheckedChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.rdbChance);
            this.groupBox3.Location = new System.Drawing.Point(9, 19);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(255, 83);
            this.groupBox3.TabIndex = 1;
            this.groupBox3.TabStop = false;
            // 
            // rdbChance
            // 
            this.rdbChance.CheckAlign = System.Drawing.ContentAlignment.BottomCenter;
            this.rdbChance.Location = new System.Drawing.Point(6, 16);
            this.rdbChance.Name = "rdbChance";
            this.rdbChance.Size = new System.Drawing.Size(242, 53);
            this.rdbChance.TabIndex = 0;
            this.rdbChance.TabStop = true;
            this.rdbChance.Text = "Vorwiegend\r\nertragsorientierter Anleger";
            this.rdbChance.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.rdbChance.CheckedChanged += new System.EventHandler(this.rdbChance_CheckedChanged);
            // 
            // InvestmentGIR
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(810, 620);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.groupBox2);
            this.Name = "InvestmentGIR";
            this.Text = "DetailFKP";
            this.Titel = "Investmentstrategie GARANTIE INVESTMENT RENTE";
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.Controls.SetChildIndex(this.groupBox2, 0);
            this.Controls.SetChildIndex(this.groupBox1, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox5.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
