/*
 * Shows one product row where the user picks an investment choice (APM, EFA, NICHTGEWAEHLT or
 * FENTATIA100), opens a strategy dialog and sees a status image and a free-fund panel. setData
 * must run first. It stores the shared investment objects and either a rente or a renteEBT pension
 * path, fills the fund panel, and then calls setStatus, which sets the radio buttons, button,
 * image and panel from the stored choice. Radio changes write the choice back into investmentData
 * and a fund code into whichever pension object is set. Dropdown changes write the selected fund
 * code.
 */
using EvnoTo.EBT.Model.SzenarioDaten;
using EvnoTo.INVEST.Model.Szenariodaten;
using EvnoTo.INVEST.Model.Types;
using DrateMex.ApplicationFrames.INVEST;
using Common_Core.Util;
using EvraRia.Util;
using Common_UI.ApplicationImplementation.Base;
using System;
using System.Windows.Forms;
using EvnoTo.INVEST.Model.Types.Enums;
using EvnoTo.Common;
using Common_Core.Model.SzenarioDaten;

namespace DrateMex.CustomControls.INVEST
{
    public partial class ctrlProduktauswahl : UIBasisControl
    {
        /// <summary>
        /// Only the designer controls are built here. All fields stay null until setData, so
        /// setStatus or any handler that runs before it would dereference a null investmentData.
        /// </summary>
        public ctrlProduktauswahl()
        {
            InitializeComponent();
        }

        private InvestmentData investmentData;
        private InvestmentFragen investmentFragen;
        private DateTimeJN versicherungsbeginn;
        /// <summary>
        /// rente and renteEBT are alternative pension paths. Every branch tests rente first, so if
        /// both are set, renteEBT is ignored.
        /// </summary>
        private VersorgungswegRente rente;
        private VersorgungswegCL renteEBT;
        /// <summary>
        /// Not read by this control itself; it is only handed on to the Investmentstrategie dialog.
        /// </summary>
        private int cntProdukte;
        /// <summary>
        /// Together with the GNP product, this selects setInvestmentwahlEBT instead of
        /// setInvestmentwahl in the radio handler. It also turns on the starting guard.
        /// </summary>
        private bool isEBT;
        /// <summary>
        /// True only around the setStatus call in setData. setStatus sets Checked in code, which
        /// raises CheckedChanged, and for EBT data this flag makes the handler skip those events.
        /// </summary>
        private bool starting;

        /// <summary>
        /// The fields are assigned before doNewGNRStuff runs. Setting the dropdown value there
        /// raises ddlFreierFond_ValueChanged, which reads rente and renteEBT.
        /// </summary>
        public void setData(InvestmentData investmentData1, string bezeichnung, InvestmentFragen investmentFragen1, DateTimeJN versicherungsbeginn1, VersorgungswegRente rente1, VersorgungswegCL renteEBT1, int cntProdukte1, bool isEBT1)
        {
            this.investmentData = investmentData1;
            this.investmentFragen = investmentFragen1;
            this.versicherungsbeginn = versicherungsbeginn1;
            this.rente = rente1;
            this.cntProdukte = cntProdukte1;
            this.renteEBT = renteEBT1;
            this.isEBT = isEBT1;

            // Replaces the designer's default product caption.
            lblProdukt.Text = bezeichnung;
            // The 100 % FENTATIA option is offered only for EBT data on the AVPLUS_59_75 product.
            rdb100FENTATIA.Visible = isEBT && investmentData.getProduktauswahl() == Produktauswahl.GNP;

            if (rente != null)
            {
                doNewGNRStuff(rente.getAnteilFENTATIAFonds(), rente.getFendeDor());
            }
            else if (renteEBT != null)
            {
                 // The EBT path gives the FENTATIA share as a percentage, but doNewGNRStuff expects a
                 // fraction. For example, 40 becomes 0.40.
                 doNewGNRStuff(Convert.ToDecimal(renteEBT.getAnteilFENTATIA()) / 100, renteEBT.getFendeDorsCode());
            }


            // For non-EBT data the flag has no effect. During this first sync the radio handler
            // still runs; for APM that rewrites the fund code and clears the custom fund
            // selection.
            starting = true;
            this.setStatus();
            starting = false;

        }

