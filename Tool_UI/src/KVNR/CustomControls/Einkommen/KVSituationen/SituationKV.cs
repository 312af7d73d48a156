/*
 * Lets the user pick the health insurance situation (statutory, private, or private with an extra
 * statutory claim) for one person and one situation index, and shows the matching detail
 * subcontrol. setData loads the data entry and calls fillGUI. fillGUI sets the combo box and shows
 * one subcontrol, passing it the data and output service. Changing the combo writes the new status
 * back into the data and reruns fillGUI.
 */
using System.ComponentModel;
using Common_Base.Application;
using Common_Base.Enums;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;
using System;
using Tool_Core.KVNR.Model.SzenarioDaten;
using Tool_Core.KVNR.Service.Output;
using Tool_Core.KVNR.Types.Enums;

namespace Tool_UI.KVNR.CustomControls.Einkommen.KVSituationen
{
    public class SituationKV : UIBasisControl
    {
        /// <summary>
        /// Stays null until setData runs; the combo handler checks it so events raised before then
        /// are ignored.
        /// </summary>
        private KVNRDaten kvnrDaten = null;
        private VIPA vipa = 0;
        /// <summary>
        /// Picks the entry in both the person's data list and the output service list, so the two
        /// lists must line up by index.
        /// </summary>
        private int indexSituation = 0;
        private IContainer components = null;

        public SituationKV()
        {
            InitializeComponent();
            Common_Base.Application.Interfaces.IAppContext context = AppContextProvider.getApplicationContext();

            // With no application context, the combo gets no data source and stays empty.
            if (context == null)
            {
                return;
            }

            cbStatusKV.DataSource = EnumTextPairProvider.getAvailableEnumsWithText(typeof(VersicherungsSituation));
        }

        public void setData(VIPA vipa, int indexSituation)
        {
            this.indexSituation = indexSituation;
            this.vipa = vipa;

            // The scenario must be a KVNRSzenario, or the cast throws.
            this.kvnrDaten = ((KVNRSzenario)Kunde.getSzenario()).getPersonendatenKVNR(vipa).getKVNRDaten().get(indexSituation);
            fillGUI();
        }

        public override void fillGUI()
        {
            PersonenDatenKVNR personenDatenKVNR = ((KVNRSzenario)Kunde.getSzenario()).getPersonendatenKVNR(this.vipa);
            IOutputKVNRService outputKvnrService = personenDatenKVNR.getOutputKVNRServices()[this.indexSituation];

            this.cbStatusKV.Value = this.kvnrDaten.getVersicherungsSituation();
            // A person marked as private-only cannot switch status, but the current value is still
            // shown.
            this.cbStatusKV.Enabled = !personenDatenKVNR.isHasOnlyPrivat();

            // All three subcontrols sit at the same position, so one visible panel per status
            // keeps them from overlapping; for any other status this returns and leaves visibility
            // as it was.
            switch (this.kvnrDaten.getVersicherungsSituation())
            {
                case VersicherungsSituation.gkv_versichert:
                    this.situationGKV1.Visible = true;
                    this.situationGKVMitZusatzversicherung1.Visible = false;
                    this.situationPKV1.Visible = false;
                    this.situationGKV1.setData(this.kvnrDaten, this.vipa, outputKvnrService, this.indexSituation);
                    break;

                case VersicherungsSituation.privat_versichert_mit_zusätzlichem_gkv_anspruch:
                    this.situationGKV1.Visible = false;
                    this.situationGKVMitZusatzversicherung1.Visible = true;
                    this.situationPKV1.Visible = false;
                    this.situationGKVMitZusatzversicherung1.setData(this.kvnrDaten, this.vipa, outputKvnrService, this.indexSituation);
                    break;

                case VersicherungsSituation.privat_versichert:
                    this.situationGKV1.Visible = false;
                    this.situationGKVMitZusatzversicherung1.Visible = false;
                    this.situationPKV1.Visible = true;
                    this.situationPKV1.setData(this.kvnrDaten, this.vipa, outputKvnrService, this.indexSituation);
                    break;

                default:
                    return;
            }
        }

