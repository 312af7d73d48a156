/*
 * Builds an employer-side payroll comparison: a read-only "aktuell" column of current figures
 * beside up to three proposal columns (UCVorschlagAG). setData stores the VIPA and customer, then
 * calls fillGUI, which reads the customer's scenario as BAVGRSzenario2 and runs berechneBAV once
 * per column, with index 0 for the current state and 1 to 3 for proposals. setAbrechnungAktuell
 * fills the left column from the index-0 result's pre-conversion output. fillGUI then sets column
 * labels and visibility from the scenario's variant, its proposal count and the person's
 * health-insurance status. setData must run before fillGUI, since fillGUI reads the fields it
 * sets.
 */
using Common_Base_Calc.Types.Enums;
using Common_Core.Model.Adapter.BAV.Output;
using Common_UI.ApplicationImplementation.Base;
using Common_UI.Components.Input;
using Infragistics.Win.Misc;
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Tool_Core.BAVGR2.Model.SzenarioDaten;

namespace Tool_UI.BAVGR2.CustomControls
{
    public class UCEmpfehlungArbeitgeber : UIBasisControl
    {
        #region Felder

        /// <summary>
        /// Set by setData and passed unchanged to every berechneBAV, getPersonBAVGR and getPerson
        /// call in this control.
        /// </summary>
        private VIPA vipa;

        /// <summary>
        /// Reassigned on each fillGUI from the customer; the cast throws InvalidCastException if
        /// the customer's scenario is not a BAVGRSzenario2.
        /// </summary>
        private BAVGRSzenario2 szenario;

        /// <summary>
        /// Customer whose data and scenario are shown; set by setData and read throughout fillGUI
        /// and setAbrechnungAktuell.
        /// </summary>
        private Common_Core.Model.Kundendaten.Kunde kundeControl;

        /// <summary>
        /// Proposal columns for indices 3, 2 and 1, placed at x = 620, 484 and 348 beside the
        /// matching lblVorschlag labels.
        /// </summary>
        private UCVorschlagAG ucVorschlagAG3;

        private UCVorschlagAG ucVorschlagAG2;

        private UCVorschlagAG ucVorschlagAG1;

        private UltraLabel lblVorschlag3;

        private UltraLabel lblVorschlag2;

        private UltraPanel flowLayoutPanel1;

        private UltraPanel panel6;

        private UltraLabel label30;

        private CurrencyInput naBruttogehalt;

        private UltraPanel panel5;

        private CurrencyInput naVLBeitragAG;

        private UltraLabel label1;

        private UltraPanel panel7;

        private CurrencyInput naBAVAGBeitrag;

        private UltraLabel label7;

        private UltraPanel panel8;

        private CurrencyInput naBAVBeitragSVFrei;

        private UltraLabel label9;

        private UltraPanel panel9;

        private CurrencyInput naSozialpflichtigesBruttogehalt;

        private UltraLabel lblSteuerpflichtigesBruttogehalt;

        private UltraPanel panel10;

        private CurrencyInput naBeitragRV;

        private UltraLabel label14;

        private UltraPanel panel11;

        private CurrencyInput naBeitragAV;

        private UltraLabel label16;

        private UltraPanel pnlKrankversicherung;

        private CurrencyInput naBeitragKV;

        private UltraLabel label18;

        private UltraPanel pnlPflege;

        private CurrencyInput naBeitragPV;

        private UltraLabel label23;

        private UltraPanel panel17;

        private CurrencyInput naGesamtSV;

        private UltraLabel label11;

        private UltraPanel panel2;

        private CurrencyInput naPauschalsteuer;

        private UltraLabel label2;

        private UltraPanel panel18;

        private UltraLabel label15;

        private CurrencyInput naArbeitgeberkosten;

        private UltraPanel panel19;

        private UltraLabel lblAGErsparnis;

        private UltraLabel lblVorschlag1;

        private UltraLabel label5;

        private Common_UI.ButtonControls.InfoButton infoButton1;

        private UltraLabel lblErlaeuterung;

        private UltraPanel pnlSonstigeBruttobezuege;
        private UltraLabel label3;
        private CurrencyInput naSonstigeBezuegeGB;
        
        private UltraPanel panel1;
        private CurrencyInput naNettobezuege;
        private UltraLabel label4;

        private UltraFlowLayoutManager ultraFlowLayoutManager1;

        #endregion

        #region Konstruktoren

        public UCEmpfehlungArbeitgeber()
        {
            InitializeComponent();
        }

        #endregion

        #region Methoden

        /// <summary>
        /// Stores both arguments before calling fillGUI, so a later fillGUI call reuses them.
        /// </summary>
        public void setData(VIPA vipa1, Common_Core.Model.Kundendaten.Kunde kunde1)
        {
            vipa = vipa1;
            kundeControl = kunde1;
            fillGUI();
        }

        public override void fillGUI()
        {
            szenario = (BAVGRSzenario2) kundeControl.getSzenario();

            // Index 0 with no previous result feeds only the "aktuell" column.
            IOutputBAV outputBav = szenario.berechneBAV(kundeControl, vipa, 0, null, false);
            setAbrechnungAktuell(outputBav);

            // Kept in a local because the index-2 calculation below takes it as its base result.
            IOutputBAV outputBav2 = szenario.berechneBAV(kundeControl, vipa, 1, null, false);
            ucVorschlagAG1.setData(vipa, kundeControl, outputBav2);

            // The DV variant relabels the first two columns and shows the explanation button and
            // text; every other variant hides both.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VARIANTE_DV)
            {
                this.lblVorschlag1.Text = "bAV-Weg 1";
                this.lblVorschlag2.Text = "bAV-Weg 1 + 2";
                this.infoButton1.Visible = true;
                this.lblErlaeuterung.Visible = true;
            }
            else
            {
                this.infoButton1.Visible = false;
                this.lblErlaeuterung.Visible = false;
            }

            // DV and Schichtenmodell are different enum values, so at most one of this block and
            // the DV block changes lblVorschlag1.
            if (szenario.getPersonBAVGR(vipa).getBAVGR2Variante() == BAVGR2Variante.VARIANTE_SCHICHTENMODELL)
            {
                this.lblVorschlag1.Text = "bAV";
            }

            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 1)
            {
                // Unlike indices 1 and 3, the second proposal is computed on top of outputBav2.
                IOutputBAV outputBav3 = szenario.berechneBAV(kundeControl, vipa, 2, outputBav2, false);
                this.lblVorschlag2.Visible = true;
                this.ucVorschlagAG2.Visible = true;
                this.ucVorschlagAG2.setData(vipa, kundeControl, outputBav3);
            }
            else
            {
                this.lblVorschlag2.Visible = false;
                this.ucVorschlagAG2.Visible = false;
            }

