/*
 * Hosts the Steuern editor in a modal dialog with OK and cancel buttons. The constructor forwards
 * the read-only flag and the contribution values to the editor through fillGUI. fillGUI also
 * shrinks the form when the deductions group does not apply. Closing with OK keeps the edits; any
 * other close calls ResetOldValues on the editor so its earlier values return.
 */
using System;
using System.Windows.Forms;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Vorsorgeaufwendungen;
using Infragistics.Win;
using Infragistics.Win.Misc;
using System.ComponentModel;

namespace Common_UI.ApplicationFrames
{
    public class VorsorgeaufwendungenRechner : UIDetailmasken
    {
        private readonly Boolean isReadonly;
        private readonly Decimal beitragSonstigeVorsorgeaufwendungenVI;
        private readonly Decimal beitragSonstigeVorsorgeaufwendungenPA;
        private readonly Boolean beitraegeSonstigeVorsorgeaufwendungenVorgegeben;
        private readonly System.ComponentModel.IContainer components;

        #region Windows Form Designer generated code

        /// <summary>
        /// Defaults: editable, both contributions zero, and not marked as given.
        /// </summary>
        public VorsorgeaufwendungenRechner() : this(false, 0, 0, false)
        {
        }

        public VorsorgeaufwendungenRechner(bool isReadOnly1, 
			decimal beitragSonstigeVorsorgeaufwendungenVI1, 
			decimal beitragSonstigeVorsorgeaufwendungenPA1,
            Boolean beitraegeSonstigeVorsorgeaufwendungenVorgegeben1)
        {
            // Set before InitializeComponent; the other readonly fields are set only when an
            // application context exists, otherwise they stay 0 and false and fillGUI is skipped.
            isReadonly = isReadOnly1;
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();

            if (AppContextProvider.getApplicationContext() == null)
            {
                return;
            }

            beitragSonstigeVorsorgeaufwendungenVI = beitragSonstigeVorsorgeaufwendungenVI1;
            beitragSonstigeVorsorgeaufwendungenPA = beitragSonstigeVorsorgeaufwendungenPA1;
            beitraegeSonstigeVorsorgeaufwendungenVorgegeben = beitraegeSonstigeVorsorgeaufwendungenVorgegeben1;

            // setVisualStyle runs again once fillGUI has configured the editor and adjusted the
            // height.
            fillGUI();
            setVisualStyle();
        }

        private void fillGUI()
        {
            vorsorgeaufwendungen1.setReadOnly(isReadonly, beitragSonstigeVorsorgeaufwendungenVI, beitragSonstigeVorsorgeaufwendungenPA, beitraegeSonstigeVorsorgeaufwendungenVorgegeben);
            // The deductions group's height is subtracted only when nobody in the household is
            // BEAMTER: if married, both spouses must be non-BEAMTER; if single, only the applicant
            // is checked. For example, a married applicant with a BEAMTER spouse keeps the full
            // height.
            if (Kunde.isVerheiratet())
            {
                if (Kunde.getEhegatte().getBerufsgruppe() != Berufsgruppe.BEAMTER &&
                    Kunde.getInteressent().getBerufsgruppe() != Berufsgruppe.BEAMTER)
                {
                    // Reducing Height by the group height lowers the client height of 630 by the
                    // same amount.
                    Height -= vorsorgeaufwendungen1.grpKuerzungen.Height;
                }
            }
            else
            {
                if (Kunde.getInteressent().getBerufsgruppe() != Berufsgruppe.BEAMTER)
                {
                    Height -= vorsorgeaufwendungen1.grpKuerzungen.Height;
                }
            }
        }


        private void btnOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnAbbrechen_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

		private void VorsorgeaufwendungenRechner_Activated(object sender, EventArgs e)
		{
			// Focus moves into the editor each time the dialog is activated.
			vorsorgeaufwendungen1.Focus();
		}

        private void VorsorgeaufwendungenRechner_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Any close without OK, including the cancel button and the window close box, restores
            // the editor's earlier values.
            if (DialogResult == DialogResult.OK)
            {
                return;
            }
            vorsorgeaufwendungen1.ResetOldValues();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
			this.vorsorgeaufwendungen1 = new Common_UI.Vorsorgeaufwendungen.Steuern();
            this.pnlHeader.ClientArea.SuspendLayout();
            this.pnlHeader.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlHeader
            // 
            this.pnlHeader.Size = new System.Drawing.Size(550, 32);
            // 
            // lblTitel
            // 
            this.lblTitel.Size = new System.Drawing.Size(44, 14);
            this.lblTitel.Text = "Steuern";
            // 
            // btnAbbrechen
            // 
            this.btnAbbrechen.Location = new System.Drawing.Point(291, 600);
            this.btnAbbrechen.TabIndex = 2;
            this.btnAbbrechen.Click += new System.EventHandler(this.btnAbbrechen_Click);
            // 
            // btnOk
            // 
            this.btnOk.Location = new System.Drawing.Point(165, 600);
            this.btnOk.TabIndex = 1;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			//
			// vorsorgeaufwendungen1
			//
			this.vorsorgeaufwendungen1.AutoSize = true;
			this.vorsorgeaufwendungen1.BackColor = System.Drawing.SystemColors.Control;
			this.vorsorgeaufwendungen1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.vorsorgeaufwendungen1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.vorsorgeaufwendungen1.Location = new System.Drawing.Point(13, 42);
			this.vorsorgeaufwendungen1.Name = "vorsorgeaufwendungen1";
			this.vorsorgeaufwendungen1.Size = new System.Drawing.Size(528, 553);
			this.vorsorgeaufwendungen1.Style = null;
			this.vorsorgeaufwendungen1.TabIndex = 0;
            // 
            // VorsorgeaufwendungenRechner
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(550, 630);
			this.Controls.Add(this.vorsorgeaufwendungen1);
            this.Name = "VorsorgeaufwendungenRechner";
            this.Text = "VorsorgeaufwendungenRechner";
            this.Titel = "Steuern";
            this.Activated += new System.EventHandler(VorsorgeaufwendungenRechner_Activated);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.VorsorgeaufwendungenRechner_FormClosing);
			this.Controls.SetChildIndex(this.vorsorgeaufwendungen1, 0);
            this.Controls.SetChildIndex(this.pnlHeader, 0);
            this.Controls.SetChildIndex(this.btnAbbrechen, 0);
            this.Controls.SetChildIndex(this.btnOk, 0);
            this.pnlHeader.ClientArea.ResumeLayout(false);
            this.pnlHeader.ClientArea.PerformLayout();
            this.pnlHeader.ResumeLayout(false);
            this.ResumeLayout(false);
			this.PerformLayout();
        }
        #endregion

		private Common_UI.Vorsorgeaufwendungen.Steuern vorsorgeaufwendungen1;
    }
}
