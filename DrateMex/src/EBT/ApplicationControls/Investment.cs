/*
 * Builds the investment page. On construction it loads the customer's EBTSzenario and shows only
 * the product controls whose Versorgungsweg is marked for Umsetzung (FKP, PRIDEREN for GIR, GNP).
 * DataUpdated then fills the shown product selections, copies the scenario's GIR flag into the
 * radio buttons and status image, and ends in checkValidation. The GIR radio buttons and the
 * strategy button write to or reopen the scenario and call DataUpdated again, so the controls are
 * redrawn from szenario after each change.
 */
using EvnoTo.EBT.Model.SzenarioDaten;
using DrateMex.ApplicationFrames.INVEST;
using DrateMex.EBT.ApplicationFrames;
using Common_Base.Application;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Infragistics.Win.Misc;
using System;
using System.Windows.Forms;

namespace DrateMex.EBT.ApplicationControls
{
    public partial class Investment : UIBasis
    {
        /// <summary>
        /// Set only by customInitialization. DataUpdated reads it without a null check, so it needs
        /// the constructor to have got past both early returns.
        /// </summary>
        private EBTSzenario szenario;

        public Investment()
            : base()
        {
            this.InitializeComponent();
            this.setVisualStyle();
            registerKeyEventHandler(this);

            // Ohne Kunde... Entwicklungsmodus...
            if (Kunde == null) return;

            if (AppContextProvider.getApplicationContext() == null) return;

            this.customInitialization();
        }

        private void customInitialization()
        {
            szenario = (EBTSzenario)Kunde.getSzenario();

            // Removes pnlGRP and pnlGNP, the two panels placed here by the designer. The count
            // check below then finds zero and hides pnlFest.
            flpFesteKonzepte.ClientArea.Controls.Clear();

            // These checks only switch controls on. The designer starts all three hidden, so each
            // stays hidden unless its Versorgungsweg is in Umsetzung.
            if (szenario.getVersorgungswegCLFKP().isUmsetzung())
            {
                ctrlProduktauswahlFKP.Visible = true;
            }

            if (szenario.getVersorgungswegPRIDEREN().isUmsetzung())
            {
                pnlGIR.Visible = true;
            }

            if (szenario.getVersorgungswegCLGNP().isUmsetzung())
            {
                ctrlProduktauswahlGNP.Visible = true;
            }

            //Gruppe feste Konzepte
            pnlFest.Visible = flpFesteKonzepte.ClientArea.Controls.Count > 0;

            // The flexible group is shown if at least one of its three entries is shown.
            pnlFlexible.Visible = (ctrlProduktauswahlFKP.Visible || pnlGIR.Visible || ctrlProduktauswahlGNP.Visible);
            // Bild
            this.pcbInfo.Image = ResourceHelper.getResourceImage("Einzelgrafik_Getty-Bild_580x290.png");
        }

        public override void DataUpdated()
        {
            bool fkpUsed = szenario.getVersorgungswegCLFKP().isUmsetzung();
            bool girUsed = szenario.getVersorgungswegPRIDEREN().isUmsetzung();
            bool gnpUsed = szenario.getVersorgungswegCLGNP().isUmsetzung();

            // panel1 was added before grpInfoKeinProduktAusgewaehlt at the same location, so it
            // lies on top of it. Hiding panel1 reveals the "no product selected" hint.
            if (!fkpUsed && !girUsed && !gnpUsed)
            {
                panel1.Visible = false;
            }
            else
            {
                panel1.Visible = true;

                if (fkpUsed)
                {
                    // Liefert die Einrichtungsfragen und die Produkt-Ergebnisse für die Investmentseite
                    ctrlProduktauswahlFKP.setData(
                        szenario.getInvestmentDataFKP(),
                        "Flexibler Kapitalplan",
                        szenario.getInvestmentFragen(),
                        szenario.getVersorgungswegCLFKP().getVersicherungsbeginn(),
                        null,
                        szenario.getVersorgungswegCLFKP(),
                        1,
                        true);
                }
                if (gnpUsed)
                {
                    // Liefert die Einrichtungsfragen und die Produkt-Ergebnisse für die Investmentseite
                    ctrlProduktauswahlGNP.setData(
                        szenario.getInvestmentDataGNP(),
                        "Generation private plus",
                        szenario.getInvestmentFragen(),
                        szenario.getVersorgungswegCLGNP().getVersicherungsbeginn(),
                        null,
                        szenario.getVersorgungswegCLGNP(),
                        1,
                        true);
                }

                // Inside this branch at least one flag is true, so this always evaluates to true.
                pcbInfo.Visible = fkpUsed || girUsed || gnpUsed;

                // "Ja" is set first: a change of "Nein" raises rdbGIRNein.CheckedChanged, which writes
                // the "Ja" state back as the GIR flag and calls DataUpdated again; that state is
                // already the flag, so the recursion stops after one level.
                this.rdbGIRJa.Checked = szenario.isUmsetzungInvestGIR();
                this.rdbGIRNein.Checked = !szenario.isUmsetzungInvestGIR();
                this.btnStrategieGIR.Enabled = this.rdbGIRJa.Checked;

                // Ja.Checked equals the GIR flag here, so in this branch the OK image is always
                // shown.
                if (this.rdbGIRJa.Checked)
                {
                    pcbStatusGIR.Visible = szenario.isUmsetzungInvestGIR();
                    pcbStatusGIR.Image = ResourceHelper.getResourceImage("OK24.png");
                }
                else
                {
                    pcbStatusGIR.Visible = false;
                }
            }

            // Runs in both branches, also when panel1 is hidden.
            checkValidation();
        }

        private void btnStrategieGIR_Click(object sender, EventArgs e)
        {
            InvestmentGIR frmInvestmentGIR = new InvestmentGIR();
            frmInvestmentGIR.ShowDialog();

            // Redraws the page from szenario after the modal strategy dialog closes.
            this.DataUpdated(); 
        }

        /// <summary>
        /// Wired to rdbGIRJa.Click and to rdbGIRNein.CheckedChanged. Either way it stores the Ja
        /// button's state as the GIR flag, then redraws.
        /// </summary>
        private void rdbGIRJa_CheckedChanged(object sender, EventArgs e)
        {
            szenario.setUmsetzungInvestGIR(this.rdbGIRJa.Checked);
            this.DataUpdated();
        }

        private void infoStatus_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoInvestmentPLANERStatusInvestmentstrategie",
                         "Status Investmentstrategie", "Investmentstrategie");
        }

        private void infoUWPGRP_Click(object sender, EventArgs e)
        {

        }

        private void infoUWPGNP_Click(object sender, EventArgs e)
        {
            // Opens the info dialog for GNP modally; nothing is refreshed afterwards.
            FENTATIAInfo frmInfo = new FENTATIAInfo("GNP");

            frmInfo.ShowDialog();
        }
    }
}