        private void cbStatusKV_SelectedValueChanged(object sender, EventArgs e)
        {
            if (this.kvnrDaten == null 
                || this.cbStatusKV.Value == null)
            {
                return;
            }

            // The combo's Value is the Key of the enum-text pair, so it casts straight to the
            // enum.
            VersicherungsSituation status = (VersicherungsSituation)this.cbStatusKV.Value;

            this.kvnrDaten.setStatusVersicherungsSituation(status);

            // Refreshing swaps in the subcontrol that fits the new status.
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

        private void InitializeComponent()
        {
            this.lblStatusKV = new Infragistics.Win.Misc.UltraLabel();
            this.cbStatusKV = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.situationPKV1 = new SituationPKV();
            this.situationGKV1 = new SituationGKV();
            this.situationGKVMitZusatzversicherung1 = new SituationGKVMitZusatzversicherung();
            this.SuspendLayout();
            // 
            // lblStatusKV
            // 
            this.lblStatusKV.Location = new System.Drawing.Point(0, 0);
            this.lblStatusKV.Name = "lblStatusKV";
            this.lblStatusKV.Size = new System.Drawing.Size(188, 23);
            this.lblStatusKV.TabIndex = 10;
            this.lblStatusKV.Text = "Status Krankenversicherung";
            // 
            // cbStatusKV
            // 
            this.cbStatusKV.DisplayMember = "Value";
            this.cbStatusKV.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbStatusKV.DropDownListWidth = 250;
            this.cbStatusKV.Location = new System.Drawing.Point(229, 2);
            this.cbStatusKV.Name = "cbStatusKV";
            this.cbStatusKV.Size = new System.Drawing.Size(153, 21);
            this.cbStatusKV.TabIndex = 11;
            this.cbStatusKV.ValueMember = "Key";
            this.cbStatusKV.ValueChanged += new System.EventHandler(this.cbStatusKV_SelectedValueChanged);
            // 
            // situationPKV1
            // 
            this.situationPKV1.Location = new System.Drawing.Point(0, 31);
            this.situationPKV1.Name = "situationPKV1";
            this.situationPKV1.Size = new System.Drawing.Size(385, 131);
            this.situationPKV1.TabIndex = 12;
            // 
            // situationGKV1
            // 
            this.situationGKV1.Location = new System.Drawing.Point(0, 31);
            this.situationGKV1.Name = "situationGKV1";
            this.situationGKV1.Size = new System.Drawing.Size(385, 65);
            this.situationGKV1.TabIndex = 13;
            // 
            // situationGKVMitZusatzversicherung1
            // 
            this.situationGKVMitZusatzversicherung1.Location = new System.Drawing.Point(0, 31);
            this.situationGKVMitZusatzversicherung1.Name = "situationGKVMitZusatzversicherung1";
            this.situationGKVMitZusatzversicherung1.Size = new System.Drawing.Size(385, 92);
            this.situationGKVMitZusatzversicherung1.TabIndex = 14;
            // 
            // SituationKV
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.situationGKVMitZusatzversicherung1);
            this.Controls.Add(this.situationGKV1);
            this.Controls.Add(this.situationPKV1);
            this.Controls.Add(this.lblStatusKV);
            this.Controls.Add(this.cbStatusKV);
            this.Name = "SituationKV";
            this.Size = new System.Drawing.Size(385, 172);
            this.ResumeLayout(false);

        }

        protected UltraLabel lblStatusKV;
        protected Infragistics.Win.UltraWinEditors.UltraComboEditor cbStatusKV;
        private SituationPKV situationPKV1;
        private SituationGKV situationGKV1;
        private SituationGKVMitZusatzversicherung situationGKVMitZusatzversicherung1;
    }
}