        /// <summary>
        /// This fills the free-fund list and the share labels, but only for the three products that
        /// have the fund panel. fentatia is a fraction from 0 to 1.
        /// </summary>
        private void doNewGNRStuff(decimal fentatia, string fendeDorCode)
        {
            // The same three-product test appears again in setStatus, where it decides whether
            // pnlGNR is shown.
            if (investmentData.getProduktauswahl() == Produktauswahl.GNR ||
                investmentData.getProduktauswahl() == Produktauswahl.GNP ||
                investmentData.getProduktauswahl() == Produktauswahl.FKP)
            {
                // Funds are bound through their Key and Value properties. The key is the fund code
                // stored in the pension object, and the value is the display text.
                ddlFreierFond.DataSource = new System.Windows.Forms.BindingSource(ValberelFund.getFunds(investmentData.getProduktauswahl()), null);
                ddlFreierFond.ValueMember = "Key";
                ddlFreierFond.DisplayMember = "Value";
                // Selecting by key raises ValueChanged, which writes this same code back into
                // rente or renteEBT.
                ddlFreierFond.Value = fendeDorCode;

                // The free fund gets the rest of the FENTATIA share. For example, 0.25 shows as 25.00 %
                // and 75.00 %, using the current culture's percent format.
                lblAnteilFENTATIA.Text = fentatia.ToString("P2");
                lblAnteilFreierFond.Text = (1 - fentatia).ToString("P2");

                // For this product only the free fund row is shown, and the FENTATIA label and share
                // are hidden.
                if (investmentData.getProduktauswahl() == Produktauswahl.FKP)
                {
                    // Nothing in this class makes these two controls visible again.
                    this.ultraLabel1.Visible = false;
                    this.lblAnteilFENTATIA.Visible = false;
                }
            }
        }


        /// <summary>
        /// All four radio buttons share this handler. It ignores sender and acts on whichever
        /// button is checked at that moment, so one click can write the same choice more than once.
        /// It does not call setStatus, so the button, image and panel keep their previous state
        /// until setStatus runs again.
        /// </summary>
        private void rdbAPM_CheckedChanged(object sender, EventArgs e)
        {
            // This is equivalent to !isEBT || !starting.
            if (!isEBT || (isEBT && !starting))
            {
                if (rdbAPM.Checked)
                {
                    // Only EBT data on GNP uses the EBT setter. setStatus reads getInvestmentwahl.
                    if (isEBT && investmentData.getProduktauswahl() == Produktauswahl.GNP)
                    {
                        investmentData.setInvestmentwahlEBT(Investmentwahl.APM);
                    }
                    else
                    {
                        investmentData.setInvestmentwahl(Investmentwahl.APM);
                    }

                    if (rente != null)
                    {
                        // APM replaces the fund code with the APM fund. Only on the rente path is
                        // the custom fund selection also cleared.
                        rente.setFendeDor(ValberelFund.getAPM());
                        rente.getValberelCustomFondSelection().clear();
                    }
                    else if (renteEBT != null)
                    {
                        renteEBT.setFendeDorsCode(ValberelFund.getAPM());
                    }

                }
                else if (rdbEFA.Checked)
                {
                    if (isEBT && investmentData.getProduktauswahl() == Produktauswahl.GNP)
                    {
                        investmentData.setInvestmentwahlEBT(Investmentwahl.EFA);
                    }
                    else
                    {
                        investmentData.setInvestmentwahl(Investmentwahl.EFA);
                    }
                    if (rente != null)
                    {
                        // A self-chosen investment resets the fund code to the default fund on
                        // either path.
                        rente.setFendeDor(ValberelFund.GetDeafault());
                    }
                    else if (renteEBT != null)
                    {
                        renteEBT.setFendeDorsCode(ValberelFund.GetDeafault());
                    }
                }
                else if (rdbNone.Checked)
                {
                    if (isEBT && investmentData.getProduktauswahl() == Produktauswahl.GNP)
                    {
                        investmentData.setInvestmentwahlEBT(Investmentwahl.NICHTGEWAEHLT);
                    }
                    else
                    {
                        investmentData.setInvestmentwahl(Investmentwahl.NICHTGEWAEHLT);
                    }
                    if (rente != null)
                    {
                        // NICHTGEWAEHLT clears the custom fund selection on rente only and leaves
                        // the fund code unchanged.
                        rente.getValberelCustomFondSelection().clear();
                    }
                }
                else if (rdb100FENTATIA.Checked)
                {
                    if (isEBT && investmentData.getProduktauswahl() == Produktauswahl.GNP)
                    {
                        // FENTATIA100 stores only the choice and changes no fund code.
                        investmentData.setInvestmentwahlEBT(Investmentwahl.FENTATIA100);
                    }
                    else
                    {
                        investmentData.setInvestmentwahl(Investmentwahl.FENTATIA100);
                    }
                }
            }
        }

        private void btnStrategie_Click(object sender, EventArgs e)
        {
            // The dialog gets the shared objects but not renteEBT. It is shown modally, so
            // setStatus runs only after it closes.
            Investmentstrategie gui = new Investmentstrategie(this.investmentData, this.investmentFragen, this.versicherungsbeginn, this.rente, this.cntProdukte, this.isEBT);
            gui.ShowDialog();
            // starting is false here, so the CheckedChanged events raised by setStatus also run
            // the handler for EBT data.
            this.setStatus();
        }

