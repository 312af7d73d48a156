/*
 * Hosts one ctrlAnlegertypVALBEREL control that displays the product recommendation from the
 * customer's scenario, which is cast to BrabeTo. DataUpdated and the child control's updateGUI
 * event both lead into fillGUI. fillGUI passes the recommendation to the child and then calls
 * setRentenprodukteDefault on the scenario.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DrateMex.CustomControls;
using Common_UI.ApplicationImplementation.Base;
using EvnoTo.Model.SzenarioDaten.BAVCheck;
using Common_UI.CustomControls;

namespace DrateMex.BAVCheckCustom
{
    public class Produktempfehlung : UIBasis
    {

        /// <summary>
        /// Set while fillGUI runs, so a nested fill, for example through the child's updateGUI
        /// event, returns at once.
        /// </summary>
        private bool updating;
        private System.ComponentModel.IContainer components;
        private DrateMex.CustomControls.ctrlAnlegertypVALBEREL CtrlAnlegertypVALBEREL1;
        /// <summary>
        /// Passed as true to setData only on the first fill, then cleared for every later fill.
        /// </summary>
        private bool firststart = true;

        public Produktempfehlung()
        {
            InitializeComponent();
            registerKeyEventHandler(this);

            setVisualStyle();
            this.CtrlAnlegertypVALBEREL1.updateGUI += new UIBasisControl.UpdateGUI(fillGUI);
        }

        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }

        public void fillGUI()
        {

            if (this.updating)
            {
                return;
            }
            this.updating = true;

            BrabeTo bavCheckszenario = (BrabeTo)Kunde.getSzenario();
            this.CtrlAnlegertypVALBEREL1.setData(bavCheckszenario.getProduktempfehlung(), this.firststart, false);
            this.firststart = false;

            bavCheckszenario.setRentenprodukteDefault(false, true);

            this.updating = false;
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
            this.CtrlAnlegertypVALBEREL1 = new DrateMex.CustomControls.ctrlAnlegertypVALBEREL();
            this.SuspendLayout();
            // 
            // CtrlAnlegertypVALBEREL1
            // 
            this.CtrlAnlegertypVALBEREL1.Location = new System.Drawing.Point(14, 3);
            this.CtrlAnlegertypVALBEREL1.Name = "CtrlAnlegertypVALBEREL1";
            this.CtrlAnlegertypVALBEREL1.Size = new System.Drawing.Size(802, 580);
            this.CtrlAnlegertypVALBEREL1.TabIndex = 0;
            // 
            // Produktempfehlung
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.CtrlAnlegertypVALBEREL1);
            this.Name = "Produktempfehlung";
            this.Size = new System.Drawing.Size(851, 601);
            this.ResumeLayout(false);
        }
    }
}
