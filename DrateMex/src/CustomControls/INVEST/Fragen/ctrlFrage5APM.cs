/*
 * Reuses the generic question control for a liabilities question in the APM view. It changes only
 * the group box caption, after the base class has loaded the data.
 */
using EvnoTo.INVEST.Model.Szenariodaten;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.Misc;

namespace DrateMex.CustomControls.INVEST.Fragen
{
    public class ctrlFrage5APM : ctrlFrage
    {
        private System.ComponentModel.IContainer components;

        public ctrlFrage5APM ()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        public override void setData(InvestmentFragen investmentFragen, 
                                     DateTimeJN versicherungsbeginn, 
                                     bool isStandalone, 
                                     int anzahlProdukte,
                                     bool isAPM = false)
        {
            // Base setData runs first, so the caption set next is the last value written to
            // grpFrage1.Text in this call.
            base.setData(investmentFragen, versicherungsbeginn, isStandalone, anzahlProdukte, isAPM);
            grpFrage1.Text = "5. Verbindlichkeiten";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) 
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // ctrlFrage5APM
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Name = "ctrlFrage5APM";
            this.ResumeLayout(false);
        }
    }
}