        /// <summary>
        /// Works in three steps: radio buttons and controls from the stored choice, then the status
        /// image, then fund panel visibility.
        /// </summary>
        private void setStatus()
        {
            // The switch has no default case. Any other Investmentwahl value leaves the radio
            // buttons, button and image visibility unchanged.
            switch (investmentData.getInvestmentwahl())
            {
                case Investmentwahl.NICHTGEWAEHLT:
                    {
                        rdbAPM.Checked = false;
                        rdbEFA.Checked = false;
                        rdbNone.Checked = true;
                        rdb100FENTATIA.Checked = false;
                        btnStrategie.Enabled = false;
                        pcbStatus.Visible = false;
                        break;
                    }
                case Investmentwahl.EFA:
                    {
                        rdbAPM.Checked = false;
                        rdbEFA.Checked = true;
                        rdbNone.Checked = false;
                        rdb100FENTATIA.Checked = false;
                        btnStrategie.Enabled = true;
                        pcbStatus.Visible = true;
                        break;
                    }
                case Investmentwahl.APM:
                    {
                        rdbAPM.Checked = true;
                        rdbEFA.Checked = false;
                        rdbNone.Checked = false;
                        rdb100FENTATIA.Checked = false;
                        btnStrategie.Enabled = true;
                        pcbStatus.Visible = true;
                        break;
                    }
                case Investmentwahl.FENTATIA100:
                    {
                        rdbAPM.Checked = false;
                        rdbEFA.Checked = false;
                        rdbNone.Checked = false;
                        rdb100FENTATIA.Checked = true;
                        btnStrategie.Enabled = false;
                        pcbStatus.Visible = false;
                        break;
                    }
            }

            // For APM, OK needs every question answered (isAlleFragenBeantwortet with true). The
            // middle image needs an individual investor type, and otherwise the False image is
            // shown.
            if (investmentData.getInvestmentwahl() == Investmentwahl.APM)
            {
                if (investmentFragen.isAlleFragenBeantwortet(true))
                {
                    pcbStatus.Image = ResourceHelper.getResourceImage("OK24.png");
                }
                else if (!investmentFragen.isAlleFragenBeantwortet(true) && investmentFragen.getAnlegertypIndividuell() != null)
                {
                    pcbStatus.Image = ResourceHelper.getResourceImage("InvestmentstatusMiddle.png");
                }
                else
                {
                    pcbStatus.Image = ResourceHelper.getResourceImage("InvestmentstatusFalse.png");
                }
            }
            else
            {
                // For other choices, the fund shares must sum to exactly 1 before OK or the middle
                // image can appear. For example, shares summing to 0.9 always give
                // InvestmentstatusFalse, even with every question answered.
                if (investmentFragen.isAlleFragenBeantwortet(false) && investmentData.getSummeAnteileSelectedFonds() == 1)
                {
                    pcbStatus.Image = ResourceHelper.getResourceImage("OK24.png");
                }
                else if (!(investmentFragen.isAlleFragenBeantwortet(false)) && investmentData.getSummeAnteileSelectedFonds() == 1)
                {
                    pcbStatus.Image = ResourceHelper.getResourceImage("InvestmentstatusMiddle.png");
                }
                else
                {
                    pcbStatus.Image = ResourceHelper.getResourceImage("InvestmentstatusFalse.png");
                }
            }

            // Holds the FENTATIA share as a fraction, and stays 0 when neither pension object is
            // set. On the EBT path a stored 100 becomes 1, which meets the hide condition below.
            decimal tempFentatia = Convert.ToDecimal(0);
            if (rente != null)
            {
                tempFentatia = rente.getAnteilFENTATIAFonds();

            }
            else if (renteEBT != null)
            {
                tempFentatia = Convert.ToDecimal(renteEBT.getAnteilFENTATIA()) / 100;
            }
            // The fund panel is hidden for products other than these three, and whenever the
            // choice already fixes the investment. That covers APM, VLV, SELBST with shares
            // summing to exactly 1, and SELBST or NEIN with a FENTATIA share of 1. For example, NEIN
            // with a FENTATIA share of 0.5 shows the panel.
            if (!(investmentData.getProduktauswahl() == Produktauswahl.GNR ||
                investmentData.getProduktauswahl() == Produktauswahl.GNP ||
                investmentData.getProduktauswahl() == Produktauswahl.FKP) ||
                (investmentData.getInvestmentwahl() == Investmentwahl.APM ||
                (investmentData.getInvestmentwahl() == Investmentwahl.EFA && investmentData.getSummeAnteileSelectedFonds() == 1) ||
                (investmentData.getInvestmentwahl() == Investmentwahl.EFA && tempFentatia == 1) ||
                (investmentData.getInvestmentwahl() == Investmentwahl.NICHTGEWAEHLT && tempFentatia == 1) ||
                investmentData.getInvestmentwahl() == Investmentwahl.FENTATIA100 ))
            {
                pnlGNR.Visible = false;
            }
            else
            {
                pnlGNR.Visible = true;
            }
        }

        /// <summary>
        /// Writes the selected fund key as a string into rente, or into renteEBT only when rente is
        /// null.
        /// </summary>
        private void ddlFreierFond_ValueChanged(object sender, EventArgs e)
        {
            if (rente != null)
            {
                rente.setFendeDor(ddlFreierFond.Value.ToString());
            }
            else if (renteEBT != null)
            {
                renteEBT.setFendeDorsCode(ddlFreierFond.Value.ToString());
            }


        }

        
    }
}
