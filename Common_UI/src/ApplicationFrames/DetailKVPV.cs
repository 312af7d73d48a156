/*
 * Shows a private health and care insurance control in a dialog with one close button, filling it
 * from the given data after the controls are built.
 */
using System;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.CustomControls.KrankenPflegeversicherung;

namespace Common_UI.ApplicationFrames
{
    /// <summary>
    /// Details of a privately insured person's health and care contribution: the tax-deductible
    /// part of the basic tariff after the employer's subsidy, per year or per month.
    /// </summary>
    public class DetailKVPV : UIDetailmasken
    {
        private PrivateKVPV privateKVPV1;

        public DetailKVPV(VIPA vipa, bool isMonatsWerte)
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            setVisualStyle();
            // This must come after InitializeComponent, which is where privateKVPV1 is created;
            // before that the field is null.
            privateKVPV1.setData(vipa, isMonatsWerte);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Hides the cancel button and sets btnOk as CancelButton, so Escape closes the dialog too.
        /// </summary>
        private void InitializeComponent()
        {
            privateKVPV1 = new PrivateKVPV();
            pnlHeader.SuspendLayout();
            SuspendLayout();
            lblTitel.Text = "Private Kranken- und Pflegeversicherung";
            privateKVPV1.Location = new System.Drawing.Point(3, 38);
            privateKVPV1.Name = "privateKVPV1";
            privateKVPV1.Size = new System.Drawing.Size(514, 200);
            btnOk.Location = new System.Drawing.Point(211, 246);
            btnOk.Text = "Schließen";
            btnOk.Click += btnOk_Click;
            btnAbbrechen.Visible = false;
            CancelButton = btnOk;
            ClientSize = new System.Drawing.Size(520, 278);
            Controls.Add(privateKVPV1);
            Name = "DetailKVPV";
            Text = "Private Kranken- und Pflegeversicherung";
            pnlHeader.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
