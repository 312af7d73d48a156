/*
 * A dialog that extends the statutory health insurance entry form with monthly inputs for a
 * private supplementary insurance premium and a children's supplementary premium, plus read-only
 * totals. The data object holds yearly amounts. fillGUI divides them by 12 for display, and each
 * Validated handler multiplies the entered monthly value by 12, writes it back and calls fillGUI
 * again so the totals are recomputed. The constructor keeps the yearly amounts as they were on
 * opening, so closing without OK can undo edits already written.
 */
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Input;
using Infragistics.Win.UltraWinEditors;
using Tool_Core.KVNR.Model.SzenarioDaten;

namespace Tool_UI.KVNR.ApplicationFrames.Einkommen
{
    public class ErfassungGKVMitZusatzversicherung : ErfassungGKV
    {
        /// <summary>
        /// Yearly amounts as they stood when the dialog opened. OnFormClosing restores them unless
        /// the result is OK, because the Validated handlers write to the data immediately.
        /// </summary>
        private readonly decimal beitragPrivateZusatzversicherung_old;
        private readonly decimal beitragPrivateZusatzversicherungKinder_old;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraGroupBox gbZusatzversicherung;
        private Infragistics.Win.Misc.UltraGroupBox gbGesamtbeitrag;
        private Infragistics.Win.Misc.UltraPanel pnlZusatzversicherungKinder;
        private Infragistics.Win.Misc.UltraLabel label7;
        private Infragistics.Win.Misc.UltraLabel label6;
        private CurrencyInput neBeitragPrivateZusatzversicherung;
        private Infragistics.Win.Misc.UltraLabel lblZusatzVersicherung;
        private CurrencyInput naGesamtbeitrag;
        private Infragistics.Win.Misc.UltraLabel label8;
        private CurrencyInput naGesamtbeitragPrivateZusatzversicherung;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private CurrencyInput neBeitragPrivateZusatzversicherungKinder;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;

        public ErfassungGKVMitZusatzversicherung(KVNRDaten kvnrDaten, VIPA vipa, int indexSituation1) : base(kvnrDaten, vipa, indexSituation1)
        {
            InitializeComponent();
            // Without an application context the form keeps its designer captions, registers no
            // key handlers, and the two snapshot fields stay at zero.
            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }
            registerKeyEventHandler(this);
            gbZusatzversicherung.Text = "Private Zusatzversicherung - " + EnumTextPairProvider.getEnumTextPair(vipa).getText();
            lblZusatzVersicherung.Text = string.Format("Beitrag private Zusatzversicherung {0} pro Monat", EnumTextPairProvider.getEnumTextPair(vipa).getText());
            gbGesamtbeitrag.Text = "Gesamtbeitrag - " + EnumTextPairProvider.getEnumTextPair(vipa).getText();
            // Taken after the base constructor has run, so the snapshot reflects the data before
            // any edit made in this dialog.
            beitragPrivateZusatzversicherung_old = getKVNRDaten().getBeitragPrivateZusatzversicherung();
            beitragPrivateZusatzversicherungKinder_old = getKVNRDaten().getBeitragPrivateZusatzversicherungKinder();
        }

        protected override void fillGUI()
        {
            base.fillGUI();
            // The children's panel also holds the total supplementary premium field, so both are
            // hidden when the customer has no children.
            pnlZusatzversicherungKinder.Visible = Kunde.isHatKinder();
            // Stored values are yearly, so 1200 shows as 100 per month.
            neBeitragPrivateZusatzversicherung.Value = getKVNRDaten().getBeitragPrivateZusatzversicherung()/12;
            neBeitragPrivateZusatzversicherungKinder.Value = getKVNRDaten().getBeitragPrivateZusatzversicherungKinder()/12;
            // Totals are read from the output service rather than summed from the inputs, so they
            // reflect the values last written to the data.
            naGesamtbeitragPrivateZusatzversicherung.Value = getOutputKvnrService().getGesamtbeitragPrivateZusatzversicherung()/12;
            naGesamtbeitrag.Value = getOutputKvnrService().getGKV().getGesamtbeitrag_MitPrivaterZusatz()/12;
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Any result other than OK restores the snapshots. On OK the current inputs are
            // written again, which also catches a value typed but not yet validated.
            if (DialogResult != DialogResult.OK)
            {
                getKVNRDaten().setBeitragPrivateZusatzversicherung(beitragPrivateZusatzversicherung_old);
                getKVNRDaten().setBeitragPrivateZusatzversicherungKinder(beitragPrivateZusatzversicherungKinder_old);
            }
            else
            {
                getKVNRDaten().setBeitragPrivateZusatzversicherung(neBeitragPrivateZusatzversicherung.Value*12);
                getKVNRDaten().setBeitragPrivateZusatzversicherungKinder(neBeitragPrivateZusatzversicherungKinder.Value*12);
            }
            base.OnFormClosing(e);
        }

