/*
 * Shows the fund result view. setData stores the six values it is given and then calls fillGUI,
 * which sets the heading text and passes the same values on to the embedded fund control. fillGUI
 * reads investmentFragen without a null check, so setData has to run before it.
 */
namespace DrateMex.CustomControls.INVEST
{
    using EvnoTo.INVEST.Model.Szenariodaten;
    using Common_Base.Application;
    using Common_Core.Model.SzenarioDaten;
    using EvraRia.Util;
    using Common_UI.ApplicationImplementation.Base;
    using Infragistics.Win.Misc;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// ctrlEFAErgebnis
    ///
    /// Hauptcontrol EFAFonds: Ergebnis
    ///
    /// </summary>
    public class ctrlEFAErgebnis : UIBasisControl
    {

        /// <summary>
        /// These fields are written only by setData and are read by fillGUI.
        /// </summary>
        private InvestmentData investmentData;
        private InvestmentFragen investmentFragen;
        private DateTimeJN versicherungsbeginn;
        private bool isStandalone;
        private VersorgungswegRente rente;
        private bool isEBT;

        private IContainer components;
        private UltraLabel lblHinweis;
        private UltraLabel lblAnlegertyp;
        private ctrlEFAInvestmentFonds ctrlEFAInvestmentFonds1;

        public ctrlEFAErgebnis()
        {
            this.InitializeComponent();
        }

        public void setData(InvestmentData investmentData1, InvestmentFragen investmentFragen1, DateTimeJN versicherungsbeginn1, bool isStandalone1, VersorgungswegRente rente1, bool isEBT1)
        {
            this.investmentData = investmentData1;
            this.investmentFragen = investmentFragen1;
            this.versicherungsbeginn = versicherungsbeginn1;
            this.isStandalone = isStandalone1;
            this.rente = rente1;
            this.isEBT = isEBT1;
            this.fillGUI();
        }

        public override void fillGUI()
        {
            this.lblHinweis.Visible = false;
            this.lblAnlegertyp.Visible = true;

            // The generic heading is shown only when some questions are still unanswered and no
            // individual investor type is set. Otherwise the result text from investmentFragen for
            // the insurance start date is used.
            if (!investmentFragen.isAlleFragenBeantwortet(false)
                && !investmentFragen.getAnlegertypIndividuell().HasValue)
            {
                this.lblAnlegertyp.Text = "Zusammenfassung Ihrer ausgewählten Fonds:";
            }
            else
            {
                this.lblAnlegertyp.Text = investmentFragen.getTextErgebnis(false, versicherungsbeginn, false);
            }

            this.ctrlEFAInvestmentFonds1.Visible = true;
            // The fifth argument is passed as a fixed true, unlike the other values, which come
            // from the stored fields.
            this.ctrlEFAInvestmentFonds1.setData(this.investmentData, this.investmentFragen, this.versicherungsbeginn, this.isStandalone, true, this.rente, this.isEBT);
        }

        protected override void Dispose(bool disposing)
        {
            // components can be null here because InitializeComponent never assigns it.
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// lblHinweis and lblAnlegertyp share the position (3, 8). fillGUI hides the first and
        /// shows the second, so they do not overlap on screen.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblHinweis = new UltraLabel();
            this.lblAnlegertyp = new UltraLabel();
            this.ctrlEFAInvestmentFonds1 = new ctrlEFAInvestmentFonds();
            this.SuspendLayout();
            // 
            // lblHinweis
            // 
            this.lblHinweis.Location = new Point(3, 8);
            this.lblHinweis.Name = "lblHinweis";
            this.lblHinweis.Size = new Size(790, 51);
            this.lblHinweis.TabIndex = 52;
            this.lblHinweis.Text = "Bestimmung der Anlegermentalität wählen Sie bitte ein Produkt und geben an, wer die Anlageentscheidung treffen soll. ";
            // 
            // lblAnlegertyp
            // 
            this.lblAnlegertyp.Location = new Point(3, 8);
            this.lblAnlegertyp.Name = "lblAnlegertyp";
            this.lblAnlegertyp.Size = new Size(778, 58);
            this.lblAnlegertyp.TabIndex = 0;
            this.lblAnlegertyp.Tag = "";
            this.lblAnlegertyp.Text = "Zusammenfassung Ihrer ausgewählten Fonds:";
            // 
            // ctrlEFAInvestmentFonds1
            // 
            this.ctrlEFAInvestmentFonds1.Location = new Point(3, 65);
            this.ctrlEFAInvestmentFonds1.Name = "ctrlEFAInvestmentFonds1";
            this.ctrlEFAInvestmentFonds1.Size = new Size(389, 457);
            this.ctrlEFAInvestmentFonds1.TabIndex = 53;
            // 
            // ctrlEFAErgebnis
            // 
            this.AutoScaleMode = AutoScaleMode.None;
            this.Controls.Add(this.ctrlEFAInvestmentFonds1);
            this.Controls.Add(this.lblAnlegertyp);
            this.Controls.Add(this.lblHinweis);
            this.Name = "ctrlEFAErgebnis";
            this.Size = new Size(798, 528);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
