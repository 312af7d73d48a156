/*
 * Specializes the inherited evaluation screen for one scenario type. The constructor hides the
 * Volatium and offer tabs and moves them before the report tab. Each time the screen is set up,
 * initAuswertung chooses tabs and the data-transfer button from the scenario's advisory selection,
 * fills the print controls, and scans the implemented pension products to build the flags for the
 * fund-information control. The data-transfer button switches the scenario to AVC and navigates
 * back so that the screen can be shown again in that mode.
 */
using System;
using System.Drawing;
using System.Windows.Forms;


using DrateMex.CustomControls.INVEST;
using EvnoTo.INVEST.Model.Types.Enums;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using DrateMex.Print;
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.SzenarioDaten;
using Common_UI.Navigation;
using Tool_Print.DRAMEVAN.Print;

namespace DrateMex.DRAMEVANCustom
{
    public partial class Auswertung : Tool_UI.DRAMEVAN.ApplicationControls.Auswertung
    {

        public Auswertung()
        {
            InitializeComponent();
            registerKeyEventHandler(this);
            this.setVisualStyle();
            // Both tabs start hidden. Only initAuswertung makes them visible, and only for an AVC
            // advisory selection.
            this.utabCtrlAuswertung.Tabs["utabVolatium"].Visible = false;
            this.utabCtrlAuswertung.Tabs["uTabAngebot"].Visible = false;
            // Order matters here: the offer tab is first placed before the report tab, and then
            // Volatium is placed before the offer tab. The result is Volatium, offer, report.
            this.utabCtrlAuswertung.Tabs["uTabAngebot"].Reposition(this.utabReport.Tab, Infragistics.Win.RelativePosition.BeforeTab);
            this.utabCtrlAuswertung.Tabs["utabVolatium"].Reposition(this.uTabAngebot.Tab, Infragistics.Win.RelativePosition.BeforeTab);
        }
        protected override void initAuswertung()
        {
            // The base setup runs first so that the inherited controls and data exist before this
            // class changes them.
            base.initAuswertung();

            // The cast expects the customer's scenario to be a ZenveLin. Any other type throws
            // InvalidCastException here.
            ZenveLin szenario = (ZenveLin)Kunde.getSzenario();
            if (szenario.getBeratungsauswahl() == Common_Base_Calc.Types.Enums.eBeratungsauswahl.AVC)
            {
                this.utabCtrlAuswertung.Tabs["uTabAngebot"].Visible = true;
                this.utabCtrlAuswertung.Tabs["utabVolatium"].Visible = true;
                this.utabCtrlAuswertung.Tabs["utabReport"].Selected = true;
                // In AVC mode the data-transfer button is hidden, because its only effect is to
                // switch the scenario to AVC.
                this.cmdDatenuebergabe.Visible = false;
                this.printAngebot1.SetData();
            }
            else
            {
                this.cmdDatenuebergabe.Visible = true;
            }

            // The first argument is the number of entries in the savings phase of the overall
            // basic-pension provision.
            this.printVolatium1.setData(szenario.getEmpfehlungRentenProdukte().getVersorgungsWegBasisrente().getVersorgungsweg().getVersorgungGesamt().getAnsparphase().size(), szenario.getEmpfehlungRentenProdukte());
            this.TextGenerator = GetTXTextGenReport();
            this.chkRisiko.Enabled = true;
            this.chkRisiko.Checked = true;

            // These sizes and positions are set again on every initialisation and override the
            // designer values for these group boxes.
            grpUmsetzung.Size = new Size(374, 50);
            grpInformation.Location = new Point(390, 259);

            // Each flag starts false and is set only by matching combinations of pension type and
            // product variant.
            var list = szenario.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList();
            bool bAvcGNR = false;
            bool bAvcXRP = false;
            bool bPureGNR = false;
            bool bPureGNRMinInvest = false;
            bool bPureXRP =false;
            bool bPureXRPMinInvest = false;
            bool bPrognoseGNR = false;
            bool bPrognoseGNRMinInvest = false;
            bool bPrognoseXRP = false;
            bool bPrognoseXRPMinInvest = false;
            foreach (VersorgungswegRente item in list)
            {

                switch (item.getRententyp())
                {
                    case Rententyp.GKV:
                        if (item.getProduktVariante() != null)
                        {
                            switch (item.getProduktVariante())
                            {
                                case ProduktVariante.GNR:
                                    // These are plain assignments, so when several items match,
                                    // the last one decides. For example, with FENTATIA100 and a
                                    // share of 0.5, both prognosis flags become true. A share of 1
                                    // sets only bPrognoseGNR, and a share of 0 sets only the
                                    // MinInvest flag.
                                    bPrognoseGNR = (szenario.getInvestmentDataGNR().getInvestmentwahl() == Investmentwahl.FENTATIA100) && item.getAnteilFENTATIAFonds() > 0;
                                    bPrognoseGNRMinInvest = (szenario.getInvestmentDataGNR().getInvestmentwahl() == Investmentwahl.FENTATIA100) && item.getAnteilFENTATIAFonds() < 1;
                                    // This is true if at least one fund is selected or FENTATIA100
                                    // is chosen. It decides below whether the real GNR investment
                                    // data is passed on.
                                    bAvcGNR = (szenario.getInvestmentDataGNR().getFondsSelected().size() > 0 || szenario.getInvestmentDataGNR().getInvestmentwahl() == Investmentwahl.FENTATIA100);
                                    break;
                                case ProduktVariante.XRP:
                                    bPureXRP = true;
                                    break;
                            }

                        }
                        break;
                    case Rententyp.PKV:
                        if (item.getProduktVariante() != null)
                        {
                            switch (item.getProduktVariante())
                            {
                                case ProduktVariante.GNR:
                                    break;
                                case ProduktVariante.XRP:
                                    bPrognoseXRP = (szenario.getInvestmentDataXRP().getInvestmentwahl() == Investmentwahl.FENTATIA100) && item.getAnteilFENTATIAFonds() > 0;
                                    bPrognoseXRPMinInvest = (szenario.getInvestmentDataXRP().getInvestmentwahl() == Investmentwahl.FENTATIA100) && item.getAnteilFENTATIAFonds() < 1;
                                    bAvcXRP = (szenario.getInvestmentDataXRP().getFondsSelected().size() > 0 || szenario.getInvestmentDataXRP().getInvestmentwahl() == Investmentwahl.FENTATIA100);
                                    break;

                                case ProduktVariante.PureXRP:
                                    bPureXRPMinInvest = true;
                                    break;
                            }
                        }
                        break;
                    case Rententyp.KLV:
                    case Rententyp.RLV:
                    case Rententyp.BU:
                        if (item.getProduktVariante() != null)
                        {
                            switch (item.getProduktVariante())
                            {
                                case ProduktVariante.GNR:
                                    bPureGNR = true;
                                    // The continue statements jump to the next list item. Only the
                                    // XRP variant breaks out of the inner switch and reaches the
                                    // bPureGNRMinInvest assignment.
                                    continue;
                                case ProduktVariante.XRP:
                                    break;
                                default:
                                    continue;
                            }
                            bPureGNRMinInvest = true;
                        }
                        break;
                }

            }

            // When the flag is false, an empty InvestmentData is passed instead of the scenario's
            // data.
            InvestmentData dataGNR = new InvestmentData();
            if (bAvcGNR)
            {
                dataGNR = szenario.getInvestmentDataGNR();
            }
            InvestmentData dataXRP = new InvestmentData();
            if (bAvcXRP)
            {
                dataXRP = szenario.getInvestmentDataXRP();
            }
            // The flags are passed in a different order from the one in which they are declared.
            this.ctrlFondsinformationen1.setData(
                false,
                dataGNR, 
                dataXRP,
                bPrognoseGNRMinInvest,
                bPrognoseGNR,
                bPrognoseXRPMinInvest,
                bPrognoseXRP,
                false,
                bPureXRPMinInvest,
                bPureGNRMinInvest,
                bPureXRP,
                bPureGNR
                );

            // In PM mode the investment-strategy option is unchecked and hidden, and the
            // fund-information tab is hidden as well.
            if (szenario.getBeratungsauswahl() == eBeratungsauswahl.PM)
            {
                this.chkInvestmentstrategie.Checked = false;
                this.chkInvestmentstrategie.Visible = false;
                this.utabCtrlAuswertung.Tabs["fondinformationen"].Visible = false;
            }
        }

        private TXTextGenReport GetTXTextGenReport()
        {
            // Every scenario gets the AVC report generator.
            return new TXTextGenReportAVC();
        }

        private void cmdDatenuebergabe_Click(object sender, EventArgs e)
        {
            // The finally block restores the cursor even if a step in the sequence throws.
            this.Cursor = Cursors.WaitCursor;
            try
            {
                ((ZenveLin)Kunde.getSzenario()).setBeratungsauswahl(eBeratungsauswahl.AVC);
                // The scenario is switched to AVC first, so the navigation refresh and the
                // data-changed event see the new selection.
                this.baseController.fireRefreshNavigationChanged(Kunde.getAktuellesProgramm().Navigation);

                // The highest reachable navigation index is limited to 1 before the parent
                // navigates there. The cast requires this control to be hosted in an
                // ApplicationNavigationControl.
                Kunde.getSzenario().setMaxValidNavigationIndex(1);
                Kunde.doDataChangedEvent();
                ((ApplicationNavigationControl)this.Parent).Navigate(1);
            }
            finally
            {
                this.Cursor = Cursors.Default;
            }
        }
    }
}