        private void neBeitragPrivateZusatzversicherung_Validated(object sender, System.EventArgs e)
        {
            // The data must be updated before fillGUI so the recomputed totals include the new
            // value. For example, 100 entered is stored as 1200 and shown again as 100.
            getKVNRDaten().setBeitragPrivateZusatzversicherung(neBeitragPrivateZusatzversicherung.Value*12);
            fillGUI();
        }

        private void neBeitragPrivateZusatzversicherungKinder_Validated(object sender, System.EventArgs e)
        {
            // Same write-then-refresh order as the adult premium, applied to the children's
            // amount.
            getKVNRDaten().setBeitragPrivateZusatzversicherungKinder(neBeitragPrivateZusatzversicherungKinder.Value*12);
            fillGUI();
        }

        /// <summary>
        /// Bereinigung der verwendeten Ressourcen.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            gbZusatzversicherung = new Infragistics.Win.Misc.UltraGroupBox();
            naGesamtbeitragPrivateZusatzversicherung = new CurrencyInput();
            ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            pnlZusatzversicherungKinder = new Infragistics.Win.Misc.UltraPanel();
            neBeitragPrivateZusatzversicherungKinder = new CurrencyInput();
            ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            neBeitragPrivateZusatzversicherung = new CurrencyInput();
            lblZusatzVersicherung = new Infragistics.Win.Misc.UltraLabel();
            label7 = new Infragistics.Win.Misc.UltraLabel();
            label6 = new Infragistics.Win.Misc.UltraLabel();
            gbGesamtbeitrag = new Infragistics.Win.Misc.UltraGroupBox();
            naGesamtbeitrag = new CurrencyInput();
            label8 = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(groupBox1)).BeginInit();
            groupBox1.SuspendLayout();
            pnlHeader.ClientArea.SuspendLayout();
            pnlHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(gbZusatzversicherung)).BeginInit();
            gbZusatzversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(naGesamtbeitragPrivateZusatzversicherung)).BeginInit();
            pnlZusatzversicherungKinder.ClientArea.SuspendLayout();
            pnlZusatzversicherungKinder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(neBeitragPrivateZusatzversicherungKinder)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(neBeitragPrivateZusatzversicherung)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(gbGesamtbeitrag)).BeginInit();
            gbGesamtbeitrag.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(naGesamtbeitrag)).BeginInit();
            SuspendLayout();
            // 
            // groupBox1
            // 
            groupBox1.Location = new System.Drawing.Point(3, 316);
            // 
            // pnlHeader
            // 
            pnlHeader.Size = new System.Drawing.Size(476, 32);
            // 
            // lblTitel
            // 
            lblTitel.Size = new System.Drawing.Size(305, 14);
            lblTitel.Text = "Erfassung gesetzliche Krankenvers. mit privater Zusatzvers.";
            // 
            // btnAbbrechen
            // 
            btnAbbrechen.Location = new System.Drawing.Point(254, 321);
            // 
            // btnOk
            // 
            btnOk.Location = new System.Drawing.Point(128, 321);
            btnOk.TabIndex = 9;
            // 
            // gbZusatzversicherung
            // 
            gbZusatzversicherung.Controls.Add(pnlZusatzversicherungKinder);
            gbZusatzversicherung.Controls.Add(neBeitragPrivateZusatzversicherung);
            gbZusatzversicherung.Controls.Add(lblZusatzVersicherung);
            gbZusatzversicherung.Location = new System.Drawing.Point(3, 154);
            gbZusatzversicherung.Name = "gbZusatzversicherung";
            gbZusatzversicherung.Size = new System.Drawing.Size(470, 102);
            gbZusatzversicherung.TabIndex = 33;
            gbZusatzversicherung.Text = "Private Zusatzversicherung - {0}";
            // 
            // naGesamtbeitragPrivateZusatzversicherung
            // 
            naGesamtbeitragPrivateZusatzversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            naGesamtbeitragPrivateZusatzversicherung.Appearance = appearance12;
            naGesamtbeitragPrivateZusatzversicherung.AutoSize = false;
            naGesamtbeitragPrivateZusatzversicherung.Location = new System.Drawing.Point(358, 34);
            naGesamtbeitragPrivateZusatzversicherung.Name = "naGesamtbeitragPrivateZusatzversicherung";
            naGesamtbeitragPrivateZusatzversicherung.PromptChar = ' ';
            naGesamtbeitragPrivateZusatzversicherung.ReadOnly = true;
            naGesamtbeitragPrivateZusatzversicherung.Size = new System.Drawing.Size(96, 22);
            naGesamtbeitragPrivateZusatzversicherung.TabIndex = 22;
            naGesamtbeitragPrivateZusatzversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naGesamtbeitragPrivateZusatzversicherung.TabStop = false;
            // 
            // ultraLabel2
            // 
            ultraLabel2.Location = new System.Drawing.Point(-1, 32);
            ultraLabel2.Name = "ultraLabel2";
            ultraLabel2.Size = new System.Drawing.Size(353, 22);
            ultraLabel2.TabIndex = 23;
            ultraLabel2.Text = "Gesamtbeitrag Zusatzversicherung";
            // 
            // pnlZusatzversicherungKinder
            // 
            // 
            // pnlZusatzversicherungKinder.ClientArea
            // 
            pnlZusatzversicherungKinder.ClientArea.Controls.Add(naGesamtbeitragPrivateZusatzversicherung);
            pnlZusatzversicherungKinder.ClientArea.Controls.Add(neBeitragPrivateZusatzversicherungKinder);
            pnlZusatzversicherungKinder.ClientArea.Controls.Add(ultraLabel2);
            pnlZusatzversicherungKinder.ClientArea.Controls.Add(ultraLabel1);
            pnlZusatzversicherungKinder.Location = new System.Drawing.Point(9, 41);
            pnlZusatzversicherungKinder.Name = "pnlZusatzversicherungKinder";
            pnlZusatzversicherungKinder.Size = new System.Drawing.Size(455, 51);
            pnlZusatzversicherungKinder.TabIndex = 16;
            // 
            // neBeitragPrivateZusatzversicherungKinder
            // 
            neBeitragPrivateZusatzversicherungKinder.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            neBeitragPrivateZusatzversicherungKinder.Appearance = appearance13;
            neBeitragPrivateZusatzversicherungKinder.AutoSize = false;
            neBeitragPrivateZusatzversicherungKinder.Location = new System.Drawing.Point(358, 6);
            neBeitragPrivateZusatzversicherungKinder.Name = "neBeitragPrivateZusatzversicherungKinder";
            neBeitragPrivateZusatzversicherungKinder.PromptChar = ' ';
            neBeitragPrivateZusatzversicherungKinder.Size = new System.Drawing.Size(96, 22);
            neBeitragPrivateZusatzversicherungKinder.TabIndex = 15;
            neBeitragPrivateZusatzversicherungKinder.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neBeitragPrivateZusatzversicherungKinder.Validated += new System.EventHandler(neBeitragPrivateZusatzversicherungKinder_Validated);
            // 
            // ultraLabel1
            // 
            ultraLabel1.Location = new System.Drawing.Point(0, 4);
            ultraLabel1.Name = "ultraLabel1";
            ultraLabel1.Size = new System.Drawing.Size(353, 22);
            ultraLabel1.TabIndex = 16;
            ultraLabel1.Text = "Beitrag private Zusatzversicherung Kind(er) pro Monat";
            // 
            // neBeitragPrivateZusatzversicherung
            // 
            neBeitragPrivateZusatzversicherung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            neBeitragPrivateZusatzversicherung.Appearance = appearance14;
            neBeitragPrivateZusatzversicherung.AutoSize = false;
            neBeitragPrivateZusatzversicherung.Location = new System.Drawing.Point(367, 19);
            neBeitragPrivateZusatzversicherung.Name = "neBeitragPrivateZusatzversicherung";
            neBeitragPrivateZusatzversicherung.PromptChar = ' ';
            neBeitragPrivateZusatzversicherung.Size = new System.Drawing.Size(96, 22);
            neBeitragPrivateZusatzversicherung.TabIndex = 5;
            neBeitragPrivateZusatzversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            neBeitragPrivateZusatzversicherung.Validated += new System.EventHandler(neBeitragPrivateZusatzversicherung_Validated);
            // 
            // lblZusatzVersicherung
            // 
            lblZusatzVersicherung.Location = new System.Drawing.Point(9, 17);
            lblZusatzVersicherung.Name = "lblZusatzVersicherung";
            lblZusatzVersicherung.Size = new System.Drawing.Size(353, 22);
            lblZusatzVersicherung.TabIndex = 14;
            lblZusatzVersicherung.Text = "Beitrag private Zusatzversicherung {0} pro Monat";
            // 
            // label7
            // 
            label7.Location = new System.Drawing.Point(-1, 26);
            label7.Name = "label7";
            label7.Size = new System.Drawing.Size(353, 22);
            label7.TabIndex = 19;
            label7.Text = "Gesamtbeitrag private Zusatzversicherung pro Monat";
            // 
            // label6
            // 
            label6.Location = new System.Drawing.Point(-1, 1);
            label6.Name = "label6";
            label6.Size = new System.Drawing.Size(353, 22);
            label6.TabIndex = 17;
            label6.Text = "Beitrag private Zusatzversicherung Kind(er) pro Monat";
            // 
            // gbGesamtbeitrag
            // 
            gbGesamtbeitrag.Controls.Add(naGesamtbeitrag);
            gbGesamtbeitrag.Controls.Add(label8);
            gbGesamtbeitrag.Location = new System.Drawing.Point(3, 262);
            gbGesamtbeitrag.Name = "gbGesamtbeitrag";
            gbGesamtbeitrag.Size = new System.Drawing.Size(470, 50);
            gbGesamtbeitrag.TabIndex = 34;
            gbGesamtbeitrag.Text = "Gesamtbeitrag - {0}";
            // 
            // naGesamtbeitrag
            // 
            naGesamtbeitrag.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            naGesamtbeitrag.Appearance = appearance15;
            naGesamtbeitrag.AutoSize = false;
            naGesamtbeitrag.Location = new System.Drawing.Point(368, 19);
            naGesamtbeitrag.Name = "naGesamtbeitrag";
            naGesamtbeitrag.PromptChar = ' ';
            naGesamtbeitrag.ReadOnly = true;
            naGesamtbeitrag.Size = new System.Drawing.Size(96, 22);
            naGesamtbeitrag.TabIndex = 8;
            naGesamtbeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            naGesamtbeitrag.TabStop = false;
            // 
            // label8
            // 
            label8.Location = new System.Drawing.Point(9, 17);
            label8.Name = "label8";
            label8.Size = new System.Drawing.Size(353, 22);
            label8.TabIndex = 21;
            label8.Text = "Gesamtbeitrag pro Monat";
            // 
            // ErfassungGKVMitZusatzversicherung
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            ClientSize = new System.Drawing.Size(476, 350);
            Controls.Add(gbGesamtbeitrag);
            Controls.Add(gbZusatzversicherung);
            Name = "ErfassungGKVMitZusatzversicherung";
            Text = "ErfassungGKVMitZusatzversicherung";
            Titel = "Erfassung gesetzliche Krankenvers. mit privater Zusatzvers.";
            Controls.SetChildIndex(groupBox1, 0);
            Controls.SetChildIndex(pnlHeader, 0);
            Controls.SetChildIndex(btnAbbrechen, 0);
            Controls.SetChildIndex(btnOk, 0);
            Controls.SetChildIndex(gbZusatzversicherung, 0);
            Controls.SetChildIndex(gbGesamtbeitrag, 0);
            ((System.ComponentModel.ISupportInitialize)(groupBox1)).EndInit();
            groupBox1.ResumeLayout(false);
            pnlHeader.ClientArea.ResumeLayout(false);
            pnlHeader.ClientArea.PerformLayout();
            pnlHeader.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(gbZusatzversicherung)).EndInit();
            gbZusatzversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(naGesamtbeitragPrivateZusatzversicherung)).EndInit();
            pnlZusatzversicherungKinder.ClientArea.ResumeLayout(false);
            pnlZusatzversicherungKinder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(neBeitragPrivateZusatzversicherungKinder)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(neBeitragPrivateZusatzversicherung)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(gbGesamtbeitrag)).EndInit();
            gbGesamtbeitrag.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(naGesamtbeitrag)).EndInit();
            ResumeLayout(false);
        }

        #endregion
    }
}