            // The third column also needs a variant other than DV, so DV shows at most two
            // proposal columns; its calculation passes null as the base result.
            if (szenario.getPersonBAVGR(vipa).getAnzahlVorschlaege() > 2 &&
                szenario.getPersonBAVGR(vipa).getBAVGR2Variante() !=
                BAVGR2Variante.VARIANTE_DV)
            {
                this.ucVorschlagAG3.Visible = true;
                this.lblVorschlag3.Visible = true;
                IOutputBAV outputBav4 = szenario.berechneBAV(kundeControl, vipa, 3, null, false);
                this.ucVorschlagAG3.setData(vipa, kundeControl, outputBav4);
            }
            else
            {
                this.lblVorschlag3.Visible = false;
                this.ucVorschlagAG3.Visible = false;
            }

            // Runs after setAbrechnungAktuell, so this sets the final visibility of the health and
            // care rows and shows them again when a later call finds GKV.
            if (kundeControl.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                Krankenversicherung.GKV)
            {
                this.pnlKrankversicherung.Visible = true;
                this.pnlPflege.Visible = true;
            }
            else
            {
                this.pnlKrankversicherung.Visible = false;
                this.pnlPflege.Visible = false;
            }
        }

        /// <summary>
        /// Reads the pre-conversion part of the index-0 result, plus payroll data taken directly
        /// from the person.
        /// </summary>
        private void setAbrechnungAktuell(IOutputBAV outputBav)
        {
            IOutputBAV_Umwandlung outputBavVorUmwandlung = outputBav.getOutputBAV_VorUmwandlung();

            // Divides the salary amount by the number of monthly salaries, so 39000 over 13
            // salaries shows 3000.
            this.naBruttogehalt.Value = (kundeControl.getPerson(vipa).getEinnahmen().getBruttogehalt().getBetragswert()/kundeControl.getPerson(vipa).getEinnahmen().getBruttogehalt().getAnzahlMonatsGehaelter());
            this.naVLBeitragAG.Value = kundeControl.getPerson(vipa).getLohndaten().getVLBeitragArbeitgeber();
            this.naBAVAGBeitrag.Value = outputBavVorUmwandlung.getBAVBeitragAGMitBestand();
            this.naBAVBeitragSVFrei.Value = outputBavVorUmwandlung.getBAVBeitragSVFrei();
            
            this.naSonstigeBezuegeGB.Value = kundeControl.getPerson(vipa).getLohndaten().getSonstigeBruttoBezuege();

            this.naSozialpflichtigesBruttogehalt.Value = outputBavVorUmwandlung.getRVBruttoAG();
            this.naBeitragRV.Value = outputBavVorUmwandlung.getRVBeitragAG();
            this.naBeitragAV.Value = outputBavVorUmwandlung.getAVBeitragAG();

            // Non-GKV cases leave the KV and PV fields unchanged and only hide their panels.
            if (kundeControl.getPerson(vipa).getSozialversicherungsdaten().getStatusKrankenversicherung() ==
                Krankenversicherung.GKV)
            {
                this.naBeitragKV.Value = outputBavVorUmwandlung.getKVBeitragAG();
                this.naBeitragPV.Value = outputBavVorUmwandlung.getPVBeitragAG();
            }
            else
            {
                this.pnlKrankversicherung.Visible = false;
                this.pnlPflege.Visible = false;
            }

            this.naPauschalsteuer.Value = outputBavVorUmwandlung.getPauschalsteuer();
            
            // Displayed on the "zzgl. AG-Zuschüsse" row as other net pay plus the employer PKV/PPV
            // subsidy, so 50 and 200 show 250.
            this.naNettobezuege.Value = kundeControl.getPerson(vipa).getLohndaten().getSonstigeNettoBezuege() + outputBavVorUmwandlung.getAGZuschussPKVPPV();
            this.naGesamtSV.Value = outputBavVorUmwandlung.getSVGesamtAG();

            // Shown as "= Gesamtkosten Arbeitgeber"; the value comes from getGesamtAG and is not
            // summed from the fields above.
            this.naArbeitgeberkosten.Value = outputBavVorUmwandlung.getGesamtAG();
        }


        /// <summary>
        /// The button is visible only when fillGUI found the DV variant; it opens the info box for
        /// the key passed as the first argument.
        /// </summary>
        private void infoButton1_Click(object sender, EventArgs e)
        {
            openInfoBox("InfoBAVGR2BAVWegeGehaltsabrechnungErlauterung", "Erläuterung", "Erläuterung");
        }

        #endregion

        #region Designer-Methoden

        /// <summary>
        ///     Erforderliche Designervariable.
        /// </summary>
        private IContainer components = null;

