/*
 * Extends the shared personal-data screen with a checkbox that decides whether the scenario
 * carries a PA person. Loading customer data shows the checkbox only for married customers and
 * ticks it when PA data exists. Ticking the box creates the PA person, and unticking removes it,
 * asking first when PA already has contracts. Unticking Verheiratet also removes PA, without
 * asking.
 */
using EvnoTo.TORRAREL.Model.SzenarioDaten;
using VIPA = Common_Base_Calc.Types.Enums.VIPA;
using Common_UI.ApplicationFrames;

using System;
using System.Windows.Forms;

namespace DrateMex.TORRAREL.ApplicationControls
{
    public class PersonenDaten : Common_UI.ApplicationControls.PersonenDaten
    {
        #region Variables

        private readonly TORRARELSzenario szenario;

        #endregion

        #region Constructor

        public PersonenDaten()
        {
            InitializeComponent();
            szenario = (TORRARELSzenario)Kunde.getSzenario();
        }
        #endregion

        protected override void fillKundenDaten()
        {
            base.fillKundenDaten();

            // When the customer is not married, the checkbox is hidden and its Checked state is
            // left unchanged.
            bool lVerheiratet = Kunde.isVerheiratet();
            chkBeruecksichtigePA.Visible = lVerheiratet;
            if (lVerheiratet)
            {
                // Setting Checked here raises chkBeruecksichtigePA_CheckedChanged. Because the new
                // value matches the scenario, that handler then neither creates nor removes a
                // person.
                chkBeruecksichtigePA.Checked = szenario.getPersonenDatenTORRAREL_PA() != null;
            }
        }

        protected override void Verheiratet_CheckedChanged(object sender, EventArgs e)
        {
            // The PA person is removed before the base handler runs, and unlike the checkbox path,
            // no confirmation is asked.
            if (!Verheiratet.Checked && szenario.getPersonenDatenTORRAREL_PA() != null)
            {
                szenario.removePerson(VIPA.PA);
            }
            base.Verheiratet_CheckedChanged(sender, e);
        }

        private void chkBeruecksichtigePA_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBeruecksichtigePA.Checked)
            {
                // Prevents a second PA person from being created when the box is ticked while PA
                // data already exists, as happens when fillKundenDaten syncs it.
                if (szenario.getPersonenDatenTORRAREL_PA() == null)
                {
                    szenario.createPerson(VIPA.PA);
                }
            }
            else
            {
                if (szenario.getPersonenDatenTORRAREL_PA() != null)
                {
                    // Only a PA person with at least one contract needs confirmation; one without
                    // contracts is removed directly below.
                    if (szenario.getPersonenDatenTORRAREL_PA().getVertragsdatenTORRAREL().size() > 0)
                    {
                        var frmConfirmFrm = new CustomMessageBox(@"Wirklich alle Verträge des Partners löschen?", "Hinweis", true, "Ja", "Nein");

                        var dr = frmConfirmFrm.ShowDialog(this);
                        // Only DialogResult.OK counts as confirmation; any other result keeps the
                        // PA person and its contracts.
                        if (dr == DialogResult.OK)
                        {
                            szenario.removePerson(VIPA.PA);
                        }
                        else
                        {
                            // Declining reloads the data, which re-ticks the box for a married
                            // customer because PA still exists. The handler then fires again with
                            // Checked true, finds PA present and creates nothing.
                            fillKundenDaten();
                            return;
                        }
                    }
                    else
                    {
                        szenario.removePerson(VIPA.PA);
                    }
                }
            }
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.chkBeruecksichtigePA = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.grpPartner.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.NamePA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.VornamePA)).BeginInit();
            this.GRPInteressent.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.NameVi)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.VornameVi)).BeginInit();
            this.grpKinder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).BeginInit();
            this.SuspendLayout();
            // 
            // btnAdressdaten
            // 
            this.btnAdressdaten.Appearance.BorderColor = System.Drawing.SystemColors.Control;
            this.btnAdressdaten.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnAdressdaten.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // chkBeruecksichtigePA
            // 
            this.chkBeruecksichtigePA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkBeruecksichtigePA.Location = new System.Drawing.Point(426, 406);
            this.chkBeruecksichtigePA.Name = "chkBeruecksichtigePA";
            this.chkBeruecksichtigePA.Size = new System.Drawing.Size(192, 41);
            this.chkBeruecksichtigePA.TabIndex = 3;
            this.chkBeruecksichtigePA.Text = "Verträge des Partners\r\nvorhanden/berücksichtigen?";
            this.chkBeruecksichtigePA.CheckedChanged += new System.EventHandler(this.chkBeruecksichtigePA_CheckedChanged);
            // 
            // PersonenDaten
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.chkBeruecksichtigePA);
            this.Name = "PersonenDaten";
            this.Controls.SetChildIndex(this.grpKinder, 0);
            this.Controls.SetChildIndex(this.grpPartner, 0);
            this.Controls.SetChildIndex(this.GRPInteressent, 0);
            this.Controls.SetChildIndex(this.chkBeruecksichtigePA, 0);
            this.grpPartner.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.NamePA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.VornamePA)).EndInit();
            this.GRPInteressent.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.NameVi)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.VornameVi)).EndInit();
            this.grpKinder.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumPA)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GeburtsdatumVI)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkBeruecksichtigePA;
    }

}
