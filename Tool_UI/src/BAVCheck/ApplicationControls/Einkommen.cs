/*
 * Extends the shared income control with a group for choosing the pension start age. DataUpdated
 * fills the combo box with the allowed ages and selects the stored one. Changing the selection
 * writes the age back to the customer, and for a married customer also to the spouse. A button
 * opens the life-expectancy entry dialog.
 */
#region using

using System;

using Common_Base_Calc.Types.Enums;
using Common_Base.Application;
using Common_UI.ApplicationFrames;

using Infragistics.Win.UltraWinEditors;

#endregion

namespace Tool_UI.BAVCheck.ApplicationControls {
    public class Einkommen : Common_UI.ApplicationControls.Einkommen {

        #region members

        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.Misc.UltraGroupBox grpBerechnungsvorgaben;
        private Infragistics.Win.Misc.UltraLabel lblJahre;
        private Infragistics.Win.Misc.UltraLabel lblBeginn;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbRentenbeginn;
        protected Common_UI.ButtonControls.CalcButton btnLebenserwartung;
        #endregion
        #region constructors
        /// <summary>
        /// The controls must exist before the visual style and key handlers are applied to this
        /// control.
        /// </summary>
        public Einkommen() {
            this.InitializeComponent();
            this.setVisualStyle();

            this.registerKeyEventHandler(this);
        }
        #endregion

        #region overridden methods
        public override void DataUpdated(){
            base.DataUpdated();

            int minRentbegBis, minRentbegAb;
            minRentbegBis = base.Kunde.getAktuellesProgramm().getMindestRentenbeginnalter();

            // The age the customer reaches in the calculation year, plus one. For example, a year
            // difference of 44 gives 45; with a program minimum of 62, the Max below keeps 62.
            minRentbegAb = AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear() - Kunde.getInteressent().getGeburtsdatum().getYear() + 1;
            minRentbegAb = Math.Max(minRentbegBis, minRentbegAb);

            //minimales und maximales Rentenbeginnalter ermitteln und eintragen
            int maxRentenbeginn = Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter();
            // Clearing first stops repeated DataUpdated calls from adding duplicate ages. If the
            // lower bound exceeds the maximum, the loop adds nothing.
            cbRentenbeginn.Items.Clear();
            for (int i=minRentbegAb; i <= maxRentenbeginn; i++){
                this.cbRentenbeginn.Items.Add(i);
            }
            // Setting Value raises ValueChanged, so the handler below writes the age back to the
            // customer.
            this.cbRentenbeginn.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI);

            if (this.cbRentenbeginn.Value == null) {
                //Rentenbeginn liegt außerhalb der gültigen Altersangabe und wird auf den letzten gültigen Wert gesetzt
                this.Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter(this.Kunde.getAktuellesProgramm().getMaximalesRentenbeginnalter());
                this.cbRentenbeginn.Value = this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI);
            }

        }
        #endregion

        #region event handler
        private void cbRentenbeginn_SelectedIndexChanged(object sender, System.EventArgs e) {
            // Value becomes null when the items are cleared or no entry matches. Returning early
            // avoids unboxing null in the int cast.
            if (this.cbRentenbeginn.Value == null) {
                return;
            }

            //ObjectReferenzen beziehen und mit Anwenderobjekt synchronisieren          
            this.Kunde.getInteressent().getGrunddaten().setRentenbeginnAlter((int)this.cbRentenbeginn.Value);

            if(this.Kunde.isVerheiratet()) {
                //Beginn nur ändern, wenn nicht schon vorher geändert
                if(!this.Kunde.getEhegatte().getGrunddaten().isRentenbeginnGeaendert()) {
                    // The spouse gets the age as read back from the outputs, not the raw combo box
                    // value.
                    this.Kunde.getEhegatte().getGrunddaten().setRentenbeginnAlter(this.Kunde.getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI));
                }
            }
              
        }

        private void btnLebenserwartung_Click(object sender, EventArgs e) {
            Common_UI.ApplicationFrames.ErfassungLebenserwartung erf = new Common_UI.ApplicationFrames.ErfassungLebenserwartung(true);
            erf.ShowDialog();
        }
 
        #endregion

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Managed components are released only on an explicit Dispose, not during
            // finalization.
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }


        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.grpBerechnungsvorgaben = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnLebenserwartung = new Common_UI.ButtonControls.CalcButton();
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
            this.SuspendLayout();
            // 
            // btnViBruttoAktJahr
            // 
            this.btnViBruttoAktJahr.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnViBruttoAktJahr.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // lblJahresBruttoVI
            // 
            this.lblJahresBruttoVI.Text = "selbständige/gewerbliche Einkünfte p.a.";
            // 
            // btnPABruttoAktJahr
            // 
            this.btnPABruttoAktJahr.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnPABruttoAktJahr.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // btnEinkommenInfoVI
            // 
            this.btnEinkommenInfoVI.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnEinkommenInfoVI.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
            // 
            // btnEinkommenInfoPA
            // 
            this.btnEinkommenInfoPA.PressedAppearance.BackColor = System.Drawing.Color.Transparent;
            this.btnEinkommenInfoPA.HotTrackAppearance.BackColor = System.Drawing.Color.Transparent;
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
            this.grpBerechnungsvorgaben.Controls.Add(this.btnLebenserwartung);
            this.grpBerechnungsvorgaben.Controls.Add(this.cbRentenbeginn);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblJahre);
            this.grpBerechnungsvorgaben.Controls.Add(this.lblBeginn);
            this.grpBerechnungsvorgaben.Location = new System.Drawing.Point(9, 428);
            this.grpBerechnungsvorgaben.Name = "grpBerechnungsvorgaben";
            this.grpBerechnungsvorgaben.Size = new System.Drawing.Size(397, 54);
            this.grpBerechnungsvorgaben.TabIndex = 7;
            this.grpBerechnungsvorgaben.TabStop = false;
            this.grpBerechnungsvorgaben.Text = "Beginn Leistungsphase";
            // 
            // btnLebenserwartung
            // 
            this.btnLebenserwartung.BackColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.ForeColor = System.Drawing.Color.Blue;
            this.btnLebenserwartung.Location = new System.Drawing.Point(265, 21);
            this.btnLebenserwartung.Name = "btnLebenserwartung";
            this.btnLebenserwartung.Size = new System.Drawing.Size(22, 22);
            this.btnLebenserwartung.TabIndex = 297;
            this.btnLebenserwartung.TabStop = false;
            this.btnLebenserwartung.Tag = "calcButton";
            this.btnLebenserwartung.Click += new System.EventHandler(this.btnLebenserwartung_Click);
            // 
            // cbRentenbeginn
            // 
            this.cbRentenbeginn.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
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
            this.lblBeginn.Location = new System.Drawing.Point(6, 21);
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
            this.ResumeLayout(false);

        }
        #endregion

    }
}
