/*
 * Edits the retirement-phase tax rate in the customer's general tax data: whether an individual
 * rate applies, and its value. The constructor snapshots both values and then fills the controls.
 * While the dialog is open, the radio handler writes the flag and the rate editor's Validated
 * handler writes the clamped rate straight into the customer data. OnFormClosing puts the snapshot
 * back on any close whose DialogResult is not OK. The editor's displayed value always comes from
 * SteuerUtil.getGrenzsteuersatzGesamtImAlter for the customer and is refreshed after each flag
 * change.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Common_Core.Util;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Shows the calculated retirement tax rate or lets the user override it. Changes go straight
    /// into the customer's tax data and are rolled back unless the dialog closes with OK.
    /// </summary>
    public class ErfassungGrenzsteuersatzImAlter : UIDetailmasken
    {
        /// <summary>
        /// True while fillGUI writes to the controls, so neGrenzsteuersatz_Validated does not treat
        /// those values as user input.
        /// </summary>
        private bool updating = false;

        /// <summary>
        /// Value of the flag when the dialog opened, restored by OnFormClosing on a non-OK close.
        /// </summary>
        private bool oldGrenzsteuersatzGesamtImAlterEingegeben;
        /// <summary>
        /// Individual rate when the dialog opened, also restored on a non-OK close.
        /// </summary>
        private decimal oldGrenzsteuersatz;

        private System.ComponentModel.IContainer components;
        private UltraPanel pnlCenter;
        private UltraGroupBox grpSteuersatz;
        private PercentageInput neGrenzsteuersatz;
        private UltraLabel lblGrenzsteuersatz;
        private UltraLabel lblBerechnet;
        private System.Windows.Forms.RadioButton rdbNEIN;
        private System.Windows.Forms.RadioButton rdbJA;
        private Common_UI.ButtonControls.InfoButton infoButton1;


        public ErfassungGrenzsteuersatzImAlter()
        {
            InitializeComponent();

            this.Text = "Steuersatz im Alter";
            this.registerKeyEventHandler(this);
            this.setVisualStyle();

            // The snapshot is taken before fillGUI because the handlers write to the customer data
            // immediately. OnFormClosing restores these two values.
            this.oldGrenzsteuersatzGesamtImAlterEingegeben = this.Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzGesamtImAlterEingegeben();
            this.oldGrenzsteuersatz = this.Kunde.getSteuerdatenAllgemein().getGrenzsteuersatzGesamtImAlterIndividuell();
            fillGUI();
        }


        private void fillGUI()
        {
            // A call made while a fill is already running returns at once instead of nesting.
            if (this.updating) return;
            this.updating = true;

            // Setting rdbJA can raise rdbJA_CheckedChanged, which does not check updating and
            // writes the same flag back.
            this.rdbJA.Checked   = this.Kunde.getSteuerdatenAllgemein().isGrenzsteuersatzGesamtImAlterEingegeben();
            this.rdbNEIN.Checked = !this.rdbJA.Checked;
            // The rate can be edited only when the override is chosen; otherwise it is display
            // only.
            this.neGrenzsteuersatz.Enabled = this.rdbJA.Checked;

            setGrenzsteuersatz();

            this.updating = false;
        }


        /// <summary>
        /// Sets the label from rdbJA and refills the editor from SteuerUtil rather than from the
        /// stored individual rate. Because rdbJA_CheckedChanged writes the flag before calling
        /// this, the value shown matches the flag just chosen.
        /// </summary>
        private void setGrenzsteuersatz()
        {
            if (this.rdbJA.Checked)
            {
                this.lblGrenzsteuersatz.Text = "angepasster Steuersatz";
            }
            else
            {
                this.lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";
            }
            this.neGrenzsteuersatz.Value = SteuerUtil.getGrenzsteuersatzGesamtImAlter(this.Kunde);
        }


        /// <summary>
        /// Also runs when rdbNEIN is chosen, because the radio buttons in the group box uncheck
        /// each other. rdbNEIN has no handler of its own.
        /// </summary>
        private void rdbJA_CheckedChanged(object sender, EventArgs e)
        {
            // This write takes effect immediately and is undone in OnFormClosing unless the dialog
            // ends with OK.
            this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtImAlterEingegeben(this.rdbJA.Checked);
            this.neGrenzsteuersatz.Enabled = this.rdbJA.Checked;

            setGrenzsteuersatz();
        }


        private void btnOk_Click(object sender, EventArgs e)
        {
            // Setting OK before Close is what makes OnFormClosing keep the flag and rate written
            // during editing.
            this.DialogResult = DialogResult.OK;            
            this.Close();
        }


        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            // With Cancel set, OnFormClosing restores both snapshot values.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }


        /// <summary>
        /// Any close without OK, including the window's close box, restores both stored values.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (this.DialogResult != DialogResult.OK)
            {
                this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtImAlterIndividuell(this.oldGrenzsteuersatz);
                this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtImAlterEingegeben(this.oldGrenzsteuersatzGesamtImAlterEingegeben);
            }
            base.OnFormClosing(e);
        }


        /// <summary>
        /// Clamps the entered rate to 0..0.50 and stores it. For example, 65% shows a notice and
        /// becomes 0.50, while -5% silently becomes 0.
        /// </summary>
        private void neGrenzsteuersatz_Validated(object sender, EventArgs e)
        {
            if (!this.updating)
            {
                // The raw editor value is converted to decimal before the 0 and 0.50 bounds are
                // checked.
                decimal steuersatzAlter = (decimal)neGrenzsteuersatz.Value;
                if (steuersatzAlter < 0m)
                {
                    steuersatzAlter = 0m;
                }
                else if (steuersatzAlter > 0.50m)
                {
                    // A notice is shown only for the upper bound. For example, 0.65 first shows
                    // this box and then continues with 0.50.
                    new CustomMessageBox("Der Steuersatz im Alter darf 50% nicht übersteigen.", "Hinweis").ShowDialog();
                    steuersatzAlter = 0.50m;
                }

                // Written back so the editor shows the same clamped value that is stored.
                neGrenzsteuersatz.Value = steuersatzAlter;
                this.Kunde.getSteuerdatenAllgemein().setGrenzsteuersatzGesamtImAlterIndividuell(steuersatzAlter);
            }
        }


        private void infoButton1_Click(object sender, EventArgs e)
        {
            // The info text key is chosen by whether SteuerUtil reports the retirement rate as
            // calculated or as known.
            if (SteuerUtil.isGrenzsteuersatzGesamtImAlterBerechnet())
                this.openInfoBox("InfoKalkulierterSteuersatzBerechnet", "Kalkulierter Steuersatz", "Info kalkulierter Steuersatz");
            else
                this.openInfoBox("InfoKalkulierterSteuersatzBekannt", "Kalkulierter Steuersatz", "Info kalkulierter Steuersatz");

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
        /// Wires Click for OK, Cancel and the info button, CheckedChanged for rdbJA, and Validated
        /// for the rate editor. Validated is the only path by which typed rates reach the customer
        /// data.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            PercentageDataFilter percentageDataFilter1 = new PercentageDataFilter();
            this.pnlCenter = new UltraPanel();
            this.grpSteuersatz = new UltraGroupBox();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.lblBerechnet = new UltraLabel();
            this.rdbNEIN = new System.Windows.Forms.RadioButton();
            this.rdbJA = new System.Windows.Forms.RadioButton();
            this.neGrenzsteuersatz = new PercentageInput();
            this.lblGrenzsteuersatz = new UltraLabel();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.pnlCenter.ClientArea.SuspendLayout();
            this.pnlCenter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grpSteuersatz)).BeginInit();
            this.grpSteuersatz.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatz)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(360, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(129, 14);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Steuersatz Rentenphase";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(197, 163);
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(65, 163);
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // pnlCenter
            // 
            this.pnlCenter.ClientArea.Controls.Add(this.grpSteuersatz);
            this.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCenter.Location = new System.Drawing.Point(0, 0);
            this.pnlCenter.Name = "pnlCenter";
            this.pnlCenter.Padding = new System.Windows.Forms.Padding(5);
            this.pnlCenter.Size = new System.Drawing.Size(360, 195);
            this.pnlCenter.TabIndex = 0;
            // 
            // grpSteuersatz
            // 
            this.grpSteuersatz.Controls.Add(this.infoButton1);
            this.grpSteuersatz.Controls.Add(this.lblBerechnet);
            this.grpSteuersatz.Controls.Add(this.rdbNEIN);
            this.grpSteuersatz.Controls.Add(this.rdbJA);
            this.grpSteuersatz.Controls.Add(this.neGrenzsteuersatz);
            this.grpSteuersatz.Controls.Add(this.lblGrenzsteuersatz);
            this.grpSteuersatz.Location = new System.Drawing.Point(12, 44);
            this.grpSteuersatz.Name = "grpSteuersatz";
            this.grpSteuersatz.Size = new System.Drawing.Size(336, 99);
            this.grpSteuersatz.TabIndex = 0;
            // 
            // infoButton1
            // 
            this.infoButton1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.BackColor = System.Drawing.Color.Red;
            appearance1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance1;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(184, 20);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(22, 22);
            this.infoButton1.TabIndex = 1;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButton";
            this.infoButton1.Text = "infoButton1";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // lblBerechnet
            // 
            this.lblBerechnet.Location = new System.Drawing.Point(7, 62);
            this.lblBerechnet.Name = "lblBerechnet";
            this.lblBerechnet.Size = new System.Drawing.Size(171, 22);
            this.lblBerechnet.TabIndex = 4;
            this.lblBerechnet.Text = "Steuersatz anpassen?";
            // 
            // rdbNEIN
            // 
            this.rdbNEIN.Location = new System.Drawing.Point(255, 62);
            this.rdbNEIN.Name = "rdbNEIN";
            this.rdbNEIN.Size = new System.Drawing.Size(49, 22);
            this.rdbNEIN.TabIndex = 3;
            this.rdbNEIN.TabStop = true;
            this.rdbNEIN.Text = "nein";
            // 
            // rdbJA
            // 
            this.rdbJA.Location = new System.Drawing.Point(188, 62);
            this.rdbJA.Name = "rdbJA";
            this.rdbJA.Size = new System.Drawing.Size(35, 22);
            this.rdbJA.TabIndex = 2;
            this.rdbJA.TabStop = true;
            this.rdbJA.Text = "ja";
            this.rdbJA.CheckedChanged += new System.EventHandler(this.rdbJA_CheckedChanged);
            // 
            // neGrenzsteuersatz
            // 
            this.neGrenzsteuersatz.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.neGrenzsteuersatz.Appearance = appearance2;
            this.neGrenzsteuersatz.AutoSize = false;
            this.neGrenzsteuersatz.DataFilter = percentageDataFilter1;
            this.neGrenzsteuersatz.Location = new System.Drawing.Point(212, 20);
            this.neGrenzsteuersatz.Margin = new System.Windows.Forms.Padding(0);
            this.neGrenzsteuersatz.MaskInput = "nnn.nn\\%";
            this.neGrenzsteuersatz.MaxValue = 100;
            this.neGrenzsteuersatz.Name = "neGrenzsteuersatz";
            this.neGrenzsteuersatz.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Decimal;
            this.neGrenzsteuersatz.PromptChar = ' ';
            this.neGrenzsteuersatz.Size = new System.Drawing.Size(112, 22);
            this.neGrenzsteuersatz.TabIndex = 1;
            this.neGrenzsteuersatz.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.neGrenzsteuersatz.Validated += new System.EventHandler(this.neGrenzsteuersatz_Validated);
            // 
            // lblGrenzsteuersatz
            // 
            this.lblGrenzsteuersatz.Location = new System.Drawing.Point(7, 20);
            this.lblGrenzsteuersatz.Name = "lblGrenzsteuersatz";
            this.lblGrenzsteuersatz.Size = new System.Drawing.Size(171, 22);
            this.lblGrenzsteuersatz.TabIndex = 0;
            this.lblGrenzsteuersatz.Text = "kalkulierter Steuersatz";
            // 
            // ErfassungGrenzsteuersatzImAlter
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(360, 195);
            this.Controls.Add(this.pnlCenter);
            this.Name = "ErfassungGrenzsteuersatzImAlter";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Steuersatz Rentenphase";
            this.Titel = "Steuersatz Rentenphase";
            this.Controls.SetChildIndex(this.pnlCenter, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.pnlCenter.ClientArea.ResumeLayout(false);
            this.pnlCenter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grpSteuersatz)).EndInit();
            this.grpSteuersatz.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.neGrenzsteuersatz)).EndInit();
            this.ResumeLayout(false);
        }



    }
}
