/*
 * A screen that shows a product recommendation in one of two panels, picked by the scenario's
 * advice selection. DataUpdated refills the panels through fillGUI, then calls checkValidation.
 * fillGUI sets which panel is visible and passes scenario data to it. The VALBEREL panel's
 * updateGUI event also leads back into fillGUI, which the updating flag keeps from running twice
 * at once.
 */
using System.Windows.Forms;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using Common_Base_Calc.Types.Enums;
using Common_UI.ApplicationImplementation;
using Common_UI.ApplicationImplementation.Base;
using DrateMex.CustomControls;

namespace DrateMex.DRAMEVANCustom
{
    public class Produktempfehlung : UIBasis
    {
        private bool updating;
        private System.ComponentModel.IContainer components;
        private ctrlAnlegertypVALBEREL ctrlAnlegertypVALBEREL1;
        private ctrlAnlegertypOBVARA ctrlAnlegertypOBVARA1;
        /// <summary>
        /// Stays true only until the first VALBEREL fill, so setData gets the first-start flag once per
        /// screen instance.
        /// </summary>
        private bool firststart = true;

        public Produktempfehlung()
        {
            InitializeComponent();
            registerKeyEventHandler(this);

            setVisualStyle();
            // The subscription must follow InitializeComponent, because the panel only exists
            // after that call.
            ctrlAnlegertypVALBEREL1.updateGUI += fillGUI;
        }

        public override void DataUpdated()
        {
            fillGUI();
            checkValidation();
        }

        public void fillGUI()
        {
            // fillGUI is subscribed to the VALBEREL panel's updateGUI event, so a refresh it triggers
            // can call back in here; this guard stops that re-entry from recursing.
            if (updating)
                return;

            // The cast throws InvalidCastException if the scenario is not a ZenveLin.
            var szenario = (ZenveLin) Kunde.getSzenario();
            // The flag is set before setData, so an updateGUI event raised during the fill returns
            // early instead of refilling.
            updating = true;
            if (szenario.getBeratungsauswahl() == eBeratungsauswahl.VALBEREL)
            {
                // Both panels sit at the same location (14, 3), so exactly one of them is shown at
                // a time.
                ctrlAnlegertypVALBEREL1.Visible = true;
                ctrlAnlegertypOBVARA1.Visible = false;
                ctrlAnlegertypVALBEREL1.setData(szenario.getProduktempfehlung(), firststart, false);
                // The flag is cleared only after setData, so only the first VALBEREL fill passes
                // true.
                firststart = false;
                //Standard-Rentenprodukt empfehlen anstossen 

                szenario.setRentenprodukteDefaultProduktVariante(false, true);
            }
            else
            {
                ctrlAnlegertypVALBEREL1.Visible = false;
                ctrlAnlegertypOBVARA1.Visible = true;
                ctrlAnlegertypOBVARA1.setData();
            }
            // This reset lets later updateGUI events or DataUpdated calls refill the screen again.
            updating = false;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung. 
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            ctrlAnlegertypVALBEREL1 = new ctrlAnlegertypVALBEREL();
            ctrlAnlegertypOBVARA1 = new CustomControls.ctrlAnlegertypOBVARA();
            SuspendLayout();
            // 
            // ctrlAnlegertypVALBEREL1
            // 
            ctrlAnlegertypVALBEREL1.Location = new System.Drawing.Point(14, 3);
            ctrlAnlegertypVALBEREL1.Name = "CtrlAnlegertypVALBEREL1";
            ctrlAnlegertypVALBEREL1.Size = new System.Drawing.Size(802, 580);
            ctrlAnlegertypVALBEREL1.Style = null;
            ctrlAnlegertypVALBEREL1.TabIndex = 0;
            // 
            // ctrlAnlegertypOBVARA1
            // 
            ctrlAnlegertypOBVARA1.Location = new System.Drawing.Point(14, 3);
            ctrlAnlegertypOBVARA1.Name = "ctrlAnlegertypOBVARA1";
            ctrlAnlegertypOBVARA1.Size = new System.Drawing.Size(802, 534);
            ctrlAnlegertypOBVARA1.Style = null;
            ctrlAnlegertypOBVARA1.TabIndex = 1;
            // 
            // Produktempfehlung
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            Controls.Add(ctrlAnlegertypVALBEREL1);
            Controls.Add(ctrlAnlegertypOBVARA1);
            Name = "Produktempfehlung";
            Size = new System.Drawing.Size(851, 601);
            ResumeLayout(false);
        }

        #endregion
    }
}
