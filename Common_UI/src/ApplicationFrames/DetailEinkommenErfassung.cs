/*
 * Shows a dialog for editing the income amounts of an IEinnahmen object and undoes those edits
 * unless the user confirms. The constructor first hands that same object to the embedded
 * DetailMaskeEinkuenfte control, so edits go straight into it. It then snapshots six amounts.
 * Closing with OK keeps the edits, and any other close writes the snapshots back in FormClosing.
 */
using System;
using System.Windows.Forms;
using Common_Base_Calc.Types.Personendaten.Interfaces;
using Common_UI.ApplicationImplementation.Base;

namespace Common_UI.ApplicationFrames {
    public class DetailEinkommenErfassung : UIDetailmasken {
        
        private readonly IEinnahmen mEinnahmen;
        /// <summary>
        /// Values read in the constructor. FormClosing writes each one back to the matching amount
        /// of mEinnahmen when the dialog is not confirmed.
        /// </summary>
        private readonly decimal mBruttogehaltAktuellesJahr;
        private readonly decimal mMiniJobGehaltAktuellesJahr;
        private readonly decimal mEinkuenfteSelbstaendigeTaetigkeitAktuellesJahr;
        private readonly decimal mZinseinnahmenAktuellesJahr;
        private readonly decimal mEinkuenfteVermietungVerpachtungAktuellesJahr;
        private readonly decimal mWeitereEinkuenfteAktuellesJahr;

        private System.ComponentModel.IContainer components;
        private CustomControls.DetailMaskeEinkuenfte detailMaskeEinkuenfte1;

        public DetailEinkommenErfassung(IEinnahmen einnahmen) {
            InitializeComponent();
            setVisualStyle();
            registerKeyEventHandler(this);
            mEinnahmen = einnahmen;
            // The control gets the object itself rather than a copy made here, which is why the
            // amounts below are saved for rollback.
            detailMaskeEinkuenfte1.Einnahmen = einnahmen;
            mBruttogehaltAktuellesJahr = einnahmen.getBruttogehalt().getBetragswert();
            mMiniJobGehaltAktuellesJahr = einnahmen.getMiniJobGehalt().getBetragswert();
            mEinkuenfteSelbstaendigeTaetigkeitAktuellesJahr = einnahmen.getEinnahmenSelbstaendigeTaetigkeit().getBetragswert();
            mZinseinnahmenAktuellesJahr = einnahmen.getZinseinnahmen().getBetragswert();
            mEinkuenfteVermietungVerpachtungAktuellesJahr = einnahmen.getHeutigeMieteinnahmen().getBetragswert();
            mWeitereEinkuenfteAktuellesJahr = einnahmen.getWeitereEinnahmen().getBetragswert();
        }

        #region UI-Events
        private void btnOk_Click(object sender, EventArgs e) {
            // Set before Close so that FormClosing sees OK and keeps the edits.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e) {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void DetailEinkommenErfassung_FormClosing(object sender, FormClosingEventArgs e) {
            // Any result other than OK, such as Cancel from btnAbbrechen, restores the six saved
            // amounts. The object then holds the values it had for those amounts at construction.
            if (DialogResult == DialogResult.OK) {
                return;
            }
            mEinnahmen.getBruttogehalt().setBetragswert(mBruttogehaltAktuellesJahr);
            mEinnahmen.getMiniJobGehalt().setBetragswert(mMiniJobGehaltAktuellesJahr);
            mEinnahmen.getEinnahmenSelbstaendigeTaetigkeit().setBetragswert(mEinkuenfteSelbstaendigeTaetigkeitAktuellesJahr);
            mEinnahmen.getZinseinnahmen().setBetragswert(mZinseinnahmenAktuellesJahr);
            mEinnahmen.getHeutigeMieteinnahmen().setBetragswert(mEinkuenfteVermietungVerpachtungAktuellesJahr);
            mEinnahmen.getWeitereEinnahmen().setBetragswert(mWeitereEinkuenfteAktuellesJahr);
        }
        #endregion

        #region Dispose-Methodik Designer
        protected override void Dispose(bool disposing) {
            // Disposes the designer container only on an explicit Dispose call, not when disposing
            // is false.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region Vom Windows Form-Designer generierter Code
        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent() {
            this.detailMaskeEinkuenfte1 = new Common_UI.CustomControls.DetailMaskeEinkuenfte();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(413, 32);
            this.pnlHeader.TabIndex = 1;
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(104, 13);
            this.lblTitel.TabIndex = 0;
            this.lblTitel.Text = "Einkommen detailiert";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int) (((byte) (127)))), ((int) (((byte) (157)))), ((int) (((byte) (185)))));
            this.btnAbbrechen.Location = new System.Drawing.Point(223, 253);
            this.btnAbbrechen.TabIndex = 3;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Appearance.BorderColor = System.Drawing.Color.FromArgb(((int) (((byte) (127)))), ((int) (((byte) (157)))), ((int) (((byte) (185)))));
            this.btnOk.HotTrackAppearance.BackColor = System.Drawing.Color.FromArgb(((int) (((byte) (200)))), ((int) (((byte) (214)))), ((int) (((byte) (225)))));
            this.btnOk.Location = new System.Drawing.Point(91, 253);
            this.btnOk.TabIndex = 2;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // detailMaskeEinkuenfte1
            // 
            this.detailMaskeEinkuenfte1.Einnahmen = null;
            this.detailMaskeEinkuenfte1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte) (0)));
            this.detailMaskeEinkuenfte1.Location = new System.Drawing.Point(12, 38);
            this.detailMaskeEinkuenfte1.Name = "detailMaskeEinkuenfte1";
            this.detailMaskeEinkuenfte1.Size = new System.Drawing.Size(395, 209);
            this.detailMaskeEinkuenfte1.TabIndex = 0;
            // 
            // DetailEinkommenErfassung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(413, 285);
            this.Controls.Add(this.detailMaskeEinkuenfte1);
            this.Name = "DetailEinkommenErfassung";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Erfassung Einkommen";
            this.Titel = "Einkommen detailiert";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.DetailEinkommenErfassung_FormClosing);
            this.Controls.SetChildIndex(this.detailMaskeEinkuenfte1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ResumeLayout(false);
            this.pnlHeader.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion

    }

}
