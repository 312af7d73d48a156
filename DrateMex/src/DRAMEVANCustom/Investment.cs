/*
 * Builds a screen that lists the investment concepts of the pension products taken over in the
 * customer's scenario. At construction it reads the scenario and its product list into fields and
 * sorts each product into a flexible or a fixed section by pension type and product variant.
 * Later, DataUpdated walks the same list and fills the fund-selection controls of the flexible
 * products. It relies on those fields, so construction with a customer has to come first. Info
 * buttons open explanation dialogs keyed by short product codes, and the designer code builds
 * every panel up front for the initialization to trim.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using EvnoTo.Model.SzenarioDaten.DRAMEVAN;
using DrateMex.ApplicationFrames.INVEST;
using DrateMex.CustomControls.INVEST;
using Common_Core.Model.SzenarioDaten;
using Common_Core.Util;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.ButtonControls;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection.Interfaces;
using Common_Base.Config.Entities.Interfaces;


namespace DrateMex.DRAMEVANCustom
{
    /// <summary>
    /// Screen listing the investment concepts behind the pension products chosen in the scenario.
    /// Flexible products (GNR, XRP) carry a fund-selection control, while fixed products only show
    /// a label and an info button.
    /// </summary>
    public class Investment : UIBasis
    {


        /// <summary>
        /// Set only in customInitialization, so it stays null when the constructor returns early.
        /// </summary>
        private ZenveLin zenveLin;
        /// <summary>
        /// Read once in customInitialization and walked again in DataUpdated, so both passes see
        /// the same entries in the same order; null when the constructor returned early.
        /// </summary>
        private IListJN<VersorgungswegRente> umgesetzteRentenprodukteAsList;
        /// <summary>
        /// Counts only flexible products (GNR and XRP). It is passed to every
        /// ctrlProduktauswahl.setData call, so both controls see the same total, for example 2 when
        /// both are chosen.
        /// </summary>
        private int cntProdukte = 0;
        /// <summary>
        /// Created as the first step of InitializeComponent, so it is null only if that method
        /// never ran, which Dispose checks for.
        /// </summary>
        private System.ComponentModel.IContainer components;

        public Investment()
        {
            // Has to run before customInitialization, because that method clears and re-adds
            // panels that only exist once the designer code has built them.
            InitializeComponent();
            // Without an application context, as in the designer, no styling, key handling or
            // scenario data is set up.
            if (AppContextProvider.getApplicationContext() == null)
                return;
            setVisualStyle();
            registerKeyEventHandler(this);
            // With no customer, the product list and scenario fields stay null.
            if (Kunde == null)
                return;
            customInitialization();
        }

        private void customInitialization()
        {
            // The cast expects the customer's scenario to be a ZenveLin; any other scenario type
            // throws InvalidCastException here.
            this.zenveLin = (ZenveLin)Kunde.getSzenario();
            umgesetzteRentenprodukteAsList = zenveLin.getEmpfehlungRentenProdukte().getUmgesetzteRentenprodukteAsList();
            // Drops every panel the designer placed, so only the panels for products actually
            // chosen are added back. The flow layout managers stack them in the order of the
            // product list.
            flpFesteKonzepte.ClientArea.Controls.Clear();
            flpFlexibleKonzepte.ClientArea.Controls.Clear();

            //show Investment Informationes, depending on selected Versorgungswege
            foreach (VersorgungswegRente versorgungswegRente in umgesetzteRentenprodukteAsList)
            {
                // Example: a list holding RISIKO/GNR and PRIVAT/GNP puts pnlGNR into the flexible
                // section and pnlGNP into the fixed one, and cntProdukte ends at 1.
                switch (versorgungswegRente.getRententyp())
                {
                    case Rententyp.RISIKO:
                        {
                            // A risk variant other than GNR or GRPbasis matches no case, so that
                            // entry adds no panel and the outer break ends it.
                            switch (versorgungswegRente.getProduktVariante())
                            {
                                case ProduktVariante.GNR:
                                    // Only the flexible variants increase the count. Fixed
                                    // products are listed but do not take part in fund selection.
                                    cntProdukte += 1;
                                    flpFlexibleKonzepte.ClientArea.Controls.Add(this.pnlGNR); break;
                                // Its info button shares the GRP handler with the bAV and privat
                                // panels.
                                case ProduktVariante.GRPbasis:
                                    flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRPbasis); break;
                            }
                            break;
                        }
                    case Rententyp.PRIVAT:
                        {
                            switch (versorgungswegRente.getProduktVariante())
                            {
                                // Mirrors the GNR case for private pensions: it counts as flexible
                                // and is given data later in DataUpdated.
                                case ProduktVariante.XRP:
                                    cntProdukte += 1;
                                    flpFlexibleKonzepte.ClientArea.Controls.Add(this.pnlXRP); break;
                                case ProduktVariante.GNP:
                                    flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGNP); break;
                                case ProduktVariante.GRPprivat:
                                    flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRPprivat); break;
                            }
                            break;
                        }
                    // These three pension types share one mapping. Only GNB and GRPbAV get a
                    // panel, and any other variant adds nothing.
                    case Rententyp.BUV:
                    case Rententyp.GES:
                    case Rententyp.UNBEKANNT:  //fuer Group Care
                    {
                        // Two separate checks rather than else, but one entry has a single
                        // variant, so at most one of the two panels is added for it.
                        if (versorgungswegRente.getProduktVariante() == ProduktVariante.GNB)
                                flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGNB);
                            if (versorgungswegRente.getProduktVariante() == ProduktVariante.GRPbAV)
                                flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRPbAV);
                            break;
                        }
                }
            }

            // A section and its heading are hidden when no product fell into it. If the list is
            // empty, both are hidden.
            pnlFlexible.Visible = flpFlexibleKonzepte.ClientArea.Controls.Count > 0;
            // Example: with only GNP chosen, the flexible count is 0 and the fixed count is 1, so
            // pnlFlexible is hidden and pnlFest is shown.
            pnlFest.Visible = flpFesteKonzepte.ClientArea.Controls.Count > 0;

            // The image is looked up by resource name once for each construction, after the
            // sections are filled.
            pcbInfo.Image = ResourceHelper.getResourceImage("Einzelgrafik_Getty-Bild_580x290.png");

            if ((flpFlexibleKonzepte.ClientArea.Controls.Count > 0) || (flpFesteKonzepte.ClientArea.Controls.Count > 0))
                pcbInfo.Visible = true;
            else
                pcbInfo.Visible = true;
        }
        
        /// <summary>
        /// Pushes the current investment data from the scenario into the flexible selection
        /// controls. The loop repeats the mapping of customInitialization but acts only on
        /// RISIKO/GNR and PRIVAT/XRP, which are the only panels that hold a ctrlProduktauswahl.
        /// Each call gets cntProdukte as counted at construction.
        /// </summary>
        public override void DataUpdated()
        {
            // With no chosen product, the whole content panel is hidden, leaving only the group
            // box that says no product was selected on the selection screen.
            if (umgesetzteRentenprodukteAsList.size() == 0)
            {
                // panel1 holds every part of the content, from the intro label and both sections
                // to the picture.
                panel1.Visible = false;
            }
            else
            {
                // The cleanup flag is off while the selection controls are filled and is switched
                // back on afterwards, so filling runs with cleanup disabled.
                zenveLin.getEmpfehlungRentenProdukte().setNeedCleanup(false);

                foreach (VersorgungswegRente versorgungswegRente in umgesetzteRentenprodukteAsList)
                {
                    // Risiko
                    if (versorgungswegRente.getRententyp() == Rententyp.RISIKO)
                    {
                        // Only GNR and XRP have a ctrlProduktauswahl. Other risk variants need no
                        // data here because their panels are static.
                        switch (versorgungswegRente.getProduktVariante())
                        {
                            case ProduktVariante.GNR:
                                // The name string is the product title shown in the control. No
                                // further object is passed in the sixth argument, and the last
                                // argument is false.
                                ctrlProduktauswahlGNR.setData(zenveLin.getInvestmentDataGNR(), "GENERATION basic plus", zenveLin.getInvestmentFragen(), versorgungswegRente.getVersicherungsbeginnVI(), versorgungswegRente, null, cntProdukte, false);
                                break;
                        }
                    }

                    //Privat
                    if (versorgungswegRente.getRententyp() == Rententyp.PRIVAT)
                    {
                        switch (versorgungswegRente.getProduktVariante())
                        {

                            case ProduktVariante.XRP:
                                // Same shape as the GNR call, but with the XRP investment data and
                                // the XRP control; both calls pass the result of
                                // getInvestmentFragen and the product's own insurance start.
                                ctrlProduktauswahlXRP.setData(zenveLin.getInvestmentDataXRP(), "GENERATION private plus", zenveLin.getInvestmentFragen(), versorgungswegRente.getVersicherungsbeginnVI(), versorgungswegRente, null, cntProdukte, false);
                                break;
                        }
                    }



                }           
                checkValidation();

                // Set back only after every setData call and the validation above have run.
                zenveLin.getEmpfehlungRentenProdukte().setNeedCleanup(true);
            }
            // Also runs when the list is empty, so validation happens on both branches.
            checkValidation();
        }



        /// <summary>
        /// One handler serves the GRP bAV, GRP privat and GRP basis info buttons, so all three open
        /// the same "GRP" explanation.
        /// </summary>
        private void infoUWPGRP_Click(object sender, EventArgs e)
        {
            // ShowDialog is modal, so the handler returns only after the user closes the info
            // form.
            FENTATIAInfo form = new FENTATIAInfo("GRP");
            form.ShowDialog();
        }

        private void infoUWPGNB_Click(object sender, EventArgs e)
        {
            // Only the GNB info button is wired to this handler.
            FENTATIAInfo form = new FENTATIAInfo("GNB");
            form.ShowDialog();
        }

        /// <summary>
        /// openInfoBox comes from the base class and uses the given key to pick the text to show.
        /// </summary>
        private void infoStatus_Click(object sender, EventArgs e)
        {
            // The first argument is the key of the info text, followed by the box title and its
            // heading.
            this.openInfoBox("InfoInvestmentPLANERStatusInvestmentstrategie", "Status Investmentstrategie", "Investmentstrategie");
        }

        private void infoUWPGNP_Click(object sender, EventArgs e)
        {
            // Only the GNP info button is wired to this handler.
            FENTATIAInfo form = new FENTATIAInfo("GNP");
            form.ShowDialog();
        }

        /// <summary>
        /// The flow layout managers are created with the components container, so they are disposed
        /// here together with it.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is false when called from a finalizer, and then managed components must
            // not be touched, so only the base class runs.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Builds every product panel inside both sections whatever the scenario holds. Layout is
        /// suspended on each container while the tree is built and resumed at the end, and the
        /// three flow layout managers are bound to their client areas last, after all children are
        /// added.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            global::Infragistics.Win.Appearance appearance38 = new global::Infragistics.Win.Appearance();
            global::Infragistics.Win.Appearance appearance39 = new global::Infragistics.Win.Appearance();
            global::Infragistics.Win.Appearance appearance40 = new global::Infragistics.Win.Appearance();
            global::Infragistics.Win.Appearance appearance41 = new global::Infragistics.Win.Appearance();
            global::Infragistics.Win.Appearance appearance42 = new global::Infragistics.Win.Appearance();
            global::Infragistics.Win.Appearance appearance43 = new global::Infragistics.Win.Appearance();
            this.grpInfoKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblHinweisKeinProduktAusgewaehlt = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.pcbInfo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.flowLayoutPanel2 = new Infragistics.Win.Misc.UltraPanel();
            this.pnlFlexible = new Infragistics.Win.Misc.UltraPanel();
            this.infoStatus = new Common_UI.ButtonControls.InfoButton();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.flpFlexibleKonzepte = new Infragistics.Win.Misc.UltraPanel();
            this.pnlXRP = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlProduktauswahlXRP = new DrateMex.CustomControls.INVEST.ctrlProduktauswahl();
            this.pnlGNR = new Infragistics.Win.Misc.UltraPanel();
            this.ctrlProduktauswahlGNR = new DrateMex.CustomControls.INVEST.ctrlProduktauswahl();
            this.lblFondauswahl = new Infragistics.Win.Misc.UltraLabel();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlFest = new Infragistics.Win.Misc.UltraPanel();
            this.flpFesteKonzepte = new Infragistics.Win.Misc.UltraPanel();
            this.pnlGRPbAV = new Infragistics.Win.Misc.UltraPanel();
            this.infoGRPbAV = new Common_UI.ButtonControls.InfoButton();
            this.lblGRPbAV = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGRPprivat = new Infragistics.Win.Misc.UltraPanel();
            this.lblGRPprivat = new Infragistics.Win.Misc.UltraLabel();
            this.infoGRPprivate = new Common_UI.ButtonControls.InfoButton();
            this.pnlGNB = new Infragistics.Win.Misc.UltraPanel();
            this.infoGNB = new Common_UI.ButtonControls.InfoButton();
            this.lblGNB = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGRPbasis = new Infragistics.Win.Misc.UltraPanel();
            this.infoGRPbasis = new Common_UI.ButtonControls.InfoButton();
            this.lblGRPbasis = new Infragistics.Win.Misc.UltraLabel();
            this.pnlGNP = new Infragistics.Win.Misc.UltraPanel();
            this.infoGNP = new Common_UI.ButtonControls.InfoButton();
            this.lblGNP = new Infragistics.Win.Misc.UltraLabel();
            this.label6 = new Infragistics.Win.Misc.UltraLabel();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager2 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ultraFlowLayoutManager3 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).BeginInit();
            this.grpInfoKeinProduktAusgewaehlt.SuspendLayout();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            this.flowLayoutPanel2.ClientArea.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            this.pnlFlexible.ClientArea.SuspendLayout();
            this.pnlFlexible.SuspendLayout();
            this.flpFlexibleKonzepte.ClientArea.SuspendLayout();
            this.flpFlexibleKonzepte.SuspendLayout();
            this.pnlXRP.ClientArea.SuspendLayout();
            this.pnlXRP.SuspendLayout();
            this.pnlGNR.ClientArea.SuspendLayout();
            this.pnlGNR.SuspendLayout();
            this.pnlFest.ClientArea.SuspendLayout();
            this.pnlFest.SuspendLayout();
            this.flpFesteKonzepte.ClientArea.SuspendLayout();
            this.flpFesteKonzepte.SuspendLayout();
            this.pnlGRPbAV.ClientArea.SuspendLayout();
            this.pnlGRPbAV.SuspendLayout();
            this.pnlGRPprivat.ClientArea.SuspendLayout();
            this.pnlGRPprivat.SuspendLayout();
            this.pnlGNB.ClientArea.SuspendLayout();
            this.pnlGNB.SuspendLayout();
            this.pnlGRPbasis.ClientArea.SuspendLayout();
            this.pnlGRPbasis.SuspendLayout();
            this.pnlGNP.ClientArea.SuspendLayout();
            this.pnlGNP.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).BeginInit();
            this.SuspendLayout();
            // 
            // grpInfoKeinProduktAusgewaehlt
            // 
            this.grpInfoKeinProduktAusgewaehlt.Controls.Add(this.lblHinweisKeinProduktAusgewaehlt);
            this.grpInfoKeinProduktAusgewaehlt.Location = new System.Drawing.Point(19, 14);
            this.grpInfoKeinProduktAusgewaehlt.Name = "grpInfoKeinProduktAusgewaehlt";
            this.grpInfoKeinProduktAusgewaehlt.Size = new System.Drawing.Size(785, 51);
            this.grpInfoKeinProduktAusgewaehlt.TabIndex = 38;
            this.grpInfoKeinProduktAusgewaehlt.Text = "Hinweis";
            // 
            // lblHinweisKeinProduktAusgewaehlt
            // 
            this.lblHinweisKeinProduktAusgewaehlt.AutoSize = true;
            this.lblHinweisKeinProduktAusgewaehlt.Location = new System.Drawing.Point(8, 22);
            this.lblHinweisKeinProduktAusgewaehlt.Name = "lblHinweisKeinProduktAusgewaehlt";
            this.lblHinweisKeinProduktAusgewaehlt.Size = new System.Drawing.Size(305, 14);
            this.lblHinweisKeinProduktAusgewaehlt.TabIndex = 0;
            this.lblHinweisKeinProduktAusgewaehlt.Text = "Es wurde auf der Maske \'Auswahl\' kein Produkt ausgewählt.";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.pcbInfo);
            this.panel1.ClientArea.Controls.Add(this.flowLayoutPanel2);
            this.panel1.ClientArea.Controls.Add(this.label1);
            this.panel1.Location = new System.Drawing.Point(5, 8);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(807, 583);
            this.panel1.TabIndex = 40;
            // 
            // pcbInfo
            // 
            this.pcbInfo.BackColor = System.Drawing.Color.Transparent;
            this.pcbInfo.BorderShadowColor = System.Drawing.Color.Empty;
            this.pcbInfo.Location = new System.Drawing.Point(324, 286);
            this.pcbInfo.Name = "pcbInfo";
            this.pcbInfo.Size = new System.Drawing.Size(478, 223);
            this.pcbInfo.TabIndex = 39;
            this.pcbInfo.Tag = "ignore";
            // 
            // flowLayoutPanel2
            // 
            // 
            // flowLayoutPanel2.ClientArea
            // 
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlFlexible);
            this.flowLayoutPanel2.ClientArea.Controls.Add(this.pnlFest);
            this.flowLayoutPanel2.Location = new System.Drawing.Point(0, 50);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            this.flowLayoutPanel2.Size = new System.Drawing.Size(802, 513);
            this.flowLayoutPanel2.TabIndex = 7;
            // 
            // pnlFlexible
            // 
            // 
            // pnlFlexible.ClientArea
            // 
            this.pnlFlexible.ClientArea.Controls.Add(this.infoStatus);
            this.pnlFlexible.ClientArea.Controls.Add(this.label2);
            this.pnlFlexible.ClientArea.Controls.Add(this.flpFlexibleKonzepte);
            this.pnlFlexible.ClientArea.Controls.Add(this.lblFondauswahl);
            this.pnlFlexible.ClientArea.Controls.Add(this.label3);
            this.pnlFlexible.Location = new System.Drawing.Point(1, 5);
            this.pnlFlexible.Name = "pnlFlexible";
            this.pnlFlexible.Size = new System.Drawing.Size(800, 236);
            this.pnlFlexible.TabIndex = 3;
            // 
            // infoStatus
            // 
            appearance38.BackColor = System.Drawing.Color.Red;
            appearance38.ForeColor = System.Drawing.Color.Red;
            this.infoStatus.Appearance = appearance38;
            this.infoStatus.BackColorInternal = System.Drawing.Color.Red;
            this.infoStatus.ForeColor = System.Drawing.Color.Red;
            this.infoStatus.Location = new System.Drawing.Point(721, 5);
            this.infoStatus.Name = "infoStatus";
            this.infoStatus.Size = new System.Drawing.Size(22, 22);
            this.infoStatus.TabIndex = 7;
            this.infoStatus.TabStop = false;
            this.infoStatus.Tag = "infoButton";
            this.infoStatus.Text = "infoButton1";
            this.infoStatus.Click += new System.EventHandler(this.infoStatus_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(748, 4);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(50, 25);
            this.label2.TabIndex = 6;
            this.label2.Text = "Status";
            // 
            // flpFlexibleKonzepte
            // 
            // 
            // flpFlexibleKonzepte.ClientArea
            // 
            this.flpFlexibleKonzepte.ClientArea.Controls.Add(this.pnlXRP);
            this.flpFlexibleKonzepte.ClientArea.Controls.Add(this.pnlGNR);
            this.flpFlexibleKonzepte.Location = new System.Drawing.Point(0, 33);
            this.flpFlexibleKonzepte.Name = "flpFlexibleKonzepte";
            this.flpFlexibleKonzepte.Size = new System.Drawing.Size(795, 192);
            this.flpFlexibleKonzepte.TabIndex = 5;
            // 
            // pnlXRP
            // 
            // 
            // pnlXRP.ClientArea
            // 
            this.pnlXRP.ClientArea.Controls.Add(this.ctrlProduktauswahlXRP);
            this.pnlXRP.Location = new System.Drawing.Point(4, 5);
            this.pnlXRP.Name = "pnlXRP";
            this.pnlXRP.Size = new System.Drawing.Size(788, 87);
            this.pnlXRP.TabIndex = 6;
            // 
            // ctrlProduktauswahlXRP
            // 
            this.ctrlProduktauswahlXRP.Location = new System.Drawing.Point(0, 0);
            this.ctrlProduktauswahlXRP.Name = "ctrlProduktauswahlXRP";
            this.ctrlProduktauswahlXRP.Size = new System.Drawing.Size(787, 87);
            this.ctrlProduktauswahlXRP.Style = null;
            this.ctrlProduktauswahlXRP.TabIndex = 0;
            // 
            // pnlGNR
            // 
            // 
            // pnlGNR.ClientArea
            // 
            this.pnlGNR.ClientArea.Controls.Add(this.ctrlProduktauswahlGNR);
            this.pnlGNR.Location = new System.Drawing.Point(4, 97);
            this.pnlGNR.Name = "pnlGNR";
            this.pnlGNR.Size = new System.Drawing.Size(788, 87);
            this.pnlGNR.TabIndex = 4;
            // 
            // ctrlProduktauswahlGNR
            // 
            this.ctrlProduktauswahlGNR.Location = new System.Drawing.Point(0, 0);
            this.ctrlProduktauswahlGNR.Name = "ctrlProduktauswahlGNR";
            this.ctrlProduktauswahlGNR.Size = new System.Drawing.Size(787, 87);
            this.ctrlProduktauswahlGNR.Style = null;
            this.ctrlProduktauswahlGNR.TabIndex = 1;
            // 
            // lblFondauswahl
            // 
            this.lblFondauswahl.Location = new System.Drawing.Point(166, 0);
            this.lblFondauswahl.Name = "lblFondauswahl";
            this.lblFondauswahl.Size = new System.Drawing.Size(553, 38);
            this.lblFondauswahl.TabIndex = 3;
            this.lblFondauswahl.Tag = "";
            this.lblFondauswahl.Text = "Wünschen Sie eine genauere Betrachtung? Falls ja, geben Sie bitte an, ob Sie Ihre" +
                " Fonds selbst auswählen möchten oder ein Automatisches Portfolio Management durc" +
                "h SyraNor bevorzugen?";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(168, 38);
            this.label3.TabIndex = 2;
            this.label3.Tag = "labelUnderline";
            this.label3.Text = "Produkte mit flexiblen Investmentkonzepten";
            // 
            // pnlFest
            // 
            // 
            // pnlFest.ClientArea
            // 
            this.pnlFest.ClientArea.Controls.Add(this.flpFesteKonzepte);
            this.pnlFest.ClientArea.Controls.Add(this.label6);
            this.pnlFest.Location = new System.Drawing.Point(3, 246);
            this.pnlFest.Name = "pnlFest";
            this.pnlFest.Size = new System.Drawing.Size(796, 215);
            this.pnlFest.TabIndex = 6;
            // 
            // flpFesteKonzepte
            // 
            // 
            // flpFesteKonzepte.ClientArea
            // 
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRPbAV);
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRPprivat);
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGNB);
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGRPbasis);
            this.flpFesteKonzepte.ClientArea.Controls.Add(this.pnlGNP);
            this.flpFesteKonzepte.Location = new System.Drawing.Point(0, 33);
            this.flpFesteKonzepte.Name = "flpFesteKonzepte";
            this.flpFesteKonzepte.Size = new System.Drawing.Size(776, 152);
            this.flpFesteKonzepte.TabIndex = 5;
            // 
            // pnlGRPbAV
            // 
            // 
            // pnlGRPbAV.ClientArea
            // 
            this.pnlGRPbAV.ClientArea.Controls.Add(this.infoGRPbAV);
            this.pnlGRPbAV.ClientArea.Controls.Add(this.lblGRPbAV);
            this.pnlGRPbAV.Location = new System.Drawing.Point(2, 5);
            this.pnlGRPbAV.Name = "pnlGRPbAV";
            this.pnlGRPbAV.Size = new System.Drawing.Size(773, 25);
            this.pnlGRPbAV.TabIndex = 7;
            // 
            // infoGRPbAV
            // 
            appearance39.BackColor = System.Drawing.Color.Red;
            appearance39.ForeColor = System.Drawing.Color.Red;
            this.infoGRPbAV.Appearance = appearance39;
            this.infoGRPbAV.BackColorInternal = System.Drawing.Color.Red;
            this.infoGRPbAV.ForeColor = System.Drawing.Color.Red;
            this.infoGRPbAV.Location = new System.Drawing.Point(208, 0);
            this.infoGRPbAV.Name = "infoGRPbAV";
            this.infoGRPbAV.Size = new System.Drawing.Size(78, 25);
            this.infoGRPbAV.TabIndex = 41;
            this.infoGRPbAV.TabStop = false;
            this.infoGRPbAV.Tag = "infoButtonBig";
            this.infoGRPbAV.Text = "Info";
            this.infoGRPbAV.Click += new System.EventHandler(this.infoUWPGRP_Click);
            // 
            // lblGRPbAV
            // 
            this.lblGRPbAV.Location = new System.Drawing.Point(0, 0);
            this.lblGRPbAV.Name = "lblGRPbAV";
            this.lblGRPbAV.Size = new System.Drawing.Size(201, 22);
            this.lblGRPbAV.TabIndex = 40;
            this.lblGRPbAV.Tag = "";
            this.lblGRPbAV.Text = "Garantierter Rentenplan bAV";
            // 
            // pnlGRPprivat
            // 
            // 
            // pnlGRPprivat.ClientArea
            // 
            this.pnlGRPprivat.ClientArea.Controls.Add(this.lblGRPprivat);
            this.pnlGRPprivat.ClientArea.Controls.Add(this.infoGRPprivate);
            this.pnlGRPprivat.Location = new System.Drawing.Point(2, 35);
            this.pnlGRPprivat.Name = "pnlGRPprivat";
            this.pnlGRPprivat.Size = new System.Drawing.Size(773, 25);
            this.pnlGRPprivat.TabIndex = 5;
            // 
            // lblGRPprivat
            // 
            this.lblGRPprivat.Location = new System.Drawing.Point(0, 0);
            this.lblGRPprivat.Name = "lblGRPprivat";
            this.lblGRPprivat.Size = new System.Drawing.Size(201, 22);
            this.lblGRPprivat.TabIndex = 39;
            this.lblGRPprivat.Tag = "";
            this.lblGRPprivat.Text = "Garantierter Rentenplan privat";
            // 
            // infoGRPprivate
            // 
            appearance40.BackColor = System.Drawing.Color.Red;
            appearance40.ForeColor = System.Drawing.Color.Red;
            this.infoGRPprivate.Appearance = appearance40;
            this.infoGRPprivate.BackColorInternal = System.Drawing.Color.Red;
            this.infoGRPprivate.ForeColor = System.Drawing.Color.Red;
            this.infoGRPprivate.Location = new System.Drawing.Point(208, 0);
            this.infoGRPprivate.Name = "infoGRPprivate";
            this.infoGRPprivate.Size = new System.Drawing.Size(78, 25);
            this.infoGRPprivate.TabIndex = 39;
            this.infoGRPprivate.TabStop = false;
            this.infoGRPprivate.Tag = "infoButtonBig";
            this.infoGRPprivate.Text = "Info";
            this.infoGRPprivate.Click += new System.EventHandler(this.infoUWPGRP_Click);
            // 
            // pnlGNB
            // 
            // 
            // pnlGNB.ClientArea
            // 
            this.pnlGNB.ClientArea.Controls.Add(this.infoGNB);
            this.pnlGNB.ClientArea.Controls.Add(this.lblGNB);
            this.pnlGNB.Location = new System.Drawing.Point(2, 65);
            this.pnlGNB.Name = "pnlGNB";
            this.pnlGNB.Size = new System.Drawing.Size(773, 25);
            this.pnlGNB.TabIndex = 6;
            // 
            // infoGNB
            // 
            appearance41.BackColor = System.Drawing.Color.Red;
            appearance41.ForeColor = System.Drawing.Color.Red;
            this.infoGNB.Appearance = appearance41;
            this.infoGNB.BackColorInternal = System.Drawing.Color.Red;
            this.infoGNB.ForeColor = System.Drawing.Color.Red;
            this.infoGNB.Location = new System.Drawing.Point(208, 0);
            this.infoGNB.Name = "infoGNB";
            this.infoGNB.Size = new System.Drawing.Size(78, 25);
            this.infoGNB.TabIndex = 42;
            this.infoGNB.TabStop = false;
            this.infoGNB.Tag = "infoButtonBig";
            this.infoGNB.Text = "Info";
            this.infoGNB.Click += new System.EventHandler(this.infoUWPGNB_Click);
            // 
            // lblGNB
            // 
            this.lblGNB.Location = new System.Drawing.Point(0, 0);
            this.lblGNB.Name = "lblGNB";
            this.lblGNB.Size = new System.Drawing.Size(201, 22);
            this.lblGNB.TabIndex = 43;
            this.lblGNB.Tag = "";
            this.lblGNB.Text = "GENERATION business";
            // 
            // pnlGRPbasis
            // 
            // 
            // pnlGRPbasis.ClientArea
            // 
            this.pnlGRPbasis.ClientArea.Controls.Add(this.infoGRPbasis);
            this.pnlGRPbasis.ClientArea.Controls.Add(this.lblGRPbasis);
            this.pnlGRPbasis.Location = new System.Drawing.Point(2, 95);
            this.pnlGRPbasis.Name = "pnlGRPbasis";
            this.pnlGRPbasis.Size = new System.Drawing.Size(773, 25);
            this.pnlGRPbasis.TabIndex = 4;
            // 
            // infoGRPbasis
            // 
            appearance42.BackColor = System.Drawing.Color.Red;
            appearance42.ForeColor = System.Drawing.Color.Red;
            this.infoGRPbasis.Appearance = appearance42;
            this.infoGRPbasis.BackColorInternal = System.Drawing.Color.Red;
            this.infoGRPbasis.ForeColor = System.Drawing.Color.Red;
            this.infoGRPbasis.Location = new System.Drawing.Point(208, 0);
            this.infoGRPbasis.Name = "infoGRPbasis";
            this.infoGRPbasis.Size = new System.Drawing.Size(78, 25);
            this.infoGRPbasis.TabIndex = 44;
            this.infoGRPbasis.TabStop = false;
            this.infoGRPbasis.Tag = "infoButtonBig";
            this.infoGRPbasis.Text = "Info";
            this.infoGRPbasis.Click += new System.EventHandler(this.infoUWPGRP_Click);
            // 
            // lblGRPbasis
            // 
            this.lblGRPbasis.Location = new System.Drawing.Point(0, 0);
            this.lblGRPbasis.Name = "lblGRPbasis";
            this.lblGRPbasis.Size = new System.Drawing.Size(201, 22);
            this.lblGRPbasis.TabIndex = 41;
            this.lblGRPbasis.Tag = "";
            this.lblGRPbasis.Text = "Garantierter Rentenplan basis";
            // 
            // pnlGNP
            // 
            // 
            // pnlGNP.ClientArea
            // 
            this.pnlGNP.ClientArea.Controls.Add(this.infoGNP);
            this.pnlGNP.ClientArea.Controls.Add(this.lblGNP);
            this.pnlGNP.Location = new System.Drawing.Point(2, 125);
            this.pnlGNP.Name = "pnlGNP";
            this.pnlGNP.Size = new System.Drawing.Size(773, 87);
            this.pnlGNP.TabIndex = 5;
            // 
            // infoGNP
            // 
            appearance43.BackColor = System.Drawing.Color.Red;
            appearance43.ForeColor = System.Drawing.Color.Red;
            this.infoGNP.Appearance = appearance43;
            this.infoGNP.BackColorInternal = System.Drawing.Color.Red;
            this.infoGNP.ForeColor = System.Drawing.Color.Red;
            this.infoGNP.Location = new System.Drawing.Point(208, 0);
            this.infoGNP.Name = "infoGNP";
            this.infoGNP.Size = new System.Drawing.Size(78, 25);
            this.infoGNP.TabIndex = 45;
            this.infoGNP.TabStop = false;
            this.infoGNP.Tag = "infoButtonBig";
            this.infoGNP.Text = "Info";
            this.infoGNP.Click += new System.EventHandler(this.infoUWPGNP_Click);
            // 
            // lblGNP
            // 
            this.lblGNP.Location = new System.Drawing.Point(0, 0);
            this.lblGNP.Name = "lblGNP";
            this.lblGNP.Size = new System.Drawing.Size(201, 22);
            this.lblGNP.TabIndex = 42;
            this.lblGNP.Tag = "";
            this.lblGNP.Text = "GENERATION private";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(168, 38);
            this.label6.TabIndex = 2;
            this.label6.Tag = "labelUnderline";
            this.label6.Text = "Produkte mit festen Investmentkonzepten";
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 2);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(796, 43);
            this.label1.TabIndex = 5;
            this.label1.Text = "Hier finden Sie Erklärungen der Investmentkonzepte, die den ausgewählten Produkten" +
                " zugrunde liegen. Bei Produkten mit Einzelfondsauswahl erhalten Sie Unterstützun" +
                "g für Ihre Investmentauswahl.";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel2.ClientArea;
            // 
            // ultraFlowLayoutManager2
            // 
            this.ultraFlowLayoutManager2.ContainerControl = this.flpFlexibleKonzepte.ClientArea;
            // 
            // ultraFlowLayoutManager3
            // 
            this.ultraFlowLayoutManager3.ContainerControl = this.flpFesteKonzepte.ClientArea;
            // 
            // Investment
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.grpInfoKeinProduktAusgewaehlt);
            this.Name = "Investment";
            this.Size = new System.Drawing.Size(818, 615);
            ((System.ComponentModel.ISupportInitialize)(this.grpInfoKeinProduktAusgewaehlt)).EndInit();
            this.grpInfoKeinProduktAusgewaehlt.ResumeLayout(false);
            this.grpInfoKeinProduktAusgewaehlt.PerformLayout();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.flowLayoutPanel2.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.pnlFlexible.ClientArea.ResumeLayout(false);
            this.pnlFlexible.ResumeLayout(false);
            this.flpFlexibleKonzepte.ClientArea.ResumeLayout(false);
            this.flpFlexibleKonzepte.ResumeLayout(false);
            this.pnlXRP.ClientArea.ResumeLayout(false);
            this.pnlXRP.ResumeLayout(false);
            this.pnlGNR.ClientArea.ResumeLayout(false);
            this.pnlGNR.ResumeLayout(false);
            this.pnlFest.ClientArea.ResumeLayout(false);
            this.pnlFest.ResumeLayout(false);
            this.flpFesteKonzepte.ClientArea.ResumeLayout(false);
            this.flpFesteKonzepte.ResumeLayout(false);
            this.pnlGRPbAV.ClientArea.ResumeLayout(false);
            this.pnlGRPbAV.ResumeLayout(false);
            this.pnlGRPprivat.ClientArea.ResumeLayout(false);
            this.pnlGRPprivat.ResumeLayout(false);
            this.pnlGNB.ClientArea.ResumeLayout(false);
            this.pnlGNB.ResumeLayout(false);
            this.pnlGRPbasis.ClientArea.ResumeLayout(false);
            this.pnlGRPbasis.ResumeLayout(false);
            this.pnlGNP.ClientArea.ResumeLayout(false);
            this.pnlGNP.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager3)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

        /// <summary>
        /// panel1 is added to Controls before this box, so it sits in front of it and covers it
        /// whenever panel1 is visible.
        /// </summary>
        protected Infragistics.Win.Misc.UltraGroupBox grpInfoKeinProduktAusgewaehlt;
        private global::Infragistics.Win.Misc.UltraLabel lblHinweisKeinProduktAusgewaehlt;
        private global::Infragistics.Win.UltraWinEditors.UltraPictureBox pcbInfo;
        private global::Infragistics.Win.Misc.UltraPanel panel1;
        private global::Infragistics.Win.Misc.UltraPanel flowLayoutPanel2;
        private global::Infragistics.Win.Misc.UltraPanel pnlFlexible;
        private global::Infragistics.Win.Misc.UltraPanel flpFlexibleKonzepte;
        private global::Infragistics.Win.Misc.UltraPanel pnlXRP;
        /// <summary>
        /// Given data only in DataUpdated, and only for a PRIVAT entry with variant XRP.
        /// </summary>
        private DrateMex.CustomControls.INVEST.ctrlProduktauswahl ctrlProduktauswahlXRP;
        private global::Infragistics.Win.Misc.UltraPanel pnlGNR;
        private global::Infragistics.Win.Misc.UltraLabel lblFondauswahl;
        private global::Infragistics.Win.Misc.UltraLabel label3;
        private global::Infragistics.Win.Misc.UltraPanel pnlFest;
        private global::Infragistics.Win.Misc.UltraPanel flpFesteKonzepte;
        private global::Infragistics.Win.Misc.UltraPanel pnlGRPbAV;
        private global::Common_UI.ButtonControls.InfoButton infoGRPbAV;
        private global::Infragistics.Win.Misc.UltraLabel lblGRPbAV;
        private global::Infragistics.Win.Misc.UltraPanel pnlGRPprivat;
        private global::Infragistics.Win.Misc.UltraLabel lblGRPprivat;
        private global::Common_UI.ButtonControls.InfoButton infoGRPprivate;
        private global::Infragistics.Win.Misc.UltraPanel pnlGNB;
        private global::Common_UI.ButtonControls.InfoButton infoGNB;
        private global::Infragistics.Win.Misc.UltraLabel lblGNB;
        private global::Infragistics.Win.Misc.UltraPanel pnlGRPbasis;
        private global::Common_UI.ButtonControls.InfoButton infoGRPbasis;
        private global::Infragistics.Win.Misc.UltraLabel lblGRPbasis;
        /// <summary>
        /// Unlike the other fixed panels at 25 pixels, this one is 87 high, so it takes more room
        /// in the fixed list.
        /// </summary>
        private global::Infragistics.Win.Misc.UltraPanel pnlGNP;
        private global::Common_UI.ButtonControls.InfoButton infoGNP;
        private global::Infragistics.Win.Misc.UltraLabel lblGNP;
        private global::Infragistics.Win.Misc.UltraLabel label6;
        private global::Infragistics.Win.Misc.UltraLabel label1;
        /// <summary>
        /// Given data only in DataUpdated, and only for a RISIKO entry with variant GNR.
        /// </summary>
        private DrateMex.CustomControls.INVEST.ctrlProduktauswahl ctrlProduktauswahlGNR;
        private InfoButton infoStatus;
        private Infragistics.Win.Misc.UltraLabel label2;
        /// <summary>
        /// Bound in InitializeComponent to flowLayoutPanel2's client area, which holds the flexible
        /// and fixed sections.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager1;
        /// <summary>
        /// Bound to the flexible list's client area, so the GNR and XRP panels flow in the order
        /// customInitialization adds them.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager2;
        /// <summary>
        /// Bound to the fixed list's client area, which receives the panels for GRP, GNB and GNP
        /// variants.
        /// </summary>
        private Infragistics.Win.Misc.UltraFlowLayoutManager ultraFlowLayoutManager3;
    }
}