        /// <summary>
        ///  Initialisiert das komplette UserControl neu und legt alle Komponenten fest.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            this.lblVorschlag3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorschlag2 = new Infragistics.Win.Misc.UltraLabel();
            this.flowLayoutPanel1 = new Infragistics.Win.Misc.UltraPanel();
            this.panel6 = new Infragistics.Win.Misc.UltraPanel();
            this.naBruttogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.label30 = new Infragistics.Win.Misc.UltraLabel();
            this.panel5 = new Infragistics.Win.Misc.UltraPanel();
            this.naVLBeitragAG = new Common_UI.Components.Input.CurrencyInput();
            this.label1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel7 = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVAGBeitrag = new Common_UI.Components.Input.CurrencyInput();
            this.label7 = new Infragistics.Win.Misc.UltraLabel();
            this.panel8 = new Infragistics.Win.Misc.UltraPanel();
            this.naBAVBeitragSVFrei = new Common_UI.Components.Input.CurrencyInput();
            this.label9 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlSonstigeBruttobezuege = new Infragistics.Win.Misc.UltraPanel();
            this.naSonstigeBezuegeGB = new Common_UI.Components.Input.CurrencyInput();
            this.label3 = new Infragistics.Win.Misc.UltraLabel();
            this.panel9 = new Infragistics.Win.Misc.UltraPanel();
            this.naSozialpflichtigesBruttogehalt = new Common_UI.Components.Input.CurrencyInput();
            this.lblSteuerpflichtigesBruttogehalt = new Infragistics.Win.Misc.UltraLabel();
            this.panel10 = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragRV = new Common_UI.Components.Input.CurrencyInput();
            this.label14 = new Infragistics.Win.Misc.UltraLabel();
            this.panel11 = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragAV = new Common_UI.Components.Input.CurrencyInput();
            this.label16 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlKrankversicherung = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragKV = new Common_UI.Components.Input.CurrencyInput();
            this.label18 = new Infragistics.Win.Misc.UltraLabel();
            this.pnlPflege = new Infragistics.Win.Misc.UltraPanel();
            this.naBeitragPV = new Common_UI.Components.Input.CurrencyInput();
            this.label23 = new Infragistics.Win.Misc.UltraLabel();
            this.panel17 = new Infragistics.Win.Misc.UltraPanel();
            this.naGesamtSV = new Common_UI.Components.Input.CurrencyInput();
            this.label11 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new Infragistics.Win.Misc.UltraPanel();
            this.naNettobezuege = new Common_UI.Components.Input.CurrencyInput();
            this.label4 = new Infragistics.Win.Misc.UltraLabel();
            this.panel2 = new Infragistics.Win.Misc.UltraPanel();
            this.naPauschalsteuer = new Common_UI.Components.Input.CurrencyInput();
            this.label2 = new Infragistics.Win.Misc.UltraLabel();
            this.panel18 = new Infragistics.Win.Misc.UltraPanel();
            this.naArbeitgeberkosten = new Common_UI.Components.Input.CurrencyInput();
            this.label15 = new Infragistics.Win.Misc.UltraLabel();
            this.panel19 = new Infragistics.Win.Misc.UltraPanel();
            this.lblAGErsparnis = new Infragistics.Win.Misc.UltraLabel();
            this.lblVorschlag1 = new Infragistics.Win.Misc.UltraLabel();
            this.label5 = new Infragistics.Win.Misc.UltraLabel();
            this.infoButton1 = new Common_UI.ButtonControls.InfoButton();
            this.lblErlaeuterung = new Infragistics.Win.Misc.UltraLabel();
            this.ultraFlowLayoutManager1 = new Infragistics.Win.Misc.UltraFlowLayoutManager(this.components);
            this.ucVorschlagAG3 = new Tool_UI.BAVGR2.CustomControls.UCVorschlagAG();
            this.ucVorschlagAG2 = new Tool_UI.BAVGR2.CustomControls.UCVorschlagAG();
            this.ucVorschlagAG1 = new Tool_UI.BAVGR2.CustomControls.UCVorschlagAG();
            this.flowLayoutPanel1.ClientArea.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel6.ClientArea.SuspendLayout();
            this.panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).BeginInit();
            this.panel5.ClientArea.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naVLBeitragAG)).BeginInit();
            this.panel7.ClientArea.SuspendLayout();
            this.panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVAGBeitrag)).BeginInit();
            this.panel8.ClientArea.SuspendLayout();
            this.panel8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBAVBeitragSVFrei)).BeginInit();
            this.pnlSonstigeBruttobezuege.ClientArea.SuspendLayout();
            this.pnlSonstigeBruttobezuege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuegeGB)).BeginInit();
            this.panel9.ClientArea.SuspendLayout();
            this.panel9.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naSozialpflichtigesBruttogehalt)).BeginInit();
            this.panel10.ClientArea.SuspendLayout();
            this.panel10.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRV)).BeginInit();
            this.panel11.ClientArea.SuspendLayout();
            this.panel11.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAV)).BeginInit();
            this.pnlKrankversicherung.ClientArea.SuspendLayout();
            this.pnlKrankversicherung.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKV)).BeginInit();
            this.pnlPflege.ClientArea.SuspendLayout();
            this.pnlPflege.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPV)).BeginInit();
            this.panel17.ClientArea.SuspendLayout();
            this.panel17.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtSV)).BeginInit();
            this.panel1.ClientArea.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).BeginInit();
            this.panel2.ClientArea.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naPauschalsteuer)).BeginInit();
            this.panel18.ClientArea.SuspendLayout();
            this.panel18.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberkosten)).BeginInit();
            this.panel19.ClientArea.SuspendLayout();
            this.panel19.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).BeginInit();
            this.SuspendLayout();
            // 
            // lblVorschlag3
            // 
            this.lblVorschlag3.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag3.Location = new System.Drawing.Point(620, 0);
            this.lblVorschlag3.Name = "lblVorschlag3";
            this.lblVorschlag3.Size = new System.Drawing.Size(107, 22);
            this.lblVorschlag3.TabIndex = 78;
            this.lblVorschlag3.Tag = "labelMiddle";
            this.lblVorschlag3.Text = "Vorschlag 3";
            // 
            // lblVorschlag2
            // 
            this.lblVorschlag2.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag2.Location = new System.Drawing.Point(484, 0);
            this.lblVorschlag2.Name = "lblVorschlag2";
            this.lblVorschlag2.Size = new System.Drawing.Size(107, 22);
            this.lblVorschlag2.TabIndex = 77;
            this.lblVorschlag2.Tag = "labelMiddle";
            this.lblVorschlag2.Text = "Vorschlag 2";
            // 
            // flowLayoutPanel1
            // 
            // 
            // flowLayoutPanel1.ClientArea
            // 
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel6);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel5);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel7);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel8);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlSonstigeBruttobezuege);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel9);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel10);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel11);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlKrankversicherung);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.pnlPflege);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel17);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel1);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel2);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel18);
            this.flowLayoutPanel1.ClientArea.Controls.Add(this.panel19);
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 27);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(314, 424);
            this.flowLayoutPanel1.TabIndex = 76;
            // 
            // panel6
            // 
            // 
            // panel6.ClientArea
            // 
            this.panel6.ClientArea.Controls.Add(this.naBruttogehalt);
            this.panel6.ClientArea.Controls.Add(this.label30);
            this.panel6.Location = new System.Drawing.Point(1, 4);
            this.panel6.Margin = new System.Windows.Forms.Padding(0);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(312, 22);
            this.panel6.TabIndex = 1;
            // 
            // naBruttogehalt
            // 
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance8.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBruttogehalt.Appearance = appearance8;
            this.naBruttogehalt.AutoSize = false;
            this.naBruttogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBruttogehalt.Location = new System.Drawing.Point(224, 0);
            this.naBruttogehalt.Name = "naBruttogehalt";
            this.naBruttogehalt.PromptChar = ' ';
            this.naBruttogehalt.ReadOnly = true;
            this.naBruttogehalt.Size = new System.Drawing.Size(88, 22);
            this.naBruttogehalt.TabIndex = 13;
            this.naBruttogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBruttogehalt.TabStop = false;
            this.naBruttogehalt.Tag = "inputfieldBoldFont";
            // 
            // label30
            // 
            this.label30.BackColorInternal = System.Drawing.Color.Transparent;
            this.label30.Location = new System.Drawing.Point(0, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(218, 22);
            this.label30.TabIndex = 14;
            this.label30.Tag = "labelBold";
            this.label30.Text = "Bruttogehalt";
            // 
            // panel5
            // 
            // 
            // panel5.ClientArea
            // 
            this.panel5.ClientArea.Controls.Add(this.naVLBeitragAG);
            this.panel5.ClientArea.Controls.Add(this.label1);
            this.panel5.Location = new System.Drawing.Point(1, 30);
            this.panel5.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(312, 22);
            this.panel5.TabIndex = 0;
            // 
            // naVLBeitragAG
            // 
            appearance9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naVLBeitragAG.Appearance = appearance9;
            this.naVLBeitragAG.AutoSize = false;
            this.naVLBeitragAG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naVLBeitragAG.Location = new System.Drawing.Point(224, 0);
            this.naVLBeitragAG.Name = "naVLBeitragAG";
            this.naVLBeitragAG.PromptChar = ' ';
            this.naVLBeitragAG.ReadOnly = true;
            this.naVLBeitragAG.Size = new System.Drawing.Size(88, 22);
            this.naVLBeitragAG.TabIndex = 18;
            this.naVLBeitragAG.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naVLBeitragAG.TabStop = false;
            // 
            // label1
            // 
            this.label1.BackColorInternal = System.Drawing.Color.Transparent;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(256, 22);
            this.label1.TabIndex = 17;
            this.label1.Text = "zzgl. VL-Arbeitgeberbeitrag";
            // 
            // panel7
            // 
            // 
            // panel7.ClientArea
            // 
            this.panel7.ClientArea.Controls.Add(this.naBAVAGBeitrag);
            this.panel7.ClientArea.Controls.Add(this.label7);
            this.panel7.Location = new System.Drawing.Point(1, 56);
            this.panel7.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(312, 22);
            this.panel7.TabIndex = 1;
            // 
            // naBAVAGBeitrag
            // 
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance10.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBAVAGBeitrag.Appearance = appearance10;
            this.naBAVAGBeitrag.AutoSize = false;
            this.naBAVAGBeitrag.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVAGBeitrag.Location = new System.Drawing.Point(224, 0);
            this.naBAVAGBeitrag.Name = "naBAVAGBeitrag";
            this.naBAVAGBeitrag.PromptChar = ' ';
            this.naBAVAGBeitrag.ReadOnly = true;
            this.naBAVAGBeitrag.Size = new System.Drawing.Size(88, 22);
            this.naBAVAGBeitrag.TabIndex = 22;
            this.naBAVAGBeitrag.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVAGBeitrag.TabStop = false;
            // 
            // label7
            // 
            this.label7.BackColorInternal = System.Drawing.Color.Transparent;
            this.label7.Location = new System.Drawing.Point(-1, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(256, 22);
            this.label7.TabIndex = 21;
            this.label7.Text = "zzgl. bAV-Arbeitgeberbeitrag";
            // 
            // panel8
            // 
            // 
            // panel8.ClientArea
            // 
            this.panel8.ClientArea.Controls.Add(this.naBAVBeitragSVFrei);
            this.panel8.ClientArea.Controls.Add(this.label9);
            this.panel8.Location = new System.Drawing.Point(1, 82);
            this.panel8.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(312, 22);
            this.panel8.TabIndex = 2;
            // 
            // naBAVBeitragSVFrei
            // 
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance11.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance11.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBAVBeitragSVFrei.Appearance = appearance11;
            this.naBAVBeitragSVFrei.AutoSize = false;
            this.naBAVBeitragSVFrei.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBAVBeitragSVFrei.Location = new System.Drawing.Point(224, 0);
            this.naBAVBeitragSVFrei.Name = "naBAVBeitragSVFrei";
            this.naBAVBeitragSVFrei.PromptChar = ' ';
            this.naBAVBeitragSVFrei.ReadOnly = true;
            this.naBAVBeitragSVFrei.Size = new System.Drawing.Size(88, 22);
            this.naBAVBeitragSVFrei.TabIndex = 26;
            this.naBAVBeitragSVFrei.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBAVBeitragSVFrei.TabStop = false;
            // 
            // label9
            // 
            this.label9.BackColorInternal = System.Drawing.Color.Transparent;
            this.label9.Location = new System.Drawing.Point(0, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(256, 22);
            this.label9.TabIndex = 25;
            this.label9.Text = "SV-freier bAV-Gesamtbeitrag";
            // 
            // pnlSonstigeBruttobezuege
            // 
            // 
            // pnlSonstigeBruttobezuege.ClientArea
            // 
            this.pnlSonstigeBruttobezuege.ClientArea.Controls.Add(this.naSonstigeBezuegeGB);
            this.pnlSonstigeBruttobezuege.ClientArea.Controls.Add(this.label3);
            this.pnlSonstigeBruttobezuege.Location = new System.Drawing.Point(1, 108);
            this.pnlSonstigeBruttobezuege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlSonstigeBruttobezuege.Name = "pnlSonstigeBruttobezuege";
            this.pnlSonstigeBruttobezuege.Size = new System.Drawing.Size(312, 22);
            this.pnlSonstigeBruttobezuege.TabIndex = 65;
            // 
            // naSonstigeBezuegeGB
            // 
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSonstigeBezuegeGB.Appearance = appearance12;
            this.naSonstigeBezuegeGB.AutoSize = false;
            this.naSonstigeBezuegeGB.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSonstigeBezuegeGB.Location = new System.Drawing.Point(224, 0);
            this.naSonstigeBezuegeGB.Name = "naSonstigeBezuegeGB";
            this.naSonstigeBezuegeGB.PromptChar = ' ';
            this.naSonstigeBezuegeGB.ReadOnly = true;
            this.naSonstigeBezuegeGB.Size = new System.Drawing.Size(88, 22);
            this.naSonstigeBezuegeGB.TabIndex = 66;
            this.naSonstigeBezuegeGB.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSonstigeBezuegeGB.TabStop = false;
            // 
            // label3
            // 
            this.label3.BackColorInternal = System.Drawing.Color.Transparent;
            this.label3.Location = new System.Drawing.Point(0, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(256, 22);
            this.label3.TabIndex = 62;
            this.label3.Tag = "";
            this.label3.Text = "zzgl. sonstige Bruttobezüge";
            // 
            // panel9
            // 
            // 
            // panel9.ClientArea
            // 
            this.panel9.ClientArea.Controls.Add(this.naSozialpflichtigesBruttogehalt);
            this.panel9.ClientArea.Controls.Add(this.lblSteuerpflichtigesBruttogehalt);
            this.panel9.Location = new System.Drawing.Point(1, 134);
            this.panel9.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(312, 22);
            this.panel9.TabIndex = 3;
            // 
            // naSozialpflichtigesBruttogehalt
            // 
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance13.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naSozialpflichtigesBruttogehalt.Appearance = appearance13;
            this.naSozialpflichtigesBruttogehalt.AutoSize = false;
            this.naSozialpflichtigesBruttogehalt.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naSozialpflichtigesBruttogehalt.Location = new System.Drawing.Point(224, 0);
            this.naSozialpflichtigesBruttogehalt.Name = "naSozialpflichtigesBruttogehalt";
            this.naSozialpflichtigesBruttogehalt.PromptChar = ' ';
            this.naSozialpflichtigesBruttogehalt.ReadOnly = true;
            this.naSozialpflichtigesBruttogehalt.Size = new System.Drawing.Size(88, 22);
            this.naSozialpflichtigesBruttogehalt.TabIndex = 30;
            this.naSozialpflichtigesBruttogehalt.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naSozialpflichtigesBruttogehalt.TabStop = false;
            this.naSozialpflichtigesBruttogehalt.Tag = "inputfieldBoldFont";
            // 
            // lblSteuerpflichtigesBruttogehalt
            // 
            this.lblSteuerpflichtigesBruttogehalt.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblSteuerpflichtigesBruttogehalt.Location = new System.Drawing.Point(0, 0);
            this.lblSteuerpflichtigesBruttogehalt.Name = "lblSteuerpflichtigesBruttogehalt";
            this.lblSteuerpflichtigesBruttogehalt.Size = new System.Drawing.Size(256, 22);
            this.lblSteuerpflichtigesBruttogehalt.TabIndex = 29;
            this.lblSteuerpflichtigesBruttogehalt.Tag = "labelBold";
            this.lblSteuerpflichtigesBruttogehalt.Text = "SV-Brutto";
            // 
            // panel10
            // 
            // 
            // panel10.ClientArea
            // 
            this.panel10.ClientArea.Controls.Add(this.naBeitragRV);
            this.panel10.ClientArea.Controls.Add(this.label14);
            this.panel10.Location = new System.Drawing.Point(1, 160);
            this.panel10.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(312, 22);
            this.panel10.TabIndex = 4;
            // 
            // naBeitragRV
            // 
            appearance14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance14.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance14.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragRV.Appearance = appearance14;
            this.naBeitragRV.AutoSize = false;
            this.naBeitragRV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragRV.Location = new System.Drawing.Point(224, 0);
            this.naBeitragRV.Name = "naBeitragRV";
            this.naBeitragRV.PromptChar = ' ';
            this.naBeitragRV.ReadOnly = true;
            this.naBeitragRV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragRV.TabIndex = 34;
            this.naBeitragRV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragRV.TabStop = false;
            // 
            // label14
            // 
            this.label14.BackColorInternal = System.Drawing.Color.Transparent;
            this.label14.Location = new System.Drawing.Point(0, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(256, 22);
            this.label14.TabIndex = 33;
            this.label14.Text = "Rentenversicherung";
            // 
            // panel11
            // 
            // 
            // panel11.ClientArea
            // 
            this.panel11.ClientArea.Controls.Add(this.naBeitragAV);
            this.panel11.ClientArea.Controls.Add(this.label16);
            this.panel11.Location = new System.Drawing.Point(1, 186);
            this.panel11.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(312, 22);
            this.panel11.TabIndex = 56;
            // 
            // naBeitragAV
            // 
            appearance15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance15.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragAV.Appearance = appearance15;
            this.naBeitragAV.AutoSize = false;
            this.naBeitragAV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragAV.Location = new System.Drawing.Point(224, 0);
            this.naBeitragAV.Name = "naBeitragAV";
            this.naBeitragAV.PromptChar = ' ';
            this.naBeitragAV.ReadOnly = true;
            this.naBeitragAV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragAV.TabIndex = 38;
            this.naBeitragAV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragAV.TabStop = false;
            // 
            // label16
            // 
            this.label16.BackColorInternal = System.Drawing.Color.Transparent;
            this.label16.Location = new System.Drawing.Point(0, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(256, 22);
            this.label16.TabIndex = 37;
            this.label16.Text = "Arbeitslosenversicherung";
            // 
            // pnlKrankversicherung
            // 
            // 
            // pnlKrankversicherung.ClientArea
            // 
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.naBeitragKV);
            this.pnlKrankversicherung.ClientArea.Controls.Add(this.label18);
            this.pnlKrankversicherung.Location = new System.Drawing.Point(1, 212);
            this.pnlKrankversicherung.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlKrankversicherung.Name = "pnlKrankversicherung";
            this.pnlKrankversicherung.Size = new System.Drawing.Size(312, 22);
            this.pnlKrankversicherung.TabIndex = 57;
            // 
            // naBeitragKV
            // 
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance16.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragKV.Appearance = appearance16;
            this.naBeitragKV.AutoSize = false;
            this.naBeitragKV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragKV.Location = new System.Drawing.Point(224, 0);
            this.naBeitragKV.Name = "naBeitragKV";
            this.naBeitragKV.PromptChar = ' ';
            this.naBeitragKV.ReadOnly = true;
            this.naBeitragKV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragKV.TabIndex = 43;
            this.naBeitragKV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragKV.TabStop = false;
            // 
            // label18
            // 
            this.label18.BackColorInternal = System.Drawing.Color.Transparent;
            this.label18.Location = new System.Drawing.Point(0, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(256, 22);
            this.label18.TabIndex = 41;
            this.label18.Text = "Krankenversicherung";
            // 
            // pnlPflege
            // 
            // 
            // pnlPflege.ClientArea
            // 
            this.pnlPflege.ClientArea.Controls.Add(this.naBeitragPV);
            this.pnlPflege.ClientArea.Controls.Add(this.label23);
            this.pnlPflege.Location = new System.Drawing.Point(1, 238);
            this.pnlPflege.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.pnlPflege.Name = "pnlPflege";
            this.pnlPflege.Size = new System.Drawing.Size(312, 22);
            this.pnlPflege.TabIndex = 59;
            // 
            // naBeitragPV
            // 
            appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance17.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naBeitragPV.Appearance = appearance17;
            this.naBeitragPV.AutoSize = false;
            this.naBeitragPV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naBeitragPV.Location = new System.Drawing.Point(224, 0);
            this.naBeitragPV.Name = "naBeitragPV";
            this.naBeitragPV.PromptChar = ' ';
            this.naBeitragPV.ReadOnly = true;
            this.naBeitragPV.Size = new System.Drawing.Size(88, 22);
            this.naBeitragPV.TabIndex = 50;
            this.naBeitragPV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naBeitragPV.TabStop = false;
            // 
            // label23
            // 
            this.label23.BackColorInternal = System.Drawing.Color.Transparent;
            this.label23.Location = new System.Drawing.Point(0, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(256, 22);
            this.label23.TabIndex = 49;
            this.label23.Text = "Pflegeversicherung";
            // 
            // panel17
            // 
            // 
            // panel17.ClientArea
            // 
            this.panel17.ClientArea.Controls.Add(this.naGesamtSV);
            this.panel17.ClientArea.Controls.Add(this.label11);
            this.panel17.Location = new System.Drawing.Point(1, 264);
            this.panel17.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(312, 22);
            this.panel17.TabIndex = 62;
            // 
            // naGesamtSV
            // 
            appearance18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance18.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance18.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naGesamtSV.Appearance = appearance18;
            this.naGesamtSV.AutoSize = false;
            this.naGesamtSV.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naGesamtSV.Location = new System.Drawing.Point(224, 0);
            this.naGesamtSV.Name = "naGesamtSV";
            this.naGesamtSV.PromptChar = ' ';
            this.naGesamtSV.ReadOnly = true;
            this.naGesamtSV.Size = new System.Drawing.Size(88, 22);
            this.naGesamtSV.TabIndex = 61;
            this.naGesamtSV.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naGesamtSV.TabStop = false;
            this.naGesamtSV.Tag = "inputfieldBoldFont";
            // 
            // label11
            // 
            this.label11.BackColorInternal = System.Drawing.Color.Transparent;
            this.label11.Location = new System.Drawing.Point(0, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(256, 22);
            this.label11.TabIndex = 60;
            this.label11.Tag = "labelBold";
            this.label11.Text = "zzgl. Sozialversicherung";
            // 
            // panel1
            // 
            // 
            // panel1.ClientArea
            // 
            this.panel1.ClientArea.Controls.Add(this.naNettobezuege);
            this.panel1.ClientArea.Controls.Add(this.label4);
            this.panel1.Location = new System.Drawing.Point(1, 290);
            this.panel1.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(312, 22);
            this.panel1.TabIndex = 66;
            // 
            // naNettobezuege
            // 
            appearance19.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance19.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naNettobezuege.Appearance = appearance19;
            this.naNettobezuege.AutoSize = false;
            this.naNettobezuege.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naNettobezuege.Location = new System.Drawing.Point(224, 0);
            this.naNettobezuege.Name = "naNettobezuege";
            this.naNettobezuege.PromptChar = ' ';
            this.naNettobezuege.ReadOnly = true;
            this.naNettobezuege.Size = new System.Drawing.Size(88, 22);
            this.naNettobezuege.TabIndex = 61;
            this.naNettobezuege.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naNettobezuege.TabStop = false;
            // 
            // label4
            // 
            this.label4.BackColorInternal = System.Drawing.Color.Transparent;
            this.label4.Location = new System.Drawing.Point(0, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(256, 22);
            this.label4.TabIndex = 60;
            this.label4.Tag = "";
            this.label4.Text = "zzgl. AG-Zuschüsse";
            // 
            // panel2
            // 
            // 
            // panel2.ClientArea
            // 
            this.panel2.ClientArea.Controls.Add(this.naPauschalsteuer);
            this.panel2.ClientArea.Controls.Add(this.label2);
            this.panel2.Location = new System.Drawing.Point(1, 316);
            this.panel2.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(312, 22);
            this.panel2.TabIndex = 63;
            // 
            // naPauschalsteuer
            // 
            appearance20.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance20.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance20.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naPauschalsteuer.Appearance = appearance20;
            this.naPauschalsteuer.AutoSize = false;
            this.naPauschalsteuer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naPauschalsteuer.Location = new System.Drawing.Point(224, 0);
            this.naPauschalsteuer.Name = "naPauschalsteuer";
            this.naPauschalsteuer.PromptChar = ' ';
            this.naPauschalsteuer.ReadOnly = true;
            this.naPauschalsteuer.Size = new System.Drawing.Size(88, 22);
            this.naPauschalsteuer.TabIndex = 61;
            this.naPauschalsteuer.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naPauschalsteuer.TabStop = false;
            // 
            // label2
            // 
            this.label2.BackColorInternal = System.Drawing.Color.Transparent;
            this.label2.Location = new System.Drawing.Point(0, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(256, 22);
            this.label2.TabIndex = 60;
            this.label2.Tag = "";
            this.label2.Text = "zzgl. Pauschalsteuer (Minijob)";
            // 
            // panel18
            // 
            // 
            // panel18.ClientArea
            // 
            this.panel18.ClientArea.Controls.Add(this.naArbeitgeberkosten);
            this.panel18.ClientArea.Controls.Add(this.label15);
            this.panel18.Location = new System.Drawing.Point(1, 342);
            this.panel18.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(312, 22);
            this.panel18.TabIndex = 63;
            // 
            // naArbeitgeberkosten
            // 
            appearance21.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            appearance21.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance21.TextTrimming = Infragistics.Win.TextTrimming.None;
            this.naArbeitgeberkosten.Appearance = appearance21;
            this.naArbeitgeberkosten.AutoSize = false;
            this.naArbeitgeberkosten.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(212)))), ((int)(((byte)(208)))), ((int)(((byte)(200)))));
            this.naArbeitgeberkosten.Location = new System.Drawing.Point(224, 0);
            this.naArbeitgeberkosten.Name = "naArbeitgeberkosten";
            this.naArbeitgeberkosten.PromptChar = ' ';
            this.naArbeitgeberkosten.ReadOnly = true;
            this.naArbeitgeberkosten.Size = new System.Drawing.Size(88, 22);
            this.naArbeitgeberkosten.TabIndex = 66;
            this.naArbeitgeberkosten.TabNavigation = Infragistics.Win.UltraWinMaskedEdit.MaskedEditTabNavigation.NextControl;
            this.naArbeitgeberkosten.TabStop = false;
            this.naArbeitgeberkosten.Tag = "inputfieldBoldFont";
            // 
            // label15
            // 
            this.label15.BackColorInternal = System.Drawing.Color.Transparent;
            this.label15.Location = new System.Drawing.Point(0, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(256, 22);
            this.label15.TabIndex = 62;
            this.label15.Tag = "labelBold";
            this.label15.Text = "= Gesamtkosten Arbeitgeber";
            // 
            // panel19
            // 
            // 
            // panel19.ClientArea
            // 
            this.panel19.ClientArea.Controls.Add(this.lblAGErsparnis);
            this.panel19.Location = new System.Drawing.Point(1, 368);
            this.panel19.Margin = new System.Windows.Forms.Padding(0, 0, 0, 6);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(312, 22);
            this.panel19.TabIndex = 64;
            // 
            // lblAGErsparnis
            // 
            this.lblAGErsparnis.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblAGErsparnis.Location = new System.Drawing.Point(0, 0);
            this.lblAGErsparnis.Name = "lblAGErsparnis";
            this.lblAGErsparnis.Size = new System.Drawing.Size(256, 22);
            this.lblAGErsparnis.TabIndex = 66;
            this.lblAGErsparnis.Tag = "labelBold";
            this.lblAGErsparnis.Text = "Arbeitgeber-Ersparnis";
            // 
            // lblVorschlag1
            // 
            this.lblVorschlag1.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblVorschlag1.Location = new System.Drawing.Point(348, 0);
            this.lblVorschlag1.Name = "lblVorschlag1";
            this.lblVorschlag1.Size = new System.Drawing.Size(107, 22);
            this.lblVorschlag1.TabIndex = 75;
            this.lblVorschlag1.Tag = "labelMiddle";
            this.lblVorschlag1.Text = "Vorschlag 1";
            // 
            // label5
            // 
            this.label5.BackColorInternal = System.Drawing.Color.Transparent;
            this.label5.Location = new System.Drawing.Point(223, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(88, 22);
            this.label5.TabIndex = 74;
            this.label5.Tag = "labelMiddle";
            this.label5.Text = "aktuell";
            // 
            // infoButton1
            // 
            appearance23.BackColor = System.Drawing.Color.Red;
            appearance23.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Appearance = appearance23;
            this.infoButton1.BackColorInternal = System.Drawing.Color.Red;
            this.infoButton1.ForeColor = System.Drawing.Color.Red;
            this.infoButton1.Location = new System.Drawing.Point(356, 457);
            this.infoButton1.Name = "infoButton1";
            this.infoButton1.Size = new System.Drawing.Size(106, 25);
            this.infoButton1.TabIndex = 82;
            this.infoButton1.TabStop = false;
            this.infoButton1.Tag = "infoButtonBig";
            this.infoButton1.Text = "Erläuterung";
            this.infoButton1.Click += new System.EventHandler(this.infoButton1_Click);
            // 
            // lblErlaeuterung
            // 
            this.lblErlaeuterung.BackColorInternal = System.Drawing.Color.Transparent;
            this.lblErlaeuterung.Location = new System.Drawing.Point(0, 457);
            this.lblErlaeuterung.Name = "lblErlaeuterung";
            this.lblErlaeuterung.Size = new System.Drawing.Size(365, 25);
            this.lblErlaeuterung.TabIndex = 83;
            this.lblErlaeuterung.Text = "Erläuterung zu den aufgezeigten Arbeitgebersichten";
            // 
            // ultraFlowLayoutManager1
            // 
            this.ultraFlowLayoutManager1.ContainerControl = this.flowLayoutPanel1.ClientArea;
            this.ultraFlowLayoutManager1.VerticalGap = 4;
            // 
            // ucVorschlagAG3
            // 
            this.ucVorschlagAG3.Location = new System.Drawing.Point(620, 26);
            this.ucVorschlagAG3.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlagAG3.Name = "ucVorschlagAG3";
            this.ucVorschlagAG3.Size = new System.Drawing.Size(107, 422);
            this.ucVorschlagAG3.Style = null;
            this.ucVorschlagAG3.TabIndex = 81;
            this.ucVorschlagAG3.Tag = "transparent";
            // 
            // ucVorschlagAG2
            // 
            this.ucVorschlagAG2.Location = new System.Drawing.Point(484, 26);
            this.ucVorschlagAG2.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlagAG2.Name = "ucVorschlagAG2";
            this.ucVorschlagAG2.Size = new System.Drawing.Size(107, 422);
            this.ucVorschlagAG2.Style = null;
            this.ucVorschlagAG2.TabIndex = 80;
            this.ucVorschlagAG2.Tag = "transparent";
            // 
            // ucVorschlagAG1
            // 
            this.ucVorschlagAG1.Location = new System.Drawing.Point(348, 26);
            this.ucVorschlagAG1.Margin = new System.Windows.Forms.Padding(0);
            this.ucVorschlagAG1.Name = "ucVorschlagAG1";
            this.ucVorschlagAG1.Size = new System.Drawing.Size(107, 422);
            this.ucVorschlagAG1.Style = null;
            this.ucVorschlagAG1.TabIndex = 79;
            this.ucVorschlagAG1.Tag = "transparent";
            // 
            // UCEmpfehlungArbeitgeber
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.Controls.Add(this.infoButton1);
            this.Controls.Add(this.lblErlaeuterung);
            this.Controls.Add(this.ucVorschlagAG3);
            this.Controls.Add(this.ucVorschlagAG2);
            this.Controls.Add(this.ucVorschlagAG1);
            this.Controls.Add(this.lblVorschlag3);
            this.Controls.Add(this.lblVorschlag2);
            this.Controls.Add(this.flowLayoutPanel1);
            this.Controls.Add(this.lblVorschlag1);
            this.Controls.Add(this.label5);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "UCEmpfehlungArbeitgeber";
            this.Size = new System.Drawing.Size(787, 534);
            this.Tag = "transparent";
            this.flowLayoutPanel1.ClientArea.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel6.ClientArea.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBruttogehalt)).EndInit();
            this.panel5.ClientArea.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naVLBeitragAG)).EndInit();
            this.panel7.ClientArea.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVAGBeitrag)).EndInit();
            this.panel8.ClientArea.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBAVBeitragSVFrei)).EndInit();
            this.pnlSonstigeBruttobezuege.ClientArea.ResumeLayout(false);
            this.pnlSonstigeBruttobezuege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSonstigeBezuegeGB)).EndInit();
            this.panel9.ClientArea.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naSozialpflichtigesBruttogehalt)).EndInit();
            this.panel10.ClientArea.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragRV)).EndInit();
            this.panel11.ClientArea.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragAV)).EndInit();
            this.pnlKrankversicherung.ClientArea.ResumeLayout(false);
            this.pnlKrankversicherung.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragKV)).EndInit();
            this.pnlPflege.ClientArea.ResumeLayout(false);
            this.pnlPflege.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naBeitragPV)).EndInit();
            this.panel17.ClientArea.ResumeLayout(false);
            this.panel17.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naGesamtSV)).EndInit();
            this.panel1.ClientArea.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naNettobezuege)).EndInit();
            this.panel2.ClientArea.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naPauschalsteuer)).EndInit();
            this.panel18.ClientArea.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.naArbeitgeberkosten)).EndInit();
            this.panel19.ClientArea.ResumeLayout(false);
            this.panel19.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraFlowLayoutManager1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
