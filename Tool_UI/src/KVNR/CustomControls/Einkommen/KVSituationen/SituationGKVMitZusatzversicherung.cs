/*
 * Extends the statutory panel with a third read-only row for the monthly private supplementary
 * contribution, and opens a different entry dialog. The base constructor builds the first two rows
 * before this class adds its own row and reorders the controls. fillGUI first fills the inherited
 * rows, then fills the new row and overrides the button visibility.
 */
using System.ComponentModel;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_UI.KVNR.ApplicationFrames.Einkommen;

namespace Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen
{
    /// <summary>
    /// Panel for private cover with an extra statutory claim. It adds a third row for the private
    /// supplementary contribution.
    /// </summary>
    public class SituationGKVMitZusatzversicherung : SituationGKV
    {
        /// <summary>
        /// This container is separate from the private one in the base class, and each Dispose
        /// method releases its own.
        /// </summary>
        private IContainer components = null;

        public SituationGKVMitZusatzversicherung()
        {
            InitializeComponent();
            Common_Base.Application.Interfaces.IAppContext context = AppContextProvider.getApplicationContext();

        }

        /// <summary>
        /// The base method must run first because it sets the recalculation button's visibility,
        /// which this override then forces back to visible.
        /// </summary>
        public override void fillGUI()
        {
            base.fillGUI();

            // The annual supplementary contribution is divided by 12, so an annual 1,200 shows as
            // 100.
            this.naBeitragPrivateZusatzversicherung.Value = (this.getOutputKvnrService().getGesamtbeitragPrivateZusatzversicherung()) / 12;

            calcGesamtbeitrag.Visible = true;
        }

        /// <summary>
        /// Like the base handler, this one calls fillGUI after the dialog closes, so the
        /// panel shows the new values.
        /// </summary>
        protected override void calcGesamtbeitrag_Click(object sender, EventArgs e)
        {
            // The same data, person and index go to the entry dialog for the supplementary variant
            // instead of the statutory one.
            ErfassungGKVMitZusatzversicherung erfassungGkv = new ErfassungGKVMitZusatzversicherung(this.getKVNRDaten(), this.getVIPA(), this.getIndexSituation());
            erfassungGkv.ShowDialog();
            fillGUI();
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
        /// Places the third row at y=65 and raises the height from 65 to 92. SetChildIndex(…, 0)
        /// moves each named control to the front of the z-order in turn, so the control moved last
        /// ends up on top.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.naBeitragPrivateZusatzversicherung = new Common_UI.Components.Input.CurrencyInput();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPrivateZusatzversicherung)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 63);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(267, 23);
            this.label1.TabIndex = 41;
            this.label1.Text = "Beitrag private Zusatzversicherung pro Monat";
            // 
            // naBeitragPrivateZusatzversicherung
            // 
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.naBeitragPrivateZusatzversicherung.Appearance = appearance21;
            this.naBeitragPrivateZusatzversicherung.AutoSize = false;
            this.naBeitragPrivateZusatzversicherung.Location = new System.Drawing.Point(273, 65);
            this.naBeitragPrivateZusatzversicherung.Name = "naBeitragPrivateZusatzversicherung";
            this.naBeitragPrivateZusatzversicherung.PromptChar = ' ';
            this.naBeitragPrivateZusatzversicherung.ReadOnly = true;
            this.naBeitragPrivateZusatzversicherung.Size = new System.Drawing.Size(109, 22);
            this.naBeitragPrivateZusatzversicherung.TabIndex = 40;
            this.naBeitragPrivateZusatzversicherung.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            // 
            // SituationGKVMitZusatzversicherung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.label1);
            this.Controls.Add(this.naBeitragPrivateZusatzversicherung);
            this.Name = "SituationGKVMitZusatzversicherung";
            this.Size = new System.Drawing.Size(385, 92);
            this.Controls.SetChildIndex(this.lblGesamtbeitrag, 0);
            this.Controls.SetChildIndex(this.calcGesamtbeitrag, 0);
            this.Controls.SetChildIndex(this.infoGesamtbeitrag, 0);
            this.Controls.SetChildIndex(this.lblBeitragKVPV, 0);
            this.Controls.SetChildIndex(this.naBeitragPrivateZusatzversicherung, 0);
            this.Controls.SetChildIndex(this.label1, 0);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPrivateZusatzversicherung)).EndInit();
            this.ResumeLayout(false);

        }

        protected UltraLabel label1;
        private CurrencyInput naBeitragPrivateZusatzversicherung;
    }
}
